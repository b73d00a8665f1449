Option Compare Text

Public Class frmShare

    Private Sub frmShare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The version and installation number are read when the form loads, and they are the same
        ' two values the support message of mnuObterSuporteX_Click shows.
        lblTexto.Text = "eRecibo " & strVersao & " está funcionando em modo de TESTE." & vbNewLine & vbNewLine &
            "Número de instalação: " & strNumeroInstalacaoCADthor & vbNewLine & vbNewLine &
            "Para obter um serial, informe o número de instalação acima." & vbNewLine &
            "Depois grave o serial recebido no menu Serial/Entrada do Serial e reinicie o programa."
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
