Option Compare Text

Public Class frmSobre

    Private Sub frmSobre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' strVersao is the same value frmShare and the support message show, so all three report
        ' one version.
        lblTexto.Text = "eRecibo" & vbNewLine & vbNewLine & "Versão: " & strVersao & vbNewLine & vbNewLine &
            "Cadastro de clientes e fornecedores e emissão de recibos."
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
