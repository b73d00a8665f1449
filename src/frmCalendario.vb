Option Compare Text

Public Class frmCalendario

    Private Sub frmCalendario_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' frmCalend lives in Module1 for the whole run: closing only hides it, so the menu can show it again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
