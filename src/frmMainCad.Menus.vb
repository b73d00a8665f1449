Option Compare Text

Partial Public Class frmMainCad
    Inherits System.Windows.Forms.Form

    ' frmEmail and frmAniversario dispose themselves on closing: the default instance is then a new one.
    Private Sub emailConfigurar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles emailConfigurar.Click
        frmEmail.ShowDialog()
    End Sub

    Private Sub emailCliente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles emailCliente.Click
        ' Unlike the default-instance dialogs around it, a new frmEmailCliente is made at each
        ' click and Using disposes it once ShowDialog returns, since a form closed after
        ' ShowDialog is only hidden, not disposed.
        Using wnd As New frmEmailCliente
            wnd.ShowDialog()
        End Using
    End Sub

    Private Sub emailAniversariante_Click(ByVal sender As Object, ByVal e As EventArgs) Handles emailAniversariante.Click
        frmAniversario.ShowDialog()
    End Sub

    Private Sub mnuEntrarSerial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEntrarSerial.Click
        frmEntrarSerial.ShowDialog()
    End Sub

    Private Sub mnuSerialAtual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSerialAtual.Click
        frmSerialAtual.ShowDialog()
    End Sub

    Private Sub mnuObterSerial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuObterSerial.Click
        ' frmShare shows the version and installation number and points the user to the
        ' Serial/Entrada do Serial menu, the same one the licence message names.
        frmShare.ShowDialog()
    End Sub

    Private Sub mnuSobreX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSobreX.Click
        frmS.ShowDialog()
    End Sub

    Private Sub mnuTutorialX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTutorialX.Click
        ' The steps follow tstRecibo_Click, which refuses to open a receipt until a client is
        ' selected, so a client must be saved and chosen before step 2 works.
        MsgBox("1. Cadastre o cliente: Novo, preencha os dados e Salvar." & vbNewLine &
               "2. Com o cliente selecionado, clique em Recibo, preencha e Salvar Recibo." & vbNewLine &
               "3. Clique em Ver e Imprimir para ver e imprimir o recibo.", MsgBoxStyle.Information, "Tutorial...")
    End Sub

    Private Sub mnuObterSuporteX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuObterSuporteX.Click
        ' These are the same two values frmShare shows, so the user finds one installation number
        ' in either place.
        MsgBox("Para obter suporte, informe:" & vbNewLine & "Versão: " & strVersao & vbNewLine &
               "Número de instalação: " & strNumeroInstalacaoCADthor, MsgBoxStyle.Information, "Obter suporte...")
    End Sub

    Private Sub mnuLicencaX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLicencaX.Click
        MsgBox("Com um serial válido para o eRecibo, gravado no menu Serial/Entrada do Serial, o uso é sem limite de tempo." & vbNewLine &
               "Sem serial válido, o eRecibo funciona em modo de teste e mostra o aviso ao iniciar." & vbNewLine &
               "Para obter um serial, veja o menu Serial/Obter Serial.", MsgBoxStyle.Information, "Licença de uso...")
    End Sub

End Class
