Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' The one row of table Empresa: the company or user printed on receipts. strNomeEmpresa (the serial's
''' name) is not touched. strPathLogo: empty keeps the stored logo, "apagar" clears it, a path stores it.
''' </summary>
Public Class frmEmpresa

    ''' <summary>
    ''' Clears strPathLogo so that a logo chosen in an earlier opening is not saved again. Columns 1
    ''' to 5 of row 0 fill the text boxes, and column 0 holds the Id used by Save.
    ''' </summary>
    Private Sub frmEmpresa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strPathLogo = String.Empty
        picLogo.Image = frmMainCad.picLogo.Image
        ' With no loaded row, the fields keep their designer text and Save will run an INSERT.
        If dSetEmpresa.Tables.Count = 0 OrElse dSetEmpresa.Tables(0).Rows.Count = 0 Then Exit Sub
        With dSetEmpresa.Tables(0).Rows(0)
            txtNome.Text = .Item(1).ToString
            txtEndereco.Text = .Item(2).ToString
            txtTelefone.Text = .Item(3).ToString
            txtCidade.Text = .Item(4).ToString
            txtCnpj.Text = .Item(5).ToString
        End With
    End Sub

    Private Sub btnLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogo.Click
        Dim strLogo As String = SelecionarEMostrarImagem(picLogo)
        ' An empty result leaves strPathLogo unchanged, so the stored logo is kept.
        If strLogo <> String.Empty Then strPathLogo = strLogo
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim strSQL As String
        ' The same test as in Load, so an empty table means inserting the single row.
        Dim novaEmpresa As Boolean = dSetEmpresa.Tables.Count = 0 OrElse dSetEmpresa.Tables(0).Rows.Count = 0
        If novaEmpresa = True Then
            strSQL = "INSERT INTO Empresa (NomeEmpresa, EnderecoEmpresa, TelefoneEmpresa, CidadeEmpresa, CnpjEmpresa, LogoEmpresa)" _
                     & " VALUES (@Nome, @Endereco, @Telefone, @Cidade, @Cnpj, @Logo)"
        Else
            ' LogoEmpresa joins the SET list only when a logo was chosen or cleared, which keeps
            ' the parameters added below in step with the SQL.
            strSQL = "UPDATE Empresa SET NomeEmpresa=@Nome, EnderecoEmpresa=@Endereco, TelefoneEmpresa=@Telefone," _
                     & " CidadeEmpresa=@Cidade, CnpjEmpresa=@Cnpj" & If(strPathLogo = String.Empty, "", ", LogoEmpresa=@Logo") _
                     & " WHERE IdEmpresa=@IdEmpresa"
        End If
        Dim sqlComm As New FbCommand(strSQL, conexaoFB)
        ' Values are trimmed before saving. The 18-character limit for Cnpj fits a formatted CNPJ.
        sqlComm.Parameters.Add("@Nome", FbDbType.VarChar, 100).Value = Trim(txtNome.Text)
        sqlComm.Parameters.Add("@Endereco", FbDbType.VarChar, 100).Value = Trim(txtEndereco.Text)
        sqlComm.Parameters.Add("@Telefone", FbDbType.VarChar, 35).Value = Trim(txtTelefone.Text)
        sqlComm.Parameters.Add("@Cidade", FbDbType.VarChar, 45).Value = Trim(txtCidade.Text)
        sqlComm.Parameters.Add("@Cnpj", FbDbType.VarChar, 18).Value = Trim(txtCnpj.Text)
        ' INSERT always names @Logo, and UPDATE names it only when strPathLogo is set. "apagar"
        ' passes Nothing in place of image bytes.
        If novaEmpresa = True Or strPathLogo <> String.Empty Then
            sqlComm.Parameters.Add("@Logo", FbDbType.Binary).Value = If(strPathLogo = "apagar", Nothing, ConvertImageFileToBytes(strPathLogo))
        End If
        ' The row's column 0 identifies the single row to update.
        If novaEmpresa = False Then sqlComm.Parameters.Add("@IdEmpresa", FbDbType.Integer).Value = dSetEmpresa.Tables(0).Rows(0).Item(0)
        Try
            conexaoFB.Open()
            sqlComm.ExecuteNonQuery()
        Catch ex As Exception
            ' On failure the form stays open with the typed data, and Finally still closes the
            ' connection.
            MsgBox("Dados NÃO foram salvos." & vbCrLf & "O sistema retornou: -frmEmpresa- " & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
        End Try
        ' This is reached only after a successful save.
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
