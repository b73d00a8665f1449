' Shows the version and current serial value and lets the user save a new serial, after which the
' application ends so it can restart with it.
Option Compare Text


Public Class frmEntrarSerial

    Private Sub frmEntrarSerial_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Refocuses the serial box on every activation, not just the first.
        txtSerial.Focus()

    End Sub

    Private Sub frmEntrarSerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Versão e Serial
        lblVersao.Text = strVersao
        txtSerial.Text = strNumeroSerial
        If strNumeroSerial <> "" Then
            txtSerial.Text = strNumeroSerial
        End If

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Whitespace-only input counts as empty, so OK just closes without saving.
        If Trim(txtSerial.Text) = String.Empty Then

            Me.Close()

        Else
            'Gravar Serial
            Dim bReturn As Boolean = CriarSobreescrever_serialKeyTXT(Trim(txtSerial.Text()))
            ' On False the form stays open for a retry or cancel.
            If bReturn = False Then
                Exit Sub
            End If

            ' End below stops the whole process, so the new serial applies only after a restart.
            MsgBox("Serial gravado com sucesso!" + vbNewLine + "Reinicie o aplicativo.", MsgBoxStyle.Information, "Reiniciar...")

            'Fechar o Programa
            End

            Me.Close()

        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Me.Close()

    End Sub

End Class
