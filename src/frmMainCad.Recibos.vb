Option Compare Text

Partial Public Class frmMainCad
    Inherits System.Windows.Forms.Form

#Region "RECIBOS E RELATÓRIOS"

    Private Sub tstRecibo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tstRecibo.Click
        ' Without a client frmRecibo closes itself in Load, and ShowDialog then throws under Mono.
        If intIdCliente <= 0 Then
            MsgBox("Selecione um cliente ou fornecedor para o recibo.", MsgBoxStyle.Information, "Recibo...")
            Exit Sub
        End If
        ' A row selected in dgvRecibo reopens that receipt (column 0 is IdRecibo); otherwise a new one.
        reciboSelecionado = dgvRecibo.SelectedRows.Count > 0
        intIdRecibo = If(reciboSelecionado, CInt(dgvRecibo.SelectedRows(0).Cells(0).Value), -1)
        frmRecibo.ShowDialog()
    End Sub

    ''' <summary>
    ''' The selected client's receipts from txtDiaInicial to txtDiaFinal; both blank list them all. The dates are
    ''' checked as frmRelatorio checks its own.
    ''' </summary>
    Private Sub btnReciboPorPeriodo_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnReciboPorPeriodo.Click
        Dim porPeriodo As Boolean = Trim(Replace(txtDiaInicial.Text & txtDiaFinal.Text, "/", "")).Length > 0
        If porPeriodo Then
            Try
                dteInicial = Convert.ToDateTime(txtDiaInicial.Text)
                dteFinal = Convert.ToDateTime(txtDiaFinal.Text)
            Catch ex As Exception
                MsgBox("Data Inicial/Final inválida.", MsgBoxStyle.Information, "Corrigir dia...")
                txtDiaInicial.Focus()
                Exit Sub
            End Try
            If dteFinal < dteInicial Then
                MsgBox("Data inicial MAIOR que data final. Verifique por favor.", MsgBoxStyle.Information, "Corrigir dia...")
                txtDiaInicial.Focus()
                Exit Sub
            End If
        End If
        ' Only this listing is by period: a later refresh (client change, receipt saved) lists them all.
        reciboPorPeriodo = porPeriodo
        Preencher_dgvRecibo()
        reciboPorPeriodo = False
    End Sub

    Private Sub tstRelatorios_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tstRelatorios.Click
        ' With 97 frmRelatorio_Load would redraw the last receipt. The receipt list is read anew at each opening.
        reportIndex = 0
        dSetReciboReport.Tables.Clear()
        frmRelatorio.ShowDialog()
    End Sub

    ''' <summary>
    ''' Report 99 of the client (or supplier) selected in cmbNome, as frmImprimir's Imprimir Um builds it.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnImprimir.Click
        If intIdCliente <= 0 Then
            MsgBox("Selecione um cliente ou fornecedor para imprimir.", MsgBoxStyle.Information, "Imprimir...")
            Exit Sub
        End If
        Dim dSetCF As DataSet = If(rdCliente.Checked, dSetCliente, dSetFornecedor)
        dSetRelatorio = dSetCF.Clone
        dSetRelatorio.Tables(0).ImportRow(dSetCF.Tables(0).Rows(cmbNome.SelectedIndex))
        reportTitulo = If(rdCliente.Checked, "Cadastro de Cliente", "Cadastro de Fornecedor")
        reportIndex = 99
        frmRelatorio.pnlRecibo.Visible = False
        frmRelatorio.dgvRecibo.Visible = False
        frmRelatorio.rpvRelatorio.Dock = DockStyle.Fill
        frmRelatorio.PreencherReport()
        frmRelatorio.ShowDialog()
    End Sub

#End Region

End Class
