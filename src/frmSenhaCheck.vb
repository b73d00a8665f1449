Option Compare Text

Public Class frmSenhaCheck

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' arrSenha(1) = 1 is what frmMainCad_Load reads as a passed check; any other way out leaves it 0.
        If txtSenha.Text = LerSenha5() Then
            arrSenha(1) = 1
            Me.Close()
        Else
            MsgBox("Senha não confere.", MsgBoxStyle.Critical, "Senha de acesso...")
            txtSenha.Text = String.Empty
            txtSenha.Focus()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
