' STAND-IN for Microsoft's ReportViewer control (Microsoft.Reporting.WinForms), which no registry here serves.
' Only the members eRecibo calls. RefreshReport reads the .rdlc at LocalReport.ReportPath, refuses (with the message
' shown in the viewer) a data source or parameter that the .rdlc does not declare, or a declared parameter left
' without a value (blank only where AllowBlank), and shows the report as plain text: each Textbox of the body with
' =Parameters!X.Value and =Fields!X.Value filled in (nothing else is evaluated), each Tablix row once, or once per
' data row for a row whose hierarchy member is a Group. While ShowPrintButton is True, Imprimir prints that text on
' the printer picked in a PrintDialog.
Option Compare Binary

Imports System.IO
Imports System.Xml.Linq
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Namespace Global.Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local
        Remote
    End Enum

    Public Class ReportParameter
        Friend ReadOnly Nome, Valor As String

        Public Sub New(name As String, value As String)
            Nome = name
            Valor = value
        End Sub
    End Class

    Public Class ReportDataSource
        Friend ReadOnly Nome As String
        Friend ReadOnly Tabela As DataTable

        ''' <summary>
        ''' Only a DataTable is taken here, while the real class also has constructors for other
        ''' data source objects such as a DataView or an enumerable.
        ''' </summary>
        Public Sub New(name As String, dataSourceValue As DataTable)
            Nome = name
            Tabela = dataSourceValue
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportPath As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Friend ReadOnly Valores As New Dictionary(Of String, String)

        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each p In parameters
                Valores(p.Nome) = p.Valor
            Next
        End Sub
    End Class

    Public Class ReportViewer
        Inherits UserControl

        ''' <summary>
        ''' This property is stored but never read in this stub, so Remote still renders LocalReport
        ''' from ReportPath, while the real control renders its ServerReport in remote mode.
        ''' </summary>
        Public Property ProcessingMode As ProcessingMode
        Public ReadOnly Property LocalReport As New LocalReport
        Private ReadOnly txtRelatorio As New TextBox With {.Name = "txtRelatorio", .Multiline = True, .ReadOnly = True, .TabStop = False, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 10)}
        Private WithEvents btnImprimir As New Button With {.Name = "btnImprimir", .Text = "Imprimir", .Dock = DockStyle.Top}
        Private WithEvents documento As New PrintDocument
        Private restante As String
        Private mostrar As Boolean = True

        Public Sub New()
            Controls.Add(txtRelatorio)
            Controls.Add(btnImprimir)
        End Sub

        Public Property ShowPrintButton As Boolean
            Get
                Return mostrar
            End Get
            Set(value As Boolean)
                mostrar = value
                btnImprimir.Visible = value
            End Set
        End Property

        Public Sub Reset()
            _LocalReport = New LocalReport
            txtRelatorio.Clear()
        End Sub

        Public Sub RefreshReport()
            Try
                txtRelatorio.Text = Montar()
                btnImprimir.Enabled = True
            Catch ex As Exception
                txtRelatorio.Text = "Erro no processamento do relatório:" & vbCrLf & ex.Message
                btnImprimir.Enabled = False
            End Try
        End Sub

        Private Function Montar() As String
            ' eRecibo joins ReportPath with "\".
            Dim rdl = XElement.Parse(File.ReadAllText(LocalReport.ReportPath.Replace("\"c, Path.DirectorySeparatorChar)))
            For Each x In rdl.DescendantsAndSelf()
                x.Name = x.Name.LocalName
            Next
            Dim fontes = LocalReport.DataSources.ToDictionary(Function(f) f.Nome, Function(f) f.Tabela)
            For Each nome In fontes.Keys.Except(rdl...<DataSet>.Select(Function(d) d.@Name))
                Throw New ArgumentException("A fonte de dados '" & nome & "' não está declarada no relatório.")
            Next
            For Each nome In LocalReport.Valores.Keys.Except(rdl...<ReportParameter>.Select(Function(p) p.@Name))
                Throw New ArgumentException("O parâmetro '" & nome & "' não está declarado no relatório.")
            Next
            For Each p In rdl...<ReportParameter>
                If Not LocalReport.Valores.ContainsKey(p.@Name) OrElse (LocalReport.Valores(p.@Name) = "" AndAlso p.<AllowBlank>.Value <> "true") Then
                    Throw New ArgumentException("O parâmetro '" & p.@Name & "' está sem valor.")
                End If
            Next
            Dim linhas As New List(Of String)
            For Each item In rdl.<Body>.<ReportItems>.Elements()
                If item.Name = "Textbox" Then linhas.Add(Valor(item, Nothing))
                If item.Name <> "Tablix" Then Continue For
                If Not fontes.ContainsKey(item.<DataSetName>.Value) Then
                    Throw New ArgumentException("A fonte de dados '" & item.<DataSetName>.Value & "' não foi fornecida.")
                End If
                Dim membros = item.<TablixRowHierarchy>.<TablixMembers>.<TablixMember>.ToList()
                Dim filas = item.<TablixBody>.<TablixRows>.<TablixRow>.ToList()
                For i = 0 To filas.Count - 1
                    Dim dados = If(membros(i).<Group>.Any(), fontes(item.<DataSetName>.Value).Rows.Cast(Of DataRow)(), {Nothing})
                    For Each linha In dados
                        linhas.Add(String.Join("   ", filas(i)...<Textbox>.Select(Function(t) Valor(t, linha))))
                    Next
                Next
            Next
            Return String.Join(vbCrLf, linhas)
        End Function

        Private Function Valor(caixa As XElement, linha As DataRow) As String
            Return String.Join(vbCrLf, caixa...<Paragraph>.Select(Function(p) String.Concat(p...<Value>.Select(Function(v) Expressao(v.Value, linha)))))
        End Function

        Private Function Expressao(v As String, linha As DataRow) As String
            If Not v.StartsWith("=") Then Return v
            Return Regex.Replace(v.Substring(1), "(Parameters|Fields)!(\w+)\.Value",
                Function(m) If(m.Groups(1).Value = "Parameters", LocalReport.Valores(m.Groups(2).Value), Campo(linha, m.Groups(2).Value)))
        End Function

        Private Function Campo(linha As DataRow, nome As String) As String
            If linha Is Nothing OrElse Not linha.Table.Columns.Contains(nome) Then Return "#Error"
            Return If(IsDBNull(linha(nome)), "", Format(linha(nome)))
        End Function

        Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
            Using dlg As New PrintDialog With {.Document = documento, .UseEXDialog = True}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                restante = txtRelatorio.Text
                documento.Print()
            End Using
        End Sub

        Private Sub documento_PrintPage(sender As Object, e As PrintPageEventArgs) Handles documento.PrintPage
            ' In points (the margins are in 1/100 inch): libgdiplus lays printed text out in points whatever the unit.
            e.Graphics.PageUnit = GraphicsUnit.Point
            Dim area As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
            Dim cabe, linhas As Integer
            e.Graphics.MeasureString(restante, txtRelatorio.Font, area.Size, StringFormat.GenericDefault, cabe, linhas)
            e.Graphics.DrawString(restante.Substring(0, cabe), txtRelatorio.Font, Brushes.Black, area, StringFormat.GenericDefault)
            restante = restante.Substring(cabe)
            e.HasMorePages = restante.Length > 0
        End Sub

    End Class

End Namespace
