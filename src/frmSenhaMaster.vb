Option Compare Text
Public Class frmSenhaMaster

    ''' <summary>
    ''' Set to True by the Load handlers when the value read at startup equals strSenhaMaster, which
    ''' is the case the form treats as no password defined yet.
    ''' </summary>
    Dim senhaInicial As Boolean



    ''' <summary>
    ''' The form is disposed as it closes, so each time it is needed again a new instance must be
    ''' created rather than reshowing this one.
    ''' </summary>
    Private Sub frmSenhaMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Chooses one of two modes from the stored value: if it equals strSenhaMaster, only the
    ''' first-password panel is shown; otherwise only the change-password panel is shown, and the
    ''' current password must be typed there before anything is saved.
    ''' </summary>
    Private Sub frmSenhaMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strAux As String

        strAux = LerCriarSenha5()


        ' The file sets Option Compare Text, so this equality and every other string = in the
        ' class ignores case; "ABC" equals "abc".
        If strAux = strSenhaMaster Then
            'inicio sem senha definida----
            senhaInicial = True
            ' Moves the first-password panel onto the change-password panel's spot, so whichever
            ' mode is chosen appears in the same place on the form.
            pnlInicial.Location = pnlNova.Location
            pnlInicial.Visible = True
            pnlNova.Visible = False
            txtSenha.Focus()
            txtSenha.SelectAll()
            txtSenha.SelectionStart = 0
        Else
            pnlInicial.Visible = False
            pnlNova.Visible = True
            txtSenhaAtual.Focus()
            txtSenhaAtual.SelectAll()
            txtSenhaAtual.SelectionStart = 0
        End If


    End Sub
    ''' <summary>
    ''' Makes the same panel choice as the Load handler but reads through LerCriarSenhaCripto; it
    ''' has no Handles clause, so the Load event does not run it by itself.
    ''' </summary>
    Private Sub frmSenhaMaster_Load_Cripto128(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strAux As String

        strAux = LerCriarSenhaCripto()


        If strAux = strSenhaMaster Then
            'inicio sem senha definida----
            senhaInicial = True
            pnlInicial.Location = pnlNova.Location
            pnlInicial.Visible = True
            pnlNova.Visible = False
            txtSenha.Focus()
            txtSenha.SelectAll()
            txtSenha.SelectionStart = 0
        Else
            pnlInicial.Visible = False
            pnlNova.Visible = True
            txtSenhaAtual.Focus()
            txtSenhaAtual.SelectAll()
            txtSenhaAtual.SelectionStart = 0
        End If


    End Sub
    Private Sub btnCancelarInicial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarInicial.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Encrypts the password with CriptografarString and writes it as one line to autor.dll in the
    ''' application's startup folder; FileMode.Create replaces any earlier content, so only the
    ''' newest password is kept.
    ''' </summary>
    Function GravarSenha_Cripto(ByVal senha As String) As Boolean

        Dim fi As System.IO.FileInfo
        Dim caminho As String
        Dim arquivo As System.IO.FileStream
        Dim gravador As System.IO.StreamWriter
        Dim strARQ As String

        strARQ = CriptografarString(senha)
        caminho = Application.StartupPath & "\autor.dll"

        fi = New System.IO.FileInfo(caminho)

        ' The file is opened before the Try, so an error while opening it (for example, a folder
        ' without write access) leaves this function as an exception instead of returning False.
        arquivo = New System.IO.FileStream(caminho, System.IO.FileMode.Create, _
        System.IO.FileAccess.Write)
        gravador = New System.IO.StreamWriter(arquivo)

        Try
            'grava no arquivo
            gravador.WriteLine(strARQ)

            MsgBox("Senha gravada com sucesso!! Reinicie o aplicativo", MsgBoxStyle.Information, "Senha salva...")

            Return True

        Catch ex As Exception
            MsgBox("ERRO ao gravar a senha." & vbCrLf & "O sistema retornou: " & ex.Message, MsgBoxStyle.Critical, "ERROR...")

            Return False
        Finally
            ' Closing the writer flushes the buffered line to disk, and this happens only after
            ' the success message has already been shown.
            gravador.Close()
            arquivo.Close()
        End Try
    End Function

    ''' <summary>
    ''' Enter on the focused save button fires its Click handler, so the keyboard can finish what
    ''' txtSenha_KeyPress begins.
    ''' </summary>
    Private Sub btnSalvarInicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnSalvarInicial.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Return)
                btnSalvarInicial.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Enter in the password box moves focus to the save button instead of saving, so saving from
    ''' the keyboard takes two presses of Enter.
    ''' </summary>
    Private Sub txtSenha_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSenha.KeyPress

        Select Case e.KeyChar
            Case ChrW(Keys.Return)
                btnSalvarInicial.Focus()

        End Select
    End Sub

    Private Sub btnCancelarNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarNew.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Saves the first password: blank input just puts focus back on the box, the user must confirm
    ''' in a dialog, and on success the whole program ends so it restarts with the password in
    ''' force.
    ''' </summary>
    Private Sub btnSalvarInicial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarInicial.Click
        Dim boolResult As Boolean
        ' Trim turns whitespace-only input into "", so it counts as blank; a value like " ab " is
        ' saved as "ab".
        If Trim(txtSenha.Text) = "" Then
            txtSenha.Focus()
        Else
            Dim str As String
            Dim aRecord = MsgBox("O usuário só terá acesso ao programa com a entrada desta senha que está sendo gravada." & vbCrLf & "Continua a gravação da senha??",
                MsgBoxStyle.Information + vbOKCancel, "Gravar senha...")
            If aRecord = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                str = Trim(txtSenha.Text)

                'CRIA ARQUIVO TXT COM SENHA EM HEXADECIMAL
                boolResult = CriarArquivoSenha5(str)

                ' End stops the entire program at once, not only this form, so nothing after a
                ' successful save runs.
                If boolResult = True Then
                    'truque para nao reinsiar, porém cancelar a operação sem perguntar nada --fecha o aplicativo
                    End
                Else
                    txtSenha.Focus()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same steps as btnSalvarInicial_Click, but saves through GravarSenha_Cripto; it has no
    ''' Handles clause, so the button does not call it by itself.
    ''' </summary>
    Private Sub btnSalvarInicial_Click_cripto128(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim boolResult As Boolean
        If Trim(txtSenha.Text) = "" Then
            txtSenha.Focus()
        Else
            Dim str As String
            Dim aRecord = MsgBox("O usuário só terá acesso ao programa com a entrada desta senha que está sendo gravada." & vbCrLf & "Continua a gravação da senha??",
                MsgBoxStyle.Information + vbOKCancel, "Gravar senha...")
            If aRecord = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                str = Trim(txtSenha.Text)

                boolResult = GravarSenha_Cripto(str)

                If boolResult = True Then
                    'truque para nao reinsiar, porém cancelar a operação sem perguntar nada --fecha o aplicativo
                    End
                Else
                    txtSenha.Focus()
                End If
            End If

        End If
    End Sub


    Private Sub btnSalvarInicial_Click_OLD(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim boolResult As Boolean
        If Trim(txtSenha.Text) = "" Then
        Else
            Dim str As String
            Dim aRecord = MsgBox("O usuário só terá acesso ao programa com a entrada desta senha que está sendo gravada." & vbCrLf & "Continua a gravação da senha??",
                MsgBoxStyle.Information + vbOKCancel, "Gravar senha...")
            If aRecord = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                str = ""
                For intX = 1 To Len(Trim(txtSenha.Text))
                    ' Each character becomes its character code in uppercase hex with no padding,
                    ' so "Ab" gives "41" & "62" = "4162"; codes under 16 give a single digit.
                    str = str & Hex(Asc(Mid(Trim(txtSenha.Text), intX, 1)))
                Next intX

                If boolResult = True Then
                    Me.Close()
                Else
                    txtSenha.Focus()
                End If
            End If

        End If
    End Sub

    Private Sub btnSalvarNew_Click_OLD(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim boolResult As Boolean = False
        Dim novaSenha As String = String.Empty
        Dim novaSenha_str As String = Trim(txtNovaSenha.Text)
        Dim senhaAtual_str As String = Trim(txtSenhaAtual.Text)

        If novaSenha_str = strSenhaMaster Then
            'aqui apaga a senha...
            novaSenha = String.Empty
            'senha origem
            For intY = 1 To Len(novaSenha_str)
                novaSenha = novaSenha & Hex(Asc(Mid(novaSenha_str, intY, 1)))
            Next intY

            If boolResult = True Then
                MsgBox("Reinicie o aplicativo.", MsgBoxStyle.Information, "Reiniciar...")
                Me.Close()
            Else
            End If
        Else
            If novaSenha_str.Length > 0 Then
                'senha atual para validar---
                novaSenha = String.Empty
                For intY = 1 To Len(senhaAtual_str)
                    novaSenha = novaSenha & Hex(Asc(Mid(senhaAtual_str, intY, 1)))

                Next intY

                If boolResult = False Then
                    txtSenhaAtual.SelectAll()
                    txtSenhaAtual.SelectionStart = 0
                    txtSenhaAtual.Focus()
                    Exit Sub
                End If
            End If

            Dim aRecord = MsgBox("A senha será alterada!" & vbCrLf & "Clique OK para salvar a nova senha.",
                MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Alterar senha...")

            If aRecord = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                novaSenha = String.Empty
                For intY = 1 To Len(novaSenha_str)
                    novaSenha = novaSenha & Hex(Asc(Mid(novaSenha_str, intY, 1)))
                Next intY
                If boolResult = True Then
                    Me.Close()
                Else
                    Exit Sub
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Handles four cases in order: both boxes empty does nothing; an empty new password with a
    ''' matching current one clears the password; any other input must first match the stored value;
    ''' then the new value is written, and a successful write ends the program.
    ''' </summary>
    Private Sub btnSalvarNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarNew.Click
        Dim boolResult As Boolean = False
        Dim novaSenha As String = String.Empty
        Dim novaSenha_str As String = Trim(txtNovaSenha.Text)
        Dim senhaAtual_str As String = Trim(txtSenhaAtual.Text)
        Dim str_senhaCodidificada As String


        ' With And, both lengths are checked; it returns only when both boxes are blank, so a lone
        ' current password still reaches the clear-password branch below.
        If novaSenha_str.Length = 0 And senhaAtual_str.Length = 0 Then
            Exit Sub
        End If

        'PEGA SENHA DO DISCO E COMPARA
        str_senhaCodidificada = LerSenha5()
        ' Clearing happens only when the current password matches; if it does not match, control
        ' falls through to the check below, which shows the mismatch message.
        If novaSenha_str.Length = 0 Then
            If Trim(txtSenhaAtual.Text) = str_senhaCodidificada Then
                Dim aLimpar = MsgBox("O sistema ficará sem Senha.", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Limpar senha...")
                If aLimpar = MsgBoxResult.Cancel Then
                    Exit Sub
                Else
                    ' Clearing writes strSenhaMaster, the same value the Load handler compares
                    ' against when it chooses the first-password panel.
                    boolResult = CriarArquivoSenha5(strSenhaMaster)
                    If boolResult = True Then
                        End
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
            End If

        End If

        ' Reached with at least one box filled, so from this point on any save needs the current
        ' password to match, case-insensitively because of Option Compare Text.
        If novaSenha_str.Length > 0 Or senhaAtual_str.Length > 0 Then

            If Trim(txtSenhaAtual.Text) = str_senhaCodidificada Then
                senhaValidada = True
            Else
                MsgBox("Senha atual não confere.", MsgBoxStyle.Information, "Erro...")
                txtSenhaAtual.SelectAll()
                txtSenhaAtual.Focus()
                Exit Sub
            End If

        End If

        ' A new password equal to strSenhaMaster is written at once without the confirmation
        ' dialog, giving the same stored value as the clear path above.
        If novaSenha_str = strSenhaMaster Then
            'aqui apaga a senha...
            boolResult = CriarArquivoSenha5(novaSenha_str)
            If boolResult = True Then
                End
            Else
            End If
            ' Leaves whether or not the write succeeded; a failed write gets no message from this
            ' method.
            Exit Sub
        End If


        ' Only a validated current password with a different, non-empty new password reaches this
        ' confirmation.
        Dim aRecord = MsgBox("A senha será alterada!" & vbCrLf & "Clique OK para salvar a nova senha.",
            MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Alterar senha...")

        If aRecord = MsgBoxResult.Cancel Then
            Exit Sub
        Else
            boolResult = CriarArquivoSenha5(novaSenha_str)

            If boolResult = True Then
                End
            Else
                Exit Sub
            End If
        End If


    End Sub

    ''' <summary>
    ''' Variant built on LerCriarSenhaCripto and GravarSenha_Cripto; it has no Handles clause, and
    ''' the current password is checked only when the new password equals strSenhaMaster or is
    ''' non-empty.
    ''' </summary>
    Private Sub btnSalvarNew_Click_cripto128(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim boolResult As Boolean = False
        Dim novaSenha As String = String.Empty
        Dim novaSenha_str As String = Trim(txtNovaSenha.Text)
        Dim senhaAtual_str As String = Trim(txtSenhaAtual.Text)

        Dim str_senhaCodidificada As String

        ' Setting the new password to strSenhaMaster requires a matching current password and then
        ' writes without asking for confirmation.
        If novaSenha_str = strSenhaMaster Then
            'PEGA SENHA DO DISCO E COMPARA
            str_senhaCodidificada = LerCriarSenhaCripto()

            If Trim(txtSenhaAtual.Text) = str_senhaCodidificada Then
                senhaValidada = True
            Else
                MsgBox("Senha inválida.", MsgBoxStyle.Information, "Erro...")
                txtSenhaAtual.SelectAll()
                txtSenhaAtual.Focus()
                Exit Sub
            End If

            'aqui apaga a senha...
            boolResult = GravarSenha_Cripto(novaSenha_str)
            If boolResult = True Then
                End
            Else
            End If
        Else
            If novaSenha_str.Length > 0 Then
                'PEGA SENHA DO DISCO E COMPARA
                str_senhaCodidificada = LerCriarSenhaCripto()

                If Trim(txtSenhaAtual.Text) = str_senhaCodidificada Then
                    senhaValidada = True
                Else
                    MsgBox("Senha inválida.", MsgBoxStyle.Information, "Erro...")
                    txtSenhaAtual.SelectAll()
                    txtSenhaAtual.Focus()
                    Exit Sub
                End If
            End If

            Dim aRecord = MsgBox("A senha será alterada!" & vbCrLf & "Clique OK para salvar a nova senha.",
                MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "Alterar senha...")

            If aRecord = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                boolResult = GravarSenha_Cripto(novaSenha_str)

                If boolResult = True Then
                    ' Unlike the other save paths, a successful write here closes only this form
                    ' instead of ending the whole program.
                    Me.Close()
                Else
                    Exit Sub
                End If
            End If


        End If

    End Sub
End Class
