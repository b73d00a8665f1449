' Edits a single stored email-server configuration. On load it calls Preencher_dSetEmail, copies
' the first row of dSetEmail into the text boxes and the SSL checkbox, and sets the shared
' dadosEmail_validados flag without showing messages. OK validates with messages, then replaces
' the Email table contents by deleting every row and inserting one built from the boxes, and
' closes only if both steps succeed. Every close calls Preencher_dSetEmail again before disposing
' the form.
Option Compare Text

Public Class frmEmail
    ''' <summary>
    ''' Set to True only while Preencher_txts fills the boxes, so the shared TextChanged handler
    ''' ignores programmatic changes and btnOK is enabled only by user edits.
    ''' </summary>
    Dim formLoading As Boolean 'teste pra saber se estah carregando o Form

    ''' <summary>
    ''' Runs on every close, including after btnOK and btnSair, so Preencher_dSetEmail is called
    ''' whether or not anything was saved.
    ''' </summary>
    Private Sub frmEmail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Preencher_dSetEmail()
        Me.Dispose()
    End Sub

    Private Sub frmEmail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cleared first so that every early exit below leaves the shared flag False.
        dadosEmail_validados = False

        Dim resultadoOK As Boolean = Preencher_dSetEmail()
        If resultadoOK = False Then
            Exit Sub
        End If

        ' A missing table and an empty table give the same message and stop before the boxes are
        ' filled, so the flag stays False.
        If dSetEmail.Tables.Count > 0 Then
            If dSetEmail.Tables(0).Rows.Count > 0 Then
                'Tem email cadastrado
            Else
                'Não tem Servidor de email cadastrado
                MsgBox("Não há Servidor de email cadastrado.", MsgBoxStyle.Information, "Sem servidor...")
                Exit Sub
            End If
        Else
            'Não tem Servidor de email cadastrado
            MsgBox("Não há Servidor de email cadastrado.", MsgBoxStyle.Information, "Sem servidor...")
            Exit Sub
        End If

        ' Wraps the fill so the six TextChanged events raised by LimparTxts and the assignments
        ' return early.
        formLoading = True
        Preencher_txts()
        formLoading = False

        ' Sets the flag from the loaded values without messages, e.g. a stored row with an empty
        ' Senha leaves it False.
        VerificarDadosEmail_semMSG()

    End Sub

    ''' <summary>
    ''' Validation runs before saving so that incomplete input never reaches DeleteEmail; any
    ''' failure keeps the form open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim dadosOk As Boolean = VerificarDadosEmail()
        If dadosOk = False Then
            Exit Sub
        End If

        Dim salvou_dados As Boolean = SalvarDadosEmail()
        If salvou_dados = False Then
            Exit Sub
        End If

        Me.Close()
    End Sub

#Region "PREENCHER CAMPOS e LIMPAR"

    ''' <summary>
    ''' Reads only row 0, by column position 1 to 7; column 0 is never shown. A DBNull value is not
    ''' Nothing, so its ToString puts an empty string in the box.
    ''' </summary>
    Private Sub Preencher_txts()
        LimparTxts()

        If dSetEmail.Tables.Count <= 0 Then
            Exit Sub
        End If

        If dSetEmail.Tables(0).Rows.Count <= 0 Then
            Exit Sub
        End If

        If Not (dSetEmail.Tables(0).Rows(0).Item(1) Is Nothing) Then
            txtNomeOwner.Text = dSetEmail.Tables(0).Rows(0).Item(1).ToString  ' Col 1 Nome Usuário
        End If

        If Not (dSetEmail.Tables(0).Rows(0).Item(2) Is Nothing) Then
            txtEmailOwner.Text = dSetEmail.Tables(0).Rows(0).Item(2).ToString  ' Col 2 Email Usuário
        End If

        If Not (dSetEmail.Tables(0).Rows(0).Item(3) Is Nothing) Then
            txtNome.Text = dSetEmail.Tables(0).Rows(0).Item(3).ToString  ' Col 3 Nome
        End If

        If Not (dSetEmail.Tables(0).Rows(0).Item(4) Is Nothing) Then
            txtSenha.Text = dSetEmail.Tables(0).Rows(0).Item(4).ToString  ' Col 4 Senha
        End If

        If Not (dSetEmail.Tables(0).Rows(0).Item(5) Is Nothing) Then
            txtServidor.Text = dSetEmail.Tables(0).Rows(0).Item(5).ToString  ' Col 5 Servidor
        End If

        If Not (dSetEmail.Tables(0).Rows(0).Item(6) Is Nothing) Then
            txtPorta.Text = dSetEmail.Tables(0).Rows(0).Item(6).ToString  ' Col 6 Porta
        End If

        ' SSL defaults to checked and is overridden only when column 7 is not Nothing.
        chkSSL.Checked = True
        If Not (dSetEmail.Tables(0).Rows(0).Item(7) Is Nothing) Then
            If (Convert.ToBoolean(dSetEmail.Tables(0).Rows(0).Item(7))) Then
                chkSSL.Checked = True
            Else
                chkSSL.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' chkSSL is not reset here; Preencher_txts sets it separately.
    ''' </summary>
    Private Sub LimparTxts()
        txtNomeOwner.Text = String.Empty
        txtEmailOwner.Text = String.Empty
        txtNome.Text = String.Empty
        txtSenha.Text = String.Empty
        txtServidor.Text = String.Empty
        txtPorta.Text = String.Empty
    End Sub


