Option Compare Text

Public Class frmSegurança

    Private Sub frmSegurança_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The text only tells where the data lives and which menus back up, restore or set a
        ' password; the form runs none of them, so renaming those menus or the backup name pattern
        ' means editing this string by hand.
        lblTexto.Text = "Segurança de seus dados" & vbNewLine & vbNewLine &
            "Todos os clientes, fornecedores e recibos ficam no banco de dados erecibo.fdb, na pasta do programa." & vbNewLine & vbNewLine &
            "- Faça backup com frequência (botão Backup ou menu Banco de Dados): a cópia é gravada na pasta Backup " &
            "com o nome erecibo_Ano_Mês_Dia." & vbNewLine &
            "- Copie a pasta Backup para outra mídia: pendrive, DVD, nuvem..." & vbNewLine &
            "- Em caso de perda ou defeito, use Banco de Dados > Restaurar e escolha um backup." & vbNewLine &
            "- Use uma senha de acesso (Cadastrar > Senha de Acesso)."
    End Sub

    ''' <summary>
    ''' No DialogResult is set here, so a caller using ShowDialog gets Cancel after this Close.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
