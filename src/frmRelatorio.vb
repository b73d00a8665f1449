' Builds and shows printable reports in a Microsoft ReportViewer and lets the user list stored
' receipts, pick one, and print it as a formal receipt. Opening with reportIndex 97 renders the
' receipt report at once. The receipt toolbar button fills a shared DataSet from Firebird, either
' every receipt or a date range, and binds it to a grid. Clicking a grid row composes the receipt
' text, payee, place and amount in words into arrRecibo and dSetTotais, sets reportIndex to 97 and
' calls PreencherReport, which reads those values. Option Compare Text makes every string "=" and
' Select Case here case-insensitive.
Option Compare Text

''' <summary>
''' Switches between two views over shared state: the report viewer, or the receipt grid with its
''' date panel. dSetReciboReport doubles as a cache for the grid. tstRecibo_Click returns early
''' while it holds a table, so only clearing it forces a new query. arrRecibo carries receipt fields
''' from the grid click to PreencherReport.
''' </summary>
Public Class frmRelatorio
    Private Sub frmRelatorio_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged

    End Sub

    ''' <summary>
    ''' Disposing here frees the viewer, grid and their data bindings as the window closes, so this
    ''' instance cannot be shown again afterwards.
    ''' </summary>
    Private Sub frmRelatorio_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Only reportIndex 97 is acted on at load: the receipt view is forced and the report is
    ''' rendered. For any other value the controls keep their designer visibility and no report is
    ''' loaded here.
    ''' </summary>
    Private Sub frmRelatorio_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Cursor.Current = Cursors.WaitCursor

        ' Translation runs before any report is loaded, so the Portuguese loading text and
        ' tooltips are in place before the first render.
        CustomizeReportViewer(rpvRelatorio)

        ' Hiding the grid and panel and docking the viewer to Fill gives it the whole client area.
        ' The same three-step switch appears in the grid click and in tstCliente_Click.
        If reportIndex = 97 Then

            pnlRecibo.Visible = False

            rpvRelatorio.Visible = True
            rpvRelatorio.Dock = DockStyle.Fill

            dgvRecibo.Visible = False


            PreencherReport()

        End If

        Cursor.Current = Cursors.Default


    End Sub

    ''' <summary>
    ''' Walks the whole control tree under ctrl depth-first, recursing through every child that has
    ''' children. It rewrites the viewer's internal loading label and the toolbar tooltips. Every
    ''' ToolStrip found gets the same index-based tooltip map.
    ''' </summary>
    Sub CustomizeReportViewer(ByVal ctrl As Control)

        For Each c As Control In ctrl.Controls

            If TypeOf c Is Label Then

                Dim lbl As Label = DirectCast(c, Label)

                ' Matching is by internal control name. Under Option Compare Text, a label named
                ' "lblgeneratingreport" would match too.
                Select Case lbl.Name

                    Case "LblGeneratingReport"

                        lbl.Text = "Relatório carregando. Aguarde, por favor... "

                    Case Else

                End Select


            End If

            ' Tooltips are set by position, not by name, so the map depends on the ReportViewer
            ' toolbar layout. The strip must hold at least 22 items, or indexing throws. Item 20
            ' is left unchanged, and empty strings clear the tooltip of items such as separators.
            If TypeOf c Is ToolStrip Then

                Dim ts As ToolStrip = DirectCast(c, ToolStrip)

                ts.Items(0).ToolTipText = "Primeira Página"
                ts.Items(1).ToolTipText = "Página Anterior"
                ts.Items(2).ToolTipText = "Página Atual"
                ts.Items(3).ToolTipText = ""
                ts.Items(4).ToolTipText = "Total de Páginas"
                ts.Items(5).ToolTipText = "Próxima Página"
                ts.Items(6).ToolTipText = "Última Página"
                ts.Items(7).ToolTipText = ""
                ts.Items(8).ToolTipText = ""
                ts.Items(9).ToolTipText = ""
                ts.Items(10).ToolTipText = "Refresh"
                ts.Items(11).ToolTipText = ""
                ts.Items(12).ToolTipText = "Imprimir"
                ts.Items(13).ToolTipText = "Preview - clique novamente para retornar."
                ts.Items(14).ToolTipText = "Configurar a página."
                ts.Items(15).ToolTipText = "Salvar"
                ts.Items(16).ToolTipText = ""
                ts.Items(17).ToolTipText = "Ampliar/reduzir "
                ts.Items(18).ToolTipText = "Texto a pesquisar"
                ts.Items(19).ToolTipText = "Pesquisar"
                ts.Items(21).ToolTipText = "Pesquisar Próximo"


            End If


            ' Runs once for every child control visited, and the print button is always left shown
            ' afterwards.
            rpvRelatorio.ShowPrintButton = False
            rpvRelatorio.ShowPrintButton = True



            ' Recursion reaches nested containers such as the toolbar hosted inside panels of the
            ' viewer.
            If c.HasChildren Then
                CustomizeReportViewer(c)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Applies the same label translation with a different toolbar index map (items 3 to 24), and
    ''' also sets visible Text on the search buttons. Nested children are passed to
    ''' CustomizeReportViewer, not back to this method, so only the top level gets this map.
    ''' </summary>
    Sub customizeReportViewer_OLD(ByVal ctrl As Control)

        For Each c As Control In ctrl.Controls

            If TypeOf c Is Label Then

                Dim lbl As Label = DirectCast(c, Label)

                Select Case lbl.Name

                    Case "LblGeneratingReport"

                        lbl.Text = "Relatório carregando. Aguarde, por favor... "

                    Case Else

                End Select

            End If

            If TypeOf c Is ToolStrip Then

                Dim ts As ToolStrip = DirectCast(c, ToolStrip)

                ts.Items(3).ToolTipText = "Primeira Página"
                ts.Items(4).ToolTipText = "Página Anterior"
                ts.Items(5).ToolTipText = "Página Atual"
                ts.Items(7).ToolTipText = "Total de páginas"
                ts.Items(8).ToolTipText = "Próxima Página"
                ts.Items(9).ToolTipText = "Última Página"
                ts.Items(11).ToolTipText = "Voltar ao relatório original"
                ts.Items(12).ToolTipText = "Parar"
                ts.Items(13).ToolTipText = "Refazer"
                ts.Items(15).ToolTipText = "Imprimir"
                ts.Items(16).ToolTipText = "Preview"
                ts.Items(17).ToolTipText = "Configurar Página"
                ts.Items(18).ToolTipText = "Salvar Relatório"
                ts.Items(21).ToolTipText = "Texto a pesquisar"
                ts.Items(22).ToolTipText = "Pesquisar"
                ts.Items(22).Text = "Pesquisar"


                ts.Items(24).ToolTipText = "Pesquisar próximo"

                ts.Items(24).Text = "Próximo"

            End If

            If c.HasChildren Then
                CustomizeReportViewer(c)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Loads one .rdlc file from strPathReport into the viewer, chosen by reportIndex. It binds the
    ''' DataTables and parameters that file expects, then renders. Data source names and parameter
    ''' names must match those declared inside each .rdlc, or binding or SetParameters fails at run
    ''' time.
    ''' </summary>
    Sub PreencherReport()

        ' Reset drops the previous report definition, data sources and parameters. Without it,
        ' repeated calls, such as clicking several receipts in turn, would add a second data
        ' source under the same name.
        rpvRelatorio.Reset()

        ' Local mode renders the .rdlc in process from the DataTables added below. No report
        ' server is involved.
        rpvRelatorio.ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local

        ' Each branch sets a path, data sources and a full parameter array. An index matching no
        ' Case leaves the viewer reset with no report path before RefreshReport.
        Select Case reportIndex

            ' The receipt report reads dSetTotais, rebuilt by Preencher_dSetTotais with the value
            ' row overwritten by the grid click, and dSetEmpresa. Its parameters come from
            ' arrRecibo slots 0 to 4 as filled by dgvRecibo_CellMouseClick.
            Case 97

                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptRecibo.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet_NomeValor", dSetTotais.Tables(0)))
                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dSetEmpresa.Tables(0)))

                ' VB array bounds are upper indexes, so parametro(5) holds six parameters, 0 to 5.
                ' SetParameters receives all six.
                Dim parametro(5) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parCliente", arrRecibo(0).ToString)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parLocal", arrRecibo(1).ToString)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parEmitente", arrRecibo(2).ToString)
                parametro(3) = New Microsoft.Reporting.WinForms.ReportParameter("parTotal", arrRecibo(3).ToString)
                parametro(4) = New Microsoft.Reporting.WinForms.ReportParameter("parObs", arrRecibo(4).ToString)

                ' Company name, address and phone are stacked on three lines with CRLF for the
                ' single parEmpresa parameter.
                Dim infoEmpresa As String = strNomeEmpresa + vbCrLf + strEndEmpresa + vbCrLf + strTelEmpresa

                parametro(5) = New Microsoft.Reporting.WinForms.ReportParameter("parEmpresa", infoEmpresa)

                rpvRelatorio.LocalReport.SetParameters(parametro)

            Case 98

                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptParcial2.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet_Parcial2", dSetRelatorio.Tables(0)))

                Dim parametro(1) As Microsoft.Reporting.WinForms.ReportParameter

                ' Both title parameters receive the same reportTitulo text.
                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parTitulo", reportTitulo)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parNewTitulo", reportTitulo)

                rpvRelatorio.LocalReport.SetParameters(parametro)

            Case 99

                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptUmCliente.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet_UmCliente", dSetRelatorio.Tables(0)))

                Dim parametro(1) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parTitulo", reportTitulo)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parNewTitulo", reportTitulo)

                rpvRelatorio.LocalReport.SetParameters(parametro)

            Case 1

                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptMovimento.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("reportMov", dSetRelatorio.Tables(0)))


                Dim parametro(5) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parNome", reportClienteNome)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parEnd", reportClienteEndereco)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parCpf", reportClienteCpf)

                parametro(3) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(4) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(5) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)

                rpvRelatorio.LocalReport.SetParameters(parametro)

            Case 2

                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptMovimentoGeral.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("reportMov", dSetRelatorio.Tables(0)))

                Dim parametro(2) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)

                rpvRelatorio.LocalReport.SetParameters(parametro)

            ' The three balance listings share one layout and differ only in the "titulo"
            ' parameter. Slot 0 is filled inside the nested If after slots 1 to 3. Because Case
            ' admits only 3, 4 or 5, exactly one branch sets it and calls SetParameters.
            Case 3, 4, 5

                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptSaldos.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("Modelo", dSetRelatorio.Tables(0)))
                Dim parametro(3) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(3) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)

                If reportIndex = 3 Then
                    parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("titulo", "Saldos e pagamentos...")
                    rpvRelatorio.LocalReport.SetParameters(parametro)
                Else
                    If reportIndex = 4 Then
                        parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("titulo", "Maiores saldos devedores")
                        rpvRelatorio.LocalReport.SetParameters(parametro)

                    Else
                        If reportIndex = 5 Then
                            parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("titulo", "Últimos pagamentos")
                            rpvRelatorio.LocalReport.SetParameters(parametro)
                        End If
                    End If
                End If

            ' Both payment listings use one layout. 51 titles it as the payment forecast and 52 as
            ' overdue payments. The title goes in slot 3, after the three company fields.
            Case 51, 52

                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptPagamentoGeral.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add _
                    (New Microsoft.Reporting.WinForms.ReportDataSource("TodosPagamentos", dSetRelatorio.Tables(0)))
                Dim parametro(3) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)
                If reportIndex = 51 Then
                    parametro(3) = New Microsoft.Reporting.WinForms.ReportParameter("parTitulo", "Previsão de pagamentos...")
                Else
                    parametro(3) = New Microsoft.Reporting.WinForms.ReportParameter("parTitulo", "Pagamentos vencidos...")
                End If


                rpvRelatorio.LocalReport.SetParameters(parametro)


            Case 6
                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptCadastro.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("reportCad", dSetRelatorio.Tables(0)))
                Dim parametro(2) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)

                rpvRelatorio.LocalReport.SetParameters(parametro)


            Case 61
                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptCadastroItens.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("reportCadItem", dSetRelatorio.Tables(0)))
                Dim parametro(2) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)

                rpvRelatorio.LocalReport.SetParameters(parametro)


            ' Per-client monthly report. Like case 1, it sends client name, address and CPF ahead
            ' of the company fields.
            Case 7

                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptClienteMensal.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("clienteMensal", dSetRelatorio.Tables(0)))

                Dim parametro(5) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parNome", reportClienteNome)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parEnd", reportClienteEndereco)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parCpf", reportClienteCpf)
                parametro(3) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(4) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(5) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)

                rpvRelatorio.LocalReport.SetParameters(parametro)




            Case 8
                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptClientesMensal.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("clientesMensal", dSetRelatorio.Tables(0)))
                Dim parametro(2) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)

                rpvRelatorio.LocalReport.SetParameters(parametro)

            Case 9
                rpvRelatorio.LocalReport.ReportPath = strPathReport & "\rptVendasResumo.rdlc"

                rpvRelatorio.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("VendasGeral", dSetRelatorio.Tables(0)))
                Dim parametro(2) As Microsoft.Reporting.WinForms.ReportParameter

                parametro(0) = New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                parametro(1) = New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                parametro(2) = New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strTelEmpresa)

                rpvRelatorio.LocalReport.SetParameters(parametro)

        End Select

        ' RefreshReport starts processing with everything bound above. Data or parameter
        ' mismatches surface in the viewer at this point.
        rpvRelatorio.RefreshReport()

    End Sub


    ''' <summary>
    ''' Switches to the viewer view and then opens frmImprimir modally. Code here waits until that
    ''' dialog closes.
    ''' </summary>
    Private Sub tstCliente_Click(sender As System.Object, e As System.EventArgs) Handles tstCliente.Click

        rpvRelatorio.Visible = True
        rpvRelatorio.Dock = DockStyle.Fill

        dgvRecibo.Visible = False

        pnlRecibo.Visible = False

        frmImprimir.ShowDialog()


    End Sub

    Private Sub tstSair_Click(sender As System.Object, e As System.EventArgs) Handles tstSair.Click

        Me.Close()


    End Sub

    ''' <summary>
    ''' Shows the grid view, then loads receipts unless dSetReciboReport already holds a table. In
    ''' that case the earlier result is kept unchanged. Both date boxes empty loads every receipt.
    ''' Otherwise both must parse as dates with the final date not before the initial one; equal
    ''' dates select a single day.
    ''' </summary>
    Private Sub tstRecibo_Click(sender As System.Object, e As System.EventArgs) Handles tstRecibo.Click

        ' Mostrar painel general de exibir todos Recibos
        ' ou parcial por período

        rpvRelatorio.Visible = False

        dgvRecibo.Visible = True
        dgvRecibo.Dock = DockStyle.Fill

        pnlRecibo.Visible = True

        If dSetReciboReport.Tables.Count > 0 Then
            Exit Sub
        End If


        ' With ExcludePromptAndLiterals, Text returns only typed characters, so an untouched mask
        ' reads as empty. The format is restored right after so that Convert.ToDateTime below sees
        ' the separators.
        txtDiaInicial.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim DiaInicial As String = Trim(txtDiaInicial.Text)
        txtDiaInicial.TextMaskFormat = MaskFormat.IncludePromptAndLiterals

        txtDiaFinal.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim DiaFinal As String = Trim(txtDiaFinal.Text)
        txtDiaFinal.TextMaskFormat = MaskFormat.IncludePromptAndLiterals

        Dim Ok As Boolean


        ' If only one box is filled, this test fails. The empty box then fails conversion below
        ' and the invalid-date message is shown.
        If DiaInicial.Length = 0 And DiaFinal.Length = 0 Then
            Ok = Preencher_dSetReciboReport_Tudo()
            If Not Ok Then
                Exit Sub
            End If

        Else

            Try
                ' Conversion uses the current culture's date order. Any text that does not convert
                ' reaches the Catch and stops with focus on the initial date.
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

            Ok = Preencher_dSetReciboReport_porPeriodo(dteInicial, dteFinal)
            If Not Ok Then
                Exit Sub
            End If

        End If

        ' Binding happens only after a successful fill. Configurar_dgvRecibo then hides the id and
        ' binary columns and sizes the rest.
        dgvRecibo.DataSource = dSetReciboReport.Tables(0)
        dgvRecibo.ClearSelection()
        Configurar_dgvRecibo()

    End Sub

    ''' <summary>
    ''' Replaces dSetReciboReport's contents with receipts dated between the two bounds, inclusive,
    ''' joined to their client rows. It returns False on a database error or an empty result, after
    ''' showing a message, and True otherwise. On success, column 6 of each row is rewritten to
    ''' "Fornecedor" or empty text.
    ''' </summary>
    Function Preencher_dSetReciboReport_porPeriodo(DiaInicialX As Date, DiaFinalX As Date) As Boolean

        ' Tables are cleared so that Fill creates a fresh "RecibosReport" table. Everything after
        ' this reads it as Tables(0).
        If dSetReciboReport.Tables.Count > 0 Then
            dSetReciboReport.Tables.Clear()
        End If

        ' The inner join drops receipts without a matching cliente row. Column order is
        ' nomecliente first, then every Recibo column, then cpf. Grid indexes such as 6 and 7
        ' count from that order.
        Dim strSQL As String = "Select a.nomecliente, b.*, a.cpf from(SELECT * FROM Recibo  WHERE DiaRecibo>=@DiaInicial AND DiaRecibo<=@DiaFinal ORDER BY IdCliente) as b inner join cliente as a on a.idcliente=b.idcliente "


        Dim Cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, conexaoFB)
        ' Parameters are typed as Date, so only the date part is sent. Both bounds are inclusive
        ' through >= and <=.
        Cmd.Parameters.Add("@DiaInicial", FirebirdSql.Data.FirebirdClient.FbDbType.Date).Value = DiaInicialX
        Cmd.Parameters.Add("@DiaFinal", FirebirdSql.Data.FirebirdClient.FbDbType.Date).Value = DiaFinalX

        Try

            objAdaptador.SelectCommand = Cmd
            'Preenche o DataSet
            objAdaptador.Fill(dSetReciboReport, "RecibosReport")

        Catch ex As Exception

            MsgBox(("Erro ao acessar banco de dados. O sistema retornou - Preencher-dSetRecibo-porPeriodo: " & ex.Message), MsgBoxStyle.Information, "Erro...")

            Preencher_dSetReciboReport_porPeriodo = False
            Exit Function

        Finally
            ' Finally runs on both success and the early Exit Function, so the connection is
            ' closed and the command disposed either way.
            conexaoFB.Close()
            Cmd.Dispose()
        End Try

        ' Tables(0) exists here because Fill succeeded. With no matching receipts the table has
        ' zero rows, and the caller receives False.
        If dSetReciboReport.Tables(0).Rows.Count = 0 Then
            MsgBox("Sem recibos no período selecionado.", MsgBoxStyle.Information, "Sem recibos...")
            Preencher_dSetReciboReport_porPeriodo = False
            Exit Function
        Else

            'Verifica se Cliente ou Fornecedor
            Dim RecPag As String

            ' Column 6 is rewritten per row: "F" in any case, under Option Compare Text, becomes
            ' "Fornecedor" and every other value becomes empty text. The click handler later
            ' compares against "Fornecedor". If a row throws, it is left as it was and the loop
            ' continues.
            For intX As Integer = 0 To dSetReciboReport.Tables(0).Rows.Count - 1
                RecPag = String.Empty
                Try
                    RecPag = dSetReciboReport.Tables(0).Rows(intX)(6).ToString
                    If RecPag = "F" Then
                        dSetReciboReport.Tables(0).Rows(intX)(6) = "Fornecedor"
                    Else
                        dSetReciboReport.Tables(0).Rows(intX)(6) = ""
                    End If
                Catch ex As Exception

                End Try

            Next intX
            Preencher_dSetReciboReport_porPeriodo = True

        End If

    End Function

    ''' <summary>
    ''' Same contract as Preencher_dSetReciboReport_porPeriodo, without a date filter. The subquery
    ''' orders by receipt id and the final result by client id.
    ''' </summary>
    Function Preencher_dSetReciboReport_Tudo() As Boolean

        If dSetReciboReport.Tables.Count > 0 Then
            dSetReciboReport.Tables.Clear()
        End If

        Dim strSQL As String = "select a.nomecliente, b.*, a.cpf from (select * from recibo order by idrecibo) as b inner join cliente as a on a.idcliente=b.idcliente order by b.idcliente "

        Dim Cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, conexaoFB)

        Try

            objAdaptador.SelectCommand = Cmd
            'Preenche o DataSet
            objAdaptador.Fill(dSetReciboReport, "RecibosReport")

        Catch ex As Exception

            MsgBox(("Erro ao acessar banco de dados. O sistema retornou - Preencher-dSetRecibo-porPeriodo: " & ex.Message), MsgBoxStyle.Information, "Erro...")

            Preencher_dSetReciboReport_Tudo = False
            Exit Function

        Finally

            conexaoFB.Close()
            Cmd.Dispose()

        End Try

        ' An empty Recibo table, or one with no joined clients, returns False after the message.
        If dSetReciboReport.Tables(0).Rows.Count = 0 Then
            MsgBox("Sem recibos no período selecionado.", MsgBoxStyle.Information, "Sem recibos...")
            Preencher_dSetReciboReport_Tudo = False
            Exit Function
        End If

        'Verifica se Cliente ou Fornecedor
        Dim RecPag As String

        ' Same column 6 rewrite as in the period query. After it, "Fornecedor" marks supplier
        ' receipts for the click handler.
        For intX As Integer = 0 To dSetReciboReport.Tables(0).Rows.Count - 1
            RecPag = String.Empty

            Try
                RecPag = dSetReciboReport.Tables(0).Rows(intX)(6).ToString
                If RecPag = "F" Then
                    dSetReciboReport.Tables(0).Rows(intX)(6) = "Fornecedor"
                Else
                    dSetReciboReport.Tables(0).Rows(intX)(6) = ""
                End If
            Catch ex As Exception

            End Try


        Next intX
        Preencher_dSetReciboReport_Tudo = True



    End Function

    ''' <summary>
    ''' Lays out the receipt grid by column position, which depends on the query's column order.
    ''' IncluirColunasBinarias runs first, even on an empty grid. The layout is then applied only
    ''' when rows exist, which also covers the Resize calls made before any data is bound.
    ''' </summary>
    Sub Configurar_dgvRecibo()
        IncluirColunasBinarias(dgvRecibo)


        If dgvRecibo.Rows.Count <= 0 Then
            Exit Sub

        End If


        ' Columns 1, 2 and 7 are hidden. Column 7 still holds the receipt body bytes that the
        ' click handler reads by index.
        dgvRecibo.Columns(1).Visible = False
        dgvRecibo.Columns(2).Visible = False

        dgvRecibo.Columns(7).Visible = False

        With dgvRecibo.Columns(0)

            .HeaderText = "CLIENTE"

            ' Widths are fractions of the grid width and are reapplied on every form resize. They
            ' sum to 1.21, so on a 1000-pixel grid the columns take 300+120+170+200+120+300 = 1210
            ' pixels and the grid scrolls horizontally.
            .Width = 0.3 * dgvRecibo.Width

            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With

        With dgvRecibo.Columns(3)

            .HeaderText = "No.RECIBO"

            .Width = 0.12 * dgvRecibo.Width

            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With

        With dgvRecibo.Columns(4)

            .HeaderText = "DIA"

            .Width = 0.17 * dgvRecibo.Width
            ' This format also shapes FormattedValue, which the click handler parses back into a
            ' date.
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With


        With dgvRecibo.Columns(5)

            .HeaderText = "VALOR "
            .Width = 0.2 * dgvRecibo.Width
            ' Group and decimal separators follow the current culture. The click handler reads
            ' this formatted text as the receipt value and passes it to Decimal.TryParse and into
            ' the report.
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        End With


        With dgvRecibo.Columns(6)
            .HeaderText = "CLIENTE/FORNECEDOR"

            .Width = 0.12 * dgvRecibo.Width

        End With


        With dgvRecibo.Columns(8)
            .HeaderText = "LOCAL"

            .Width = 0.3 * dgvRecibo.Width
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With


    End Sub


    ''' <summary>
    ''' Earlier layout for the same columns: a narrower client column headed "NOME", no alignment on
    ''' it, and no IncluirColunasBinarias call. The other column settings match
    ''' Configurar_dgvRecibo.
    ''' </summary>
    Sub Configurar_dgvRecibo_OLD()

        If dgvRecibo.Rows.Count <= 0 Then
            Exit Sub

        End If


        With dgvRecibo.Columns(0)
            .HeaderText = "NOME"

            .Width = 0.15 * dgvRecibo.Width


        End With

        dgvRecibo.Columns(1).Visible = False
        dgvRecibo.Columns(2).Visible = False

        With dgvRecibo.Columns(3)

            .HeaderText = "No.RECIBO"

            .Width = 0.12 * dgvRecibo.Width

            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With

        With dgvRecibo.Columns(4)

            .HeaderText = "DIA"

            .Width = 0.17 * dgvRecibo.Width
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With


        With dgvRecibo.Columns(5)

            .HeaderText = "VALOR "
            .Width = 0.2 * dgvRecibo.Width
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        End With


        With dgvRecibo.Columns(6)
            .HeaderText = "CLIENTE/FORNECEDOR"

            .Width = 0.12 * dgvRecibo.Width


        End With

        dgvRecibo.Columns(7).Visible = False


        With dgvRecibo.Columns(8)
            .HeaderText = "LOCAL"

            .Width = 0.3 * dgvRecibo.Width
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With


    End Sub


    ''' <summary>
    ''' Recomputes column widths on every resize so they stay proportional to the grid.
    ''' </summary>
    Private Sub frmRelatorio_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        Configurar_dgvRecibo()

    End Sub

    ''' <summary>
    ''' Putting the caret at position 0 makes typing fill the date mask from its first slot,
    ''' wherever the click landed.
    ''' </summary>
    Private Sub txtDiaInicial_Click(sender As System.Object, e As System.EventArgs) Handles txtDiaInicial.Click


        txtDiaInicial.SelectionStart = 0


    End Sub

    Private Sub txtDiaFinal_Click(sender As System.Object, e As System.EventArgs) Handles txtDiaFinal.Click

        txtDiaFinal.SelectionStart = 0

    End Sub

    ''' <summary>
    ''' Turns the clicked receipt row into the receipt report. It works out who pays and who
    ''' receives, builds the receipt sentence with the amount in words plus the stored RTF body, and
    ''' writes place and date. It fills arrRecibo and dSetTotais, then switches to the viewer with
    ''' reportIndex 97. The final arrRecibo slots are: 0 receipt text, 1 place and date, 2 recipient
    ''' name and id, 3 "R$-" plus amount, 4 empty.
    ''' </summary>
    Private Sub dgvRecibo_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRecibo.CellMouseClick

        ' Header clicks report RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If dgvRecibo.Rows(e.RowIndex) Is Nothing Then
            Exit Sub
        End If

        Dim intRow As Integer = e.RowIndex

        Dim strNome As String = String.Empty
        strNome = Trim(dgvRecibo.Rows(intRow).Cells("NomeCliente").FormattedValue.ToString)

        Dim strCpf As String = String.Empty
        strCpf = Trim(dgvRecibo.Rows(intRow).Cells("cpf").FormattedValue.ToString)

        Dim nomeCliente As String = String.Empty
        Dim nomeLocal As String = String.Empty
        Dim cnpjCliente As String = String.Empty
        Dim cnpjLocal As String = String.Empty


        ' For supplier receipts the roles flip: the company is the payer named after "Recebi de",
        ' and the listed person is the recipient. Otherwise the person pays and the company
        ' receives. Slots 0, 1 and 2 set here are overwritten further down.
        If dgvRecibo.Rows(intRow).Cells("RecPag").FormattedValue.ToString = "Fornecedor" Then
            arrRecibo(0) = strNomeEmpresa
            nomeCliente = strNomeEmpresa
            cnpjCliente = strCnpjEmpresa
            nomeLocal = strNome
            cnpjLocal = strCpf
        Else
            arrRecibo(0) = strNome
            nomeCliente = strNome
            cnpjCliente = strCpf
            nomeLocal = strNomeEmpresa
            cnpjLocal = strCnpjEmpresa
        End If

        arrRecibo(1) = nomeLocal

        If dgvRecibo.Rows(intRow).Cells("RecPag").FormattedValue.ToString = "Fornecedor" Then
            arrRecibo(2) += vbCrLf & strCnpjEmpresa

        Else
            arrRecibo(2) = vbCrLf & strCpf

        End If


        Dim reciboValorX As Decimal = 0
        ' The grid shows the value through its culture format, so TryParse under the same culture
        ' reads it back. If parsing fails, reciboValorX stays 0 and the words become "Zero Reais".
        Decimal.TryParse(dgvRecibo.Rows(intRow).Cells("ValorRecibo").FormattedValue.ToString, reciboValorX)
        Dim reciboValor As String = dgvRecibo.Rows(intRow).Cells("ValorRecibo").FormattedValue.ToString

        ' The amount keeps its grid formatting and is prefixed with "R$-".
        arrRecibo(3) = "R$-" & reciboValor

        arrRecibo(4) = String.Empty

        Dim totaZinho As Decimal = 0
        Decimal.TryParse(reciboValor, totaZinho)

        Dim Valor_Extenso As String = Me.NumeroToExtenso(reciboValorX)

        ' The sentence is assembled as "   Recebi de <payer>[, <id>] a importância de R$-<value>
        ' (<words>) referente ao descrito a seguir: " followed by two line breaks and the plain
        ' text of the stored body. The id is included only when non-empty.
        Dim strRecibo As String = "   Recebi de "

        strRecibo = strRecibo & nomeCliente

        If cnpjCliente.Length > 0 Then
            strRecibo = strRecibo & ", " & cnpjCliente
        End If

        ' Here we define Text (Repasse) OR (Cliente) ... É a mesma coisa...

        If dgvRecibo.Rows(intRow).Cells("RecPag").FormattedValue.ToString = "Fornecedor" Then
            ' Recebi de nome do cliente
            ' o valor de R$-00,00 (extenso)
        Else
            ' Recebi de nome do cliente
            ' o valor de R$-00,00 (extenso)

        End If


        ' And the rest of the expanded Receipt line...

        strRecibo = strRecibo & " a importância de R$-" & reciboValor &
         " (" & Valor_Extenso & ") " & " referente ao descrito a seguir: "

        ' A receipt whose stored text is DBNull has no bytes, and its text stays empty.
        Dim anexo As Byte() = TryCast(dgvRecibo.Rows(intRow).Cells(7).Value, Byte())

        'The stored text is RTF, so a RichTextBox is used to extract the plain text.

        Dim rchTexto As RichTextBox = New RichTextBox
        If anexo IsNot Nothing Then rchTexto.Rtf = System.Text.Encoding.ASCII.GetString(anexo)

        ' An empty RichTextBox yields empty Text, so receipts without a body end right after the
        ' two line breaks.
        strRecibo = strRecibo & vbCrLf & vbCrLf & rchTexto.Text
        rchTexto.Dispose()

        ' Replaces the bare payer name placed in slot 0 earlier with the full receipt text.
        ' PreencherReport passes it as parCliente.
        arrRecibo(0) = strRecibo

        ' The recipient block is the name and id on two lines. This replaces both earlier
        ' assignments to slot 2.
        arrRecibo(2) = String.Concat(nomeLocal, vbCrLf, cnpjLocal)

        Dim enderecoLocal As String = String.Empty
        enderecoLocal += Trim(dgvRecibo.Rows(intRow).Cells("Local").FormattedValue.ToString)

        Dim diaRecibo As Date
        ' The grid shows the date as dd/MM/yyyy. If parsing fails, diaRecibo stays at its default
        ' value.
        Date.TryParse(dgvRecibo.Rows(intRow).Cells("DiaRecibo").FormattedValue.ToString, diaRecibo)

        ' Comparing with Nothing tests against Date's default value, so an unparsed date adds no
        ' date suffix. The place line then stays as the bare "Local" text.
        If diaRecibo <> Nothing Then
            Dim lMes As Integer = diaRecibo.Month

            ' arrNomeMes is indexed from zero, so the month number is shifted down by one. Day 5
            ' formats as "05", giving a line such as "<local>, 05 de <month name> de <year>".
            Dim nomeMes As String = arrNomeMes(lMes - 1)
            Dim dia As String = Format(diaRecibo.Day, "0#")
            Dim ano As String = Format(diaRecibo.Year, "####")
            enderecoLocal += ", " & dia & " de " & nomeMes & " de " & ano
        End If

        arrRecibo(1) = enderecoLocal

        ' Rebuilds the single-row totals table. The next line puts the receipt value in its Valor
        ' column in place of the placeholder.
        Preencher_dSetTotais()

        dSetTotais.Tables(0).Rows(0)(1) = reciboValor

        ' Setting the index before PreencherReport makes it take the receipt branch, which reads
        ' arrRecibo and dSetTotais as filled above.
        reportIndex = 97 'Specific recibo report - parcial

        pnlRecibo.Visible = False

        dgvRecibo.Visible = False

        rpvRelatorio.Visible = True
        rpvRelatorio.Dock = DockStyle.Fill

        PreencherReport()

    End Sub

    ''' <summary>
    ''' Looks up the clicked row's IdCliente in dSetCliente by linear scan of column 0 and shows
    ''' column 1 of the first match. Ids of zero or below are ignored, and a missing id produces a
    ''' not-found message. It has no Handles clause.
    ''' </summary>
    Private Sub dgvRecibo_CellMouseClick_OLD(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)

        If e.RowIndex < 0 Then
            Exit Sub
        End If


        Dim idCliente As Integer = 0

        If dgvRecibo.Rows(e.RowIndex) Is Nothing Then
            Exit Sub
        End If
        idCliente = Convert.ToInt32(dgvRecibo.Rows(e.RowIndex).Cells("IdCliente").Value)

        If idCliente <= 0 Then
            Exit Sub
        End If

        For lRow As Integer = 0 To dSetCliente.Tables(0).Rows.Count - 1

            If idCliente = Convert.ToInt32(dSetCliente.Tables(0).Rows(lRow)(0)) Then
                MsgBox(dSetCliente.Tables(0).Rows(lRow)(1).ToString)
                Exit Sub

            End If
        Next lRow
        MsgBox("ID=" & idCliente.ToString & " Cliente inexistente!")

    End Sub

    ''' <summary>
    ''' Clearing the cached receipt table defeats the early exit in tstRecibo_Click. The simulated
    ''' click then re-reads the date boxes and queries again.
    ''' </summary>
    Private Sub btnReciboPorPeriodo_Click(sender As System.Object, e As System.EventArgs) Handles btnReciboPorPeriodo.Click

        dSetReciboReport.Tables.Clear()

        Me.tstRecibo.PerformClick()


    End Sub

    ''' <summary>
    ''' Writes a Real amount in Portuguese words: the whole part through InteiroPorExtenso and the
    ''' cents through DecimalPorExtenso. Singular "Hum Real" is used for exactly 1. Any exception
    ''' yields an empty string. Example: 1.50 gives 1 real and 50 cents, so the result is "Hum Real
    ''' e Cinquenta Centavos".
    ''' </summary>
    Function NumeroToExtenso(ByVal number As Decimal) As String

        Try

            If number = 0 Then Return "Zero Reais"

            ' get value of Cents
            Dim Cents As Integer = _
                Convert.ToInt32(((number - Int(number)) * 100))
            ' get value of unit
            number = Int(number)
            If Cents > 0 Then

                If number = 1 Then
                    Return "Hum Real e " & DecimalPorExtenso(Cents) & "Centavos"
                ElseIf number = 0 Then
                    Return DecimalPorExtenso(Cents) & "Centavos"
                Else
                    Return InteiroPorExtenso(number) & _
                    "Reais e " & DecimalPorExtenso(Cents) & "Centavos"
                    '86,42 = Oitenta e Seis Reais e Quarenta e Dois Centavos
                End If

            Else
                If number = 1 Then
                    Return "Hum Real"
                Else
                    Return InteiroPorExtenso(number) & "Reais"
                End If
            End If

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Words for 0 to 99, used for cents. 0 and anything above 99 give empty text. Each word ends
    ''' in a space so callers can append directly. For 20 to 99, the tens word is joined to a
    ''' recursive call for the units: 42 gives "Quarenta" and then " e " and "Dois ".
    ''' </summary>
    Function DecimalPorExtenso(ByVal number As Byte) As String
        Try
            Select Case number
                Case 0
                    Return ""
                Case 1 To 19
                    Dim extension() As String = _
                    {"Um", "Dois", "Três", "Quatro", "Cinco", _
                    "Seis", "Sete", "Oito", "Nove", "Dez", _
                    "Onze", "Doze", "Treze", "Quatorze", "Quinze", _
                    "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    Return extension(number - 1) & " "
                Case 20 To 99
                    Dim extension() As String = _
                    {"Vinte", "Trinta", "Quarenta", _
                     "Cinquenta", "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    If number Mod 10 = 0 Then
                        ' Integer division picks the tens word. 50 \ 10 - 2 = 3, which selects
                        ' "Cinquenta".
                        Return extension(number \ 10 - 2) & " "
                    Else
                        Return extension(number \ 10 - 2) & " e " & _
                        DecimalPorExtenso(number Mod 10) & " "
                    End If
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Spells a whole number recursively by magnitude band. Each band writes the leading group,
    ''' then a separator, then the remainder. "e" is used when the remainder is 100 or less and ", "
    ''' when it is larger. Zero yields empty text, and negatives get a "-" prefix. Example:
    ''' 1,500,000 gives "Um Milhão, " followed by the words for 500000, which are "Quinhentos Mil ".
    ''' </summary>
    Function InteiroPorExtenso(ByVal number As Decimal) As String

        Try
            ' Int floors, so a fractional argument is cut down to its whole part before matching
            ' the bands.
            number = Int(number)
            Select Case number
                Case Is < 0
                    Return "-" & InteiroPorExtenso(-number)
                Case 0
                    Return ""
                Case 1 To 19
                    Dim extension() As String = _
                    {"Um", "Dois", "Três", "Quatro", "Cinco", _
                    "Seis", "Sete", "Oito", "Nove", "Dez", _
                    "Onze", "Doze", "Treze", "Quatorze", "Quinze", _
                    "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    Return extension(number - 1) & " "
                Case 20 To 99
                    Dim extension() As String = _
                    {"Vinte", "Trinta", "Quarenta", _
                     "Cinquenta", "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    If number Mod 10 = 0 Then
                        Return extension(CInt(number) \ 10 - 2) & " "
                    Else
                        Return extension(CInt(number) \ 10 - 2) & " e " & _
                        InteiroPorExtenso(number Mod 10) & " "
                    End If
                Case 100
                    Return "Cem "
                ' Hundreds use "Cento" for 101 to 199. 250 gives "Duzentos" and " e " followed by
                ' the words for 50. Exact hundreds such as 300 give the word alone.
                Case 101 To 999
                    Dim extension() As String = _
                    {"Cento", "Duzentos", "Trezentos", "Quatrocentos", _
                     "Quinhentos", "Seiscentos", "Setecentos", _
                     "Oitocentos", "Novecentos"}
                    If number Mod 100 = 0 Then
                        Return extension(CInt(number) \ 100 - 1) & " "
                    Else
                        Return extension(CInt(number) \ 100 - 1) & " e " & _
                        InteiroPorExtenso(number Mod 100)
                    End If
                ' Thousands from 1000 to 1999 have no leading number word. 1250 has remainder 250,
                ' which is over 100, so the result is "Mil, Duzentos e Cinquenta ". 1005 gives
                ' "Mil e Cinco ".
                Case 1000 To 1999
                    Dim remainder As Decimal = number Mod 1000
                    If remainder = 0 Then
                        Return "Mil "
                    ElseIf remainder <= 100 Then
                        Return "Mil e " & _
                        InteiroPorExtenso(number Mod 1000)
                    Else
                        Return "Mil, " & _
                        InteiroPorExtenso(number Mod 1000)
                    End If
                ' Above 1999 the thousands count is spelled first. 2005 gives "Dois " and "Mil e "
                ' followed by "Cinco ".
                Case 2000 To 999999
                    Dim remainder As Decimal = number Mod 1000
                    If remainder = 0 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000) & "Mil "
                    ElseIf remainder <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000) & _
                        "Mil e " & InteiroPorExtenso(number Mod 1000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000) & _
                        "Mil, " & InteiroPorExtenso(number Mod 1000)
                    End If
                ' An exact million returns "Hum Milhão ". Other values in this band spell the
                ' leading 1 as "Um ".
                Case 1000000 To 1999999
                    Dim remainder As Decimal = number Mod 1000000
                    If remainder = 0 Then
                        Return "Hum Milhão "
                    ElseIf remainder <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & _
                        "Milhão e " & InteiroPorExtenso(number Mod 1000000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & _
                        "Milhão, " & InteiroPorExtenso(number Mod 1000000)
                    End If
                Case 2000000 To 999999999
                    Dim remainder As Decimal = number Mod 1000000
                    If remainder = 0 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & _
                        "Milhões "
                    ElseIf remainder <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & _
                        "Milhões e " & InteiroPorExtenso(number Mod 1000000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & _
                        "Milhões, " & InteiroPorExtenso(number Mod 1000000)
                    End If
                Case 1000000000 To 1999999999
                    Dim remainder As Decimal = number Mod 1000000000
                    If remainder = 0 Then
                        Return "Hum Bilhão "
                    ElseIf remainder <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & _
                        "Bilhão e " & InteiroPorExtenso(number Mod 1000000000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & _
                        "Bilhão, " & InteiroPorExtenso(number Mod 1000000000)
                    End If
                ' CInt limits this band to the Integer range. Larger values throw there, and the
                ' Catch returns an empty string.
                Case Else
                    Dim remainder As Decimal = number Mod 1000000000
                    If remainder = 0 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & _
                        " Bilhões"
                    ElseIf remainder <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & _
                        "Bilhões e " & InteiroPorExtenso(number Mod 1000000000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & _
                        "Bilhões, " & InteiroPorExtenso(number Mod 1000000000)
                    End If
            End Select

        Catch ex As Exception

            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds dSetTotais as one table "Totais" with string columns Nome and Valor and a single
    ''' placeholder row. The receipt report binds it as DataSet_NomeValor, and the grid click
    ''' overwrites the row's Valor.
    ''' </summary>
    Private Sub Preencher_dSetTotais()

        If dSetTotais.Tables.Count > 0 Then
            ' Clearing first keeps Tables(0) the only table, so repeated receipt clicks do not add
            ' tables.
            dSetTotais.Tables.Clear()
        End If

        dSetTotais.Tables.Add("Totais")

        Dim xColumn As DataColumn = dSetTotais.Tables(0).Columns.Add("Nome", _
           Type.GetType("System.String"))

        Dim vColumn As DataColumn = dSetTotais.Tables(0).Columns.Add("Valor", _
             Type.GetType("System.String"))

        dSetTotais.Tables(0).Rows.Add(New Object() {"Total...", "000,00"})

    End Sub

End Class