#End Region

#Region "VERIFICAR E SALVAR DADOS"

    ''' <summary>
    ''' Checks the same fields as VerificarDadosEmail but only sets the flag. Trim makes
    ''' whitespace-only text count as empty; txtNomeOwner is not required by either check.
    ''' </summary>
    Public Sub VerificarDadosEmail_semMSG()
        dadosEmail_validados = False
        If (Trim(txtServidor.Text) = "") Or (Trim(txtPorta.Text) = "") Or _
            (Trim(txtNome.Text) = "") Or (Trim(txtSenha.Text) = "") Or (Trim(txtEmailOwner.Text) = "") Or (Trim(txtEmailOwner.Text) = "") Then
            Exit Sub
        End If
        dadosEmail_validados = True
    End Sub

    ''' <summary>
    ''' Checks in fixed order and reports only the first missing field, e.g. with both server and
    ''' port empty only the server message appears.
    ''' </summary>
    Public Function VerificarDadosEmail() As Boolean
        dadosEmail_validados = False

        If Trim(txtServidor.Text) = "" Then
            MsgBox("Preencher nome do servidor de email.", MsgBoxStyle.Information, "Nome do servidor...")
            Return False
        End If

        If Trim(txtPorta.Text) = "" Then
            MsgBox("Preencher porta do servidor de email.", MsgBoxStyle.Information, "Porta...")
            Return False
        End If

        If Trim(txtNome.Text) = "" Then
            MsgBox("Preencher nome do usuário para logon.", MsgBoxStyle.Information, "Nome para logon...")
            Return False
        End If

        If Trim(txtSenha.Text) = "" Then
            MsgBox("Preencher senha do usuário para logon.", MsgBoxStyle.Information, "Senha para logon...")
            Return False
        End If

        If Trim(txtEmailOwner.Text) = "" Then
            MsgBox("Preencher email completo do usuário.", MsgBoxStyle.Information, "Email completo...")
            Return False
        End If

        dadosEmail_validados = True
        Return True

    End Function

    ''' <summary>
    ''' Delete comes first, and a failed delete returns False before the insert runs. If the delete
    ''' succeeds but the insert fails, the table is left without rows.
    ''' </summary>
    Public Function SalvarDadosEmail() As Boolean
        'Apagar dados existentes na Tabela
        'Inserir dados atualizados

        Dim resultado As Boolean = DeleteEmail()
        If resultado = False Then
            Return False
        End If

        resultado = InsertEmail()
        If resultado = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns True when no exception occurs; the row count from ExecuteNonQuery is not checked.
    ''' Values are trimmed, and Porta is sent as text of up to 10 characters.
    ''' </summary>
    Private Function InsertEmail() As Boolean
        Try

            Dim SQLinserir As String
            'Procedimento de inserção dos dados abaixo de acordo com as colunas na tabela
            SQLinserir = "INSERT INTO Email " _
                     & "(OwnerNome, OwnerEmail, Nome, Senha, Servidor, Porta, SSL) " _
                     & " VALUES (@OwnerNome, @OwnerEmail, @Nome, @Senha, @Servidor, @Porta, @SSL)"

            Dim fbCmd As FirebirdSql.Data.FirebirdClient.FbCommand
            fbCmd = New FirebirdSql.Data.FirebirdClient.FbCommand(SQLinserir, conexaoFB)

            fbCmd.Parameters.Add("@OwnerNome", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 100).Value = Trim(txtNomeOwner.Text)
            fbCmd.Parameters.Add("@OwnerEmail", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 100).Value = Trim(txtEmailOwner.Text)
            fbCmd.Parameters.Add("@Nome", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 50).Value = Trim(txtNome.Text)
            fbCmd.Parameters.Add("@Senha", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 50).Value = Trim(txtSenha.Text)
            fbCmd.Parameters.Add("@Servidor", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 100).Value = Trim(txtServidor.Text)
            fbCmd.Parameters.Add("@Porta", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 10).Value = Trim(txtPorta.Text)

            ' The boolean parameter mirrors the checkbox directly.
            If chkSSL.Checked = True Then
                fbCmd.Parameters.Add("@SSL", FirebirdSql.Data.FirebirdClient.FbDbType.Boolean).Value = True
            Else
                fbCmd.Parameters.Add("@SSL", FirebirdSql.Data.FirebirdClient.FbDbType.Boolean).Value = False
            End If

            ' Opened inside Try, and the Finally block closes the shared connection on both
            ' success and error.
            conexaoFB.Open()

            Dim intExe As Integer

            intExe = fbCmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("ATENÇÃO: Operação NÃO realizada!!" & vbCrLf & "O sistema retornou: -InsertEmail- " & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False

        Finally
            conexaoFB.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Removes every row in Email with no condition, so after SalvarDadosEmail the table holds only
    ''' the row just inserted.
    ''' </summary>
    Private Function DeleteEmail() As Boolean
        'Excluir conteúdo da Tabela

        Dim SQLapagar As String = "DELETE " _
        & "  FROM Email"

        Dim fbCmd2 As FirebirdSql.Data.FirebirdClient.FbCommand
        fbCmd2 = New FirebirdSql.Data.FirebirdClient.FbCommand(SQLapagar, conexaoFB)

        ' The connection is opened inside Try, so an open failure is reported here as well, and
        ' Finally closes it either way.
        Try
            conexaoFB.Open()
            Dim intExe2 As Integer
            intExe2 = fbCmd2.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Não foi possível atualizar dados do email." & vbCrLf & "O sistema retornou: -DeleteEmail- " & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False

        Finally
            conexaoFB.Close()
        End Try

        Return True
    End Function

#End Region

    ''' <summary>
    ''' Shared by the six text boxes but not chkSSL, so toggling SSL alone does not enable btnOK.
    ''' The button is only ever enabled here, never disabled.
    ''' </summary>
    Private Sub txtNomeOwner_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNomeOwner.TextChanged, txtEmailOwner.TextChanged, txtNome.TextChanged, txtServidor.TextChanged, txtSenha.TextChanged, txtPorta.TextChanged
        If formLoading = True Then
            Exit Sub 'não entrar nessa Sub se estah carregando o Form
        End If

        btnOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which calls Preencher_dSetEmail without saving.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
