Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

Partial Public Class frmMainCad
    Inherits System.Windows.Forms.Form

#Region "CADASTRO DE CLIENTES E FORNECEDORES"

    ''' <summary>
    ''' Inserts the panel as a new record (novoCadastro) or updates intIdCliente. strPathFoto: empty keeps
    ''' the stored photo, "apagar" clears it, a path stores that file.
    ''' </summary>
    Private Sub btnSalvarCadMax_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSalvarCadMax.Click
        ' Only the name is required. A name made only of spaces counts as empty, so the record is
        ' not saved.
        If Trim(txtNome.Text).Length = 0 Then
            MsgBox("Preencher nome.", MsgBoxStyle.Information, "Corrigir nome...")
            txtNome.Focus()
            Exit Sub
        End If
        ' As frmRelatorio does: without literals an untouched mask reads empty.
        txtAniversario.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim boolAniversario As Boolean = Trim(txtAniversario.Text).Length > 0
        ' The literals are put back before ValidaDia and before the Convert.ToDateTime on the
        ' birthday, since both read the date with its separators.
        txtAniversario.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        ' ValidaDia runs only when something was typed. An empty birthday passes and is stored as
        ' null through boolAniversario.
        If boolAniversario = True AndAlso ValidaDia(txtAniversario) = False Then
            txtAniversario.Focus()
            Exit Sub
        End If
        txtCpf.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        ' With literals excluded, intCpf counts only the typed digits, so 0 means the box was left
        ' empty. When rdCPF is not checked, no check below applies.
        Dim intCpf As Integer = Trim(txtCpf.Text).Length
        ' An incomplete CPF is refused here, before ValidaCPF checks its digits.
        If rdCPF.Checked = True And intCpf > 0 Then
            If txtCpf.MaskCompleted = False Then
                MsgBox("CPF inválido.", MsgBoxStyle.Critical, "CPF incorreto...")
                txtCpf.Focus()
                Exit Sub
            ElseIf ValidaCPF(txtCpf) = False Then
                txtCpf.Focus()
                Exit Sub
            End If
        End If
        ' Stored as shown in its mask: PreencherCadastro tells CNPJ from CPF by the length.
        txtCpf.TextMaskFormat = MaskFormat.IncludeLiterals

        Dim strSQL As String
        ' novoCadastro chooses between INSERT and UPDATE. Both use the same parameter names, so
        ' the parameter block below serves either statement.
        If novoCadastro = True Then
            strSQL = "INSERT INTO Cliente (NomeCliente, Endereco, Cidade, Estado, Cep, Telefone, DiaCadastro," _
                     & " NascimentoCliente, Comentario, Email, Cpf, Foto, CliFor) VALUES (@Nome, @Endereco, @Cidade," _
                     & " @Estado, @Cep, @Telefone, @DiaCadastro, @Nascimento, @Comentario, @Email, @Cpf, @Foto, @CliFor)"
        Else
            ' On an update, the Foto column is only in the statement when strPathFoto is not
            ' empty. Editing other fields without choosing a photo therefore leaves the stored
            ' photo as it is.
            strSQL = "UPDATE Cliente SET NomeCliente=@Nome, Endereco=@Endereco, Cidade=@Cidade, Estado=@Estado," _
                     & " Cep=@Cep, Telefone=@Telefone, DiaCadastro=@DiaCadastro, NascimentoCliente=@Nascimento," _
                     & " Comentario=@Comentario, Email=@Email, Cpf=@Cpf, CliFor=@CliFor" _
                     & If(strPathFoto = String.Empty, "", ", Foto=@Foto") & " WHERE IdCliente=@IdCliente"
        End If
        ' RETURNING IdCliente lets ExecuteScalar return the key for both statements: the new key
        ' after an insert, the same key after an update.
        Dim sqlComm As New FbCommand(strSQL & " RETURNING IdCliente", conexaoFB)
        sqlComm.Parameters.Add("@Nome", FbDbType.VarChar, 45).Value = Trim(txtNome.Text)
        sqlComm.Parameters.Add("@Endereco", FbDbType.VarChar, 45).Value = Trim(txtEndereco.Text)
        sqlComm.Parameters.Add("@Cidade", FbDbType.VarChar, 45).Value = Trim(txtCidade.Text)
        sqlComm.Parameters.Add("@Estado", FbDbType.Char, 2).Value = cmbUF.Text
        ' Under Mono an empty mask still reads its literals ("     -").
        sqlComm.Parameters.Add("@Cep", FbDbType.VarChar, 9).Value = txtCep.Text.Trim(" "c, "-"c)
        sqlComm.Parameters.Add("@Telefone", FbDbType.VarChar, 35).Value = Trim(txtTelefone.Text)
        sqlComm.Parameters.Add("@DiaCadastro", FbDbType.Date).Value = Convert.ToDateTime(txtDiaCadastro.Text)
        sqlComm.Parameters.Add("@Nascimento", FbDbType.Date).Value = If(boolAniversario, Convert.ToDateTime(txtAniversario.Text), DBNull.Value)
        sqlComm.Parameters.Add("@Comentario", FbDbType.VarChar, 255).Value = Trim(txtComentario.Text)
        sqlComm.Parameters.Add("@Email", FbDbType.VarChar, 45).Value = Trim(txtEmail.Text)
        ' An empty CPF/CNPJ is stored as an empty string, not as null.
        sqlComm.Parameters.Add("@Cpf", FbDbType.VarChar, 18).Value = If(intCpf > 0, Trim(txtCpf.Text), "")
        ' "T" marks a client and "F" a supplier. The same radio button later picks the dataset
        ' that is searched to reselect the record.
        sqlComm.Parameters.Add("@CliFor", FbDbType.Char, 1).Value = If(rdCliente.Checked, "T", "F")
        If novoCadastro = True Or strPathFoto <> String.Empty Then
            ' The parameter exists exactly when the SQL names @Foto: on every insert, and on an
            ' update with a path or "apagar". With "apagar", Nothing is passed instead of the
            ' file's bytes.
            sqlComm.Parameters.Add("@Foto", FbDbType.Binary).Value = If(strPathFoto = "apagar", Nothing, ConvertImageFileToBytes(strPathFoto))
        End If
        ' Only the UPDATE has a WHERE on the key, and it uses the id of the record currently shown
        ' in the panel.
        If novoCadastro = False Then sqlComm.Parameters.Add("@IdCliente", FbDbType.Integer).Value = intIdCliente
        Try
            conexaoFB.Open()
            ' intIdCliente now holds the saved record's key, which the loop below uses to find it
            ' in the reloaded list.
            intIdCliente = CInt(sqlComm.ExecuteScalar())
        Catch ex As Exception
            ' On failure the panel keeps what was typed and Salvar stays enabled, so the user can
            ' correct the data and try again. Finally still closes the connection.
            MsgBox("Cadastro NÃO foi salvo." & vbCrLf & "O sistema retornou: -btnSalvarCadMax- " & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
        End Try

        ' Selecting the saved record fills the panel through cmbNome_SelectedIndexChanged, which greys Salvar.
        Preencher_cmbNome()
        Dim dSetCF As DataSet = If(rdCliente.Checked, dSetCliente, dSetFornecedor)
        For i As Integer = 0 To dSetCF.Tables(0).Rows.Count - 1
            ' Combo index i matches row i of the dataset. Setting SelectedIndex on the matching
            ' row raises SelectedIndexChanged, which reloads the panel from the database.
            If CInt(dSetCF.Tables(0).Rows(i).Item(0)) = intIdCliente Then cmbNome.SelectedIndex = i
        Next
    End Sub

    Private Sub btnExcluirCadMax_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnExcluirCadMax.Click
        ' With no record loaded (id 0 or less) there is nothing to delete, so the button is only
        ' greyed.
        If intIdCliente <= 0 Then
            btnExcluirCadMax.Enabled = False
            Exit Sub
        End If
        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        Dim resp As MsgBoxResult = MsgBox("Confirmar EXCLUSÃO do cadastro: " & Trim(txtNome.Text), _
                      MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "EXCLUIR Cadastro...")
        If resp = MsgBoxResult.No Then Exit Sub
        Dim sqlComm As New FbCommand("DELETE FROM Cliente WHERE IdCliente=@IdCliente", conexaoFB)
        sqlComm.Parameters.Add("@IdCliente", FbDbType.Integer).Value = intIdCliente
        Try
            conexaoFB.Open()
            ' Only exactly one affected row counts as success. Zero rows, for example a record
            ' already removed elsewhere, is reported as a failure.
            If Not sqlComm.ExecuteNonQuery = 1 Then
                MsgBox("Cadastro NÃO foi excluído!", MsgBoxStyle.Critical, "ERRO...")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Cadastro NÃO foi excluído!" & vbCrLf & "O sistema retornou: -btnExcluirCadMax- " & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
        End Try
        Preencher_cmbNome()
        ' The list is reloaded without the deleted name, and Novo then empties the panel so the
        ' old id is not reused.
        btnNovoCadMax.PerformClick()
    End Sub

    Private Sub btnSelFoto_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSelFoto.Click
        ' A cancelled dialog returns an empty string.
        Dim strFoto As String = SelecionarEMostrarImagem(picFoto)
        ' Empty: nothing changes.
        If strFoto = String.Empty Then Exit Sub
        ' Only the path is kept here. The file's bytes are read when Salvar builds the @Foto
        ' parameter.
        strPathFoto = strFoto
        btnSalvarCadMax.Enabled = True
    End Sub

    ''' <summary>
    ''' This handler serves both radio buttons. Switching type reloads cmbNome from the other
    ''' dataset and resets the panel, because an index from the previous list would point at the
    ''' wrong row.
    ''' </summary>
    Private Sub rdCliente_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles rdCliente.Click, rdFornecedor.Click
        Preencher_cmbNome()
        btnNovoCadMax.PerformClick()
    End Sub

    Private Sub Preencher_cmbNome()
        ' The radio button that picks the list here must also pick the dataset in
        ' cmbNome_SelectedIndexChanged and in Salvar's reselect loop.
        If rdCliente.Checked = True Then
            Preencher_cmbNomeCliente()
        Else
            Preencher_cmbNomeFornecedor()
        End If
    End Sub

    ''' <summary>
    ''' Filling the panel changes these too: cmbNome_SelectedIndexChanged and Limpar_NovoCadastro grey
    ''' Salvar again after they fill it, so only what the user types leaves it on.
    ''' </summary>
    Private Sub txtNome_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles txtNome.TextChanged, _
            txtEndereco.TextChanged, txtCidade.TextChanged, txtTelefone.TextChanged, txtEmail.TextChanged, _
            txtComentario.TextChanged, txtCep.TextChanged, txtCpf.TextChanged, txtAniversario.TextChanged, cmbUF.SelectedIndexChanged
        If formLoading = True Then Exit Sub
        btnSalvarCadMax.Enabled = True
    End Sub

    ''' <summary>
    ''' Enter works as Tab, in the order of ProcessTabKey. EnterKey's SendKeys.Send("{TAB}") does the same
    ''' on Windows; under Mono it does not move the focus, so ProcessTabKey is called plainly.
    ''' </summary>
    Private Sub txtNome_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtNome.KeyDown, _
            txtEndereco.KeyDown, txtCidade.KeyDown, txtTelefone.KeyDown, txtEmail.KeyDown, txtComentario.KeyDown, _
            txtCep.KeyDown, txtCpf.KeyDown, txtAniversario.KeyDown, cmbNome.KeyDown, _
            txtDiaInicial.KeyDown, txtDiaFinal.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press keeps the Enter from reaching the control itself, so only
            ' the focus moves.
            e.SuppressKeyPress = True
            ProcessTabKey(True)
        End If
    End Sub

    ''' <summary>Under Mono cmbUF, with its AutoComplete, raises no KeyDown once a letter is typed in it; PreviewKeyDown still comes.</summary>
    Private Sub cmbUF_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles cmbUF.PreviewKeyDown
        ' PreviewKeyDown has no SuppressKeyPress, so here the focus is just moved to the next
        ' control.
        If e.KeyCode = Keys.Enter Then ProcessTabKey(True)
    End Sub

#End Region

    Private Sub mnuCadEmpresaX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCadEmpresaX.Click
        Dim wnd As New frmEmpresa
        ' ShowDialog blocks until frmEmpresa closes. The company data and logo are then reloaded
        ' so any edits show on this form at once.
        wnd.ShowDialog()
        Preencher_dSetEmpresa()
        Preencher_LogoEmpresa()
    End Sub

End Class
