' Lets the user pick customer or supplier records in a grid and turns them into report data. The
' grid is bound to the first table of Module1.dSetCliente or Module1.dSetFornecedor, chosen by the
' two radio buttons, and ConfigurarGrid lays out its columns by position whenever the source or
' the form size changes. The toolbar buttons fill the shared dSetRelatorio, either as a
' name/label/value table built from the selected rows and the ticked field boxes or as a one-row
' copy of a single record. They then set reportTitulo and reportIndex, ask frmRelatorio to build
' the report, and close the form. The formLoading flag brackets rebinding in the load and radio
' handlers so the resize and radio handlers skip their work while it runs.
Option Compare Text

Imports System.Windows.Forms

Public Class frmImprimir

    ''' <summary>
    ''' True while the grid is being rebound and laid out; frmImprimir_Resize and rbCliente_Click
    ''' return at once while it is set.
    ''' </summary>
    Dim formLoading As Boolean

    Private Sub frmImprimir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before binding so a Resize raised during the first layout is ignored; ConfigurarGrid
        ' is called explicitly below instead.
        formLoading = True
        ' The grid opens bound to the customer table; ConfigurarGrid still reads rbCliente.Checked
        ' to choose the name header.
        dGridImprimir.DataSource = Module1.dSetCliente.Tables(0)
        ConfigurarGrid()
        ' Clears any selection left by binding, so the selection-based buttons start with nothing
        ' picked.
        dGridImprimir.ClearSelection()
        formLoading = False
    End Sub

    ''' <summary>
    ''' Repeats the Load steps without setting formLoading first; it has no Handles clause, so it
    ''' runs only when called.
    ''' </summary>
    Private Sub frmImprimir_Load_OLD(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dGridImprimir.DataSource = Module1.dSetCliente.Tables(0)
        ConfigurarGrid()
        dGridImprimir.ClearSelection()
        formLoading = False
    End Sub

    ''' <summary>
    ''' Names, sizes and formats the grid columns by position, so the bound table must have at least
    ''' 14 columns in this order, whether it comes from the customer or the supplier set.
    ''' </summary>
    Private Sub ConfigurarGrid()
        ' With no rows it returns before touching any column, so an empty table keeps its default
        ' headers and the ReadOnly setting at the end is not applied.
        If dGridImprimir.Rows.Count <= 0 Then
            Exit Sub
        End If
        IncluirColunasBinarias(dGridImprimir)
        ' Column 0 holds the record id read by PreencherUmCliente; hiding it does not remove it
        ' from the row cells.
        dGridImprimir.Columns(0).Visible = False
        dGridImprimir.Columns(12).Visible = False
        dGridImprimir.Columns(13).Visible = False
        With dGridImprimir
            .RowHeadersVisible = False
        End With
        With dGridImprimir.Columns(1)
            ' The name header follows the radio buttons, which is why rbCliente_Click settles
            ' Checked before calling this method.
            If rbCliente.Checked Then
                .HeaderText = "CLIENTE - Nome"
            Else
                .HeaderText = "FORNECEDOR - Nome"
            End If
            ' Widths are fractions of the current grid width and add up to 97 percent of it; for a
            ' 1000-pixel grid this column gets 150 and the UF column 50. Calling again on Resize
            ' keeps the proportions.
            .Width = CInt(dGridImprimir.Width * 0.15)
        End With
        With dGridImprimir.Columns(2)
            .HeaderText = "Endereço"
            .Width = CInt(dGridImprimir.Width * 0.1)
        End With
        With dGridImprimir.Columns(3)
            .HeaderText = "Cidade"
            .Width = CInt(dGridImprimir.Width * 0.1)
        End With
        With dGridImprimir.Columns(4)
            .HeaderText = "UF"
            .Width = CInt(dGridImprimir.Width * 0.05)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dGridImprimir.Columns(5)
            .HeaderText = "CEP"
            .Width = CInt(dGridImprimir.Width * 0.06)
        End With
        With dGridImprimir.Columns(6)
            .HeaderText = "Telefone"
            .Width = CInt(dGridImprimir.Width * 0.1)
        End With
        With dGridImprimir.Columns(7)
            .HeaderText = "Dia Cadastro"
            .Width = CInt(dGridImprimir.Width * 0.08)
            ' This format only affects display; PreencherSelecionados formats the raw cell value
            ' again with the same pattern.
            .DefaultCellStyle.Format = "dd/MM/yyyy"
        End With
        With dGridImprimir.Columns(8)
            .HeaderText = "Aniversário"
            .Width = CInt(dGridImprimir.Width * 0.08)
            .DefaultCellStyle.Format = "dd/MM/yyyy"
        End With
        With dGridImprimir.Columns(9)
            .HeaderText = "Comentário"
            .Width = CInt(dGridImprimir.Width * 0.1)
        End With
        With dGridImprimir.Columns(10)
            .HeaderText = "Email"
            .Width = CInt(dGridImprimir.Width * 0.08)
        End With
        With dGridImprimir.Columns(11)
            .HeaderText = "CPF/CNPJ"
            .Width = CInt(dGridImprimir.Width * 0.07)
        End With
        dGridImprimir.ReadOnly = True
    End Sub

    Private Sub frmImprimir_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Skips resize events raised while the grid is being rebound; after that, each resize
        ' recomputes the widths from the new grid width.
        If formLoading Then
            Exit Sub
        End If
        ConfigurarGrid()
    End Sub

    Private Sub frmImprimir_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub frmImprimir_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    ''' <summary>
    ''' Ticked, every row is selected; unticked, none.
    ''' </summary>
    Private Sub chkTudo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTudo.CheckedChanged
        If chkTudo.Checked Then
            For i As Integer = 0 To dGridImprimir.Rows.Count - 1
                ' Under Mono a selected cell selects no row, even with FullRowSelect, so the row is selected.
                dGridImprimir.Rows(i).Selected = True
            Next
        Else
            ' Also runs when dGridImprimir_Click unticks a ticked box, so that click clears the
            ' whole selection.
            dGridImprimir.ClearSelection()
        End If
    End Sub

    Private Sub tstSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSair.Click
        Close()
        Dispose()
    End Sub

    Private Sub dGridImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dGridImprimir.Click
        ' Any click in the grid drops the select-all state; this only fires CheckedChanged when
        ' the box was ticked.
        chkTudo.Checked = False
    End Sub

    Private Sub tstSelecionados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSelecionados.Click
        ' Needs at least one whole selected row; cells selected without their row do not count.
        If dGridImprimir.SelectedRows.Count <= 0 Then
            MsgBox("Selecionar clientes para o relatório.", MsgBoxStyle.Information, "Selecionar clientes...")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        ' PreencherSelecionados adds a table named Selecionados and then uses Tables(0), so the
        ' set must be empty first; a leftover table would be Tables(0) and the duplicate name
        ' would make Add throw, ending the fill with nothing added.
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        PreencherSelecionados()
        ' Set after filling and before frmRelatorio.PreencherReport is called; the single-record
        ' button sets 99 on the same path.
        reportIndex = 98
        frmRelatorio.PreencherReport()
        Cursor.Current = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a narrow table with one row per selected record and ticked field: Nome holds the
    ''' record name, Titulo a fixed label and Descricao the value. For two selected records with
    ''' chk2 and chk6 ticked it adds four rows, address then phone for the first record, then the
    ''' same for the second. It also sets reportTitulo from the radio buttons.
    ''' </summary>
    Private Sub PreencherSelecionados()
        Dim flagCampoIncluido As Boolean = False
        ' Any exception stops the fill; rows already added stay in the table and the caller still
        ' builds the report from them.
        Try
            ' Expects dSetRelatorio to hold no tables, so the new table becomes Tables(0).
            dSetRelatorio.Tables.Add("Selecionados")
            Dim aColumStr As New DataColumn
            aColumStr.ColumnName = "Nome"
            dSetRelatorio.Tables(0).Columns.Add("Nome", Type.GetType("System.String"))
            Dim aColumTit As New DataColumn
            aColumStr.ColumnName = "Titulo"
            dSetRelatorio.Tables(0).Columns.Add("Titulo", Type.GetType("System.String"))
            Dim aColumDesc As New DataColumn
            aColumStr.ColumnName = "Descrição"
            dSetRelatorio.Tables(0).Columns.Add("Descricao", Type.GetType("System.String"))

            ' Placeholder only; each branch replaces it with the row Rows.Add has just appended,
            ' so the values go into a row that is already in the table.
            Dim newRow As DataRow = dSetRelatorio.Tables(0).NewRow
            If rbCliente.Checked Then
                reportTitulo = "Cadastro de Clientes"
            Else
                reportTitulo = "Cadastro de Fornecedores"
            End If
            ' Walks the grid rows in their displayed order, so a sorted grid gives report rows in
            ' that sorted order.
            For i As Integer = 0 To dGridImprimir.Rows.Count - 1
                If dGridImprimir.Rows(i).Selected Then
                    If chk2.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        ' ToString turns a DBNull cell into an empty string before Trim; a cell
                        ' whose Value is Nothing makes ToString throw, which the outer Catch
                        ' absorbs.
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "Endereço"
                        newRow(2) = Trim(dGridImprimir.Rows(i).Cells(2).Value.ToString)
                        flagCampoIncluido = True
                    End If
                    If chk3.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "Cidade-UF"
                        ' Joins city and state with a hyphen, so Campinas and SP give Campinas-SP;
                        ' an empty state still leaves the trailing hyphen.
                        Dim cidUF As String = Trim(dGridImprimir.Rows(i).Cells(3).Value.ToString)
                        cidUF += "-"
                        cidUF += Trim(dGridImprimir.Rows(i).Cells(4).Value.ToString)
                        newRow(2) = cidUF
                        flagCampoIncluido = True
                    End If
                    If chk5.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "CEP"
                        newRow(2) = Trim(dGridImprimir.Rows(i).Cells(5).Value.ToString)
                        flagCampoIncluido = True
                    End If
                    If chk6.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "Telefone"
                        newRow(2) = Trim(dGridImprimir.Rows(i).Cells(6).Value.ToString)
                        flagCampoIncluido = True
                    End If
                    If chk7.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "Dia do cadastro"
                        Try
                            ' If formatting the cell value throws, the field is left empty instead
                            ' of ending the whole fill.
                            Dim strData As String = Format(dGridImprimir.Rows(i).Cells(7).Value, "dd/MM/yyyy")
                            newRow(2) = strData
                        Catch ex As Exception
                            newRow(2) = String.Empty
                        End Try

                        flagCampoIncluido = True
                    End If
                    If chk8.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "Aniversário"
                        Try
                            ' Same handling as the registration-day field, applied to the birthday
                            ' column.
                            Dim strData As String = Format(dGridImprimir.Rows(i).Cells(8).Value, "dd/MM/yyyy")
                            newRow(2) = strData
                        Catch ex As Exception
                            newRow(2) = String.Empty
                        End Try

                        flagCampoIncluido = True
                    End If
                    If chk9.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "Comentário"
                        newRow(2) = Trim(dGridImprimir.Rows(i).Cells(9).Value.ToString)
                        flagCampoIncluido = True
                    End If
                    If chk10.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "email"
                        newRow(2) = Trim(dGridImprimir.Rows(i).Cells(10).Value.ToString)
                        flagCampoIncluido = True
                    End If
                    If chk11.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = "CPF/CNPJ"
                        newRow(2) = Trim(dGridImprimir.Rows(i).Cells(11).Value.ToString)
                        flagCampoIncluido = True
                    End If
                    ' flagCampoIncluido is set once and never reset between records, and the checkboxes do
                    ' not change during the loop. So either every record gets field rows, or, when
                    ' no field box is ticked, every record gets one name-only row with empty
                    ' Titulo and Descricao.
                    If Not flagCampoIncluido Then
                        flagCampoIncluido = False
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = Trim(dGridImprimir.Rows(i).Cells(1).Value.ToString)
                        newRow(1) = String.Empty
                        newRow(2) = String.Empty
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the same name/label/value table as PreencherSelecionados, but copies cell values as
    ''' they are, without ToString or Trim, and leaves reportTitulo unchanged.
    ''' </summary>
    Private Sub PreencherSelecionados_OLD2()
        Dim flagCampoIncluido As Boolean = False
        Try
            dSetRelatorio.Tables.Add("Selecionados")
            Dim aColumStr As New DataColumn
            aColumStr.ColumnName = "Nome"
            dSetRelatorio.Tables(0).Columns.Add("Nome", Type.GetType("System.String"))
            Dim aColumTit As New DataColumn
            aColumStr.ColumnName = "Titulo"
            dSetRelatorio.Tables(0).Columns.Add("Titulo", Type.GetType("System.String"))
            Dim aColumDesc As New DataColumn
            aColumStr.ColumnName = "Descrição"
            dSetRelatorio.Tables(0).Columns.Add("Descricao", Type.GetType("System.String"))

            Dim newRow As DataRow = dSetRelatorio.Tables(0).NewRow
            For i As Integer = 0 To dGridImprimir.Rows.Count - 1
                If dGridImprimir.Rows(i).Selected Then
                    If chk2.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "Endereço"
                        newRow(2) = dGridImprimir.Rows(i).Cells(2).Value
                        flagCampoIncluido = True
                    End If
                    If chk3.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "Cidade-UF"
                        Dim cidUF As String = dGridImprimir.Rows(i).Cells(3).Value.ToString
                        cidUF += "-"
                        cidUF += dGridImprimir.Rows(i).Cells(4).Value.ToString
                        newRow(2) = cidUF
                        flagCampoIncluido = True
                    End If
                    If chk5.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "CEP"
                        newRow(2) = dGridImprimir.Rows(i).Cells(5).Value
                        flagCampoIncluido = True
                    End If
                    If chk6.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "Telefone"
                        newRow(2) = dGridImprimir.Rows(i).Cells(6).Value
                        flagCampoIncluido = True
                    End If
                    If chk7.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "Dia do cadastro"
                        Try
                            Dim strData As String = Format(dGridImprimir.Rows(i).Cells(7).Value, "dd/MM/yyyy")
                            newRow(2) = strData
                        Catch ex As Exception
                            newRow(2) = String.Empty
                        End Try

                        flagCampoIncluido = True
                    End If
                    If chk8.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "Aniversário"
                        Try
                            Dim strData As String = Format(dGridImprimir.Rows(i).Cells(8).Value, "dd/MM/yyyy")
                            newRow(2) = strData
                        Catch ex As Exception
                            newRow(2) = String.Empty
                        End Try

                        flagCampoIncluido = True
                    End If
                    If chk9.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "Comentário"
                        newRow(2) = dGridImprimir.Rows(i).Cells(9).Value
                        flagCampoIncluido = True
                    End If
                    If chk10.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "email"
                        newRow(2) = dGridImprimir.Rows(i).Cells(10).Value
                        flagCampoIncluido = True
                    End If
                    If chk11.Checked Then
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = "CPF/CNPJ"
                        newRow(2) = dGridImprimir.Rows(i).Cells(11).Value
                        flagCampoIncluido = True
                    End If
                    If Not flagCampoIncluido Then
                        flagCampoIncluido = False
                        newRow = dSetRelatorio.Tables(0).Rows.Add
                        newRow(0) = dGridImprimir.Rows(i).Cells(1).Value
                        newRow(1) = String.Empty
                        newRow(2) = String.Empty
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds exactly three rows per selected record, address, phone and city, whatever boxes are
    ''' ticked, and leaves reportTitulo unchanged.
    ''' </summary>
    Private Sub PreencherSelecionados_OLD()
        Try
            dSetRelatorio.Tables.Add("Selecionados")
            Dim aColumStr As New DataColumn
            aColumStr.ColumnName = "Nome"
            dSetRelatorio.Tables(0).Columns.Add("Nome", Type.GetType("System.String"))
            Dim aColumTit As New DataColumn
            aColumStr.ColumnName = "Titulo"
            dSetRelatorio.Tables(0).Columns.Add("Titulo", Type.GetType("System.String"))
            Dim aColumDesc As New DataColumn
            aColumStr.ColumnName = "Descrição"
            dSetRelatorio.Tables(0).Columns.Add("Descricao", Type.GetType("System.String"))

            Dim newRow As DataRow = dSetRelatorio.Tables(0).NewRow
            For row As Integer = 0 To dGridImprimir.Rows.Count - 1
                If dGridImprimir.Rows(row).Selected Then
                    newRow = dSetRelatorio.Tables(0).Rows.Add
                    newRow(0) = dGridImprimir.Rows(row).Cells(1).Value
                    newRow(1) = "Endereço"
                    newRow(2) = dGridImprimir.Rows(row).Cells(2).Value

                    newRow = dSetRelatorio.Tables(0).Rows.Add
                    newRow(0) = dGridImprimir.Rows(row).Cells(1).Value
                    newRow(1) = "Telefone"
                    newRow(2) = dGridImprimir.Rows(row).Cells(6).Value

                    newRow = dSetRelatorio.Tables(0).Rows.Add
                    newRow(0) = dGridImprimir.Rows(row).Cells(1).Value
                    newRow(1) = "Cidade"
                    newRow(2) = dGridImprimir.Rows(row).Cells(3).Value
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Sets the same index as tstSelecionados but only shows frmRelatorio; it neither fills
    ''' dSetRelatorio nor calls PreencherReport.
    ''' </summary>
    Private Sub ImprimirSelecionados()
        reportIndex = 98
        frmRelatorio.Show()
    End Sub

    Private Sub tstUmCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstUmCliente.Click
        ' Only the first selected row in grid order that matches a record is used, even when
        ' several rows are selected.
        If dGridImprimir.SelectedRows.Count <= 0 Then
            MsgBox("Selecionar um cliente para o relatório.", MsgBoxStyle.Information, "Selecionar um cliente...")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        ' PreencherUmCliente replaces dSetRelatorio when it finds a match; when it finds none,
        ' this clear leaves the set with no tables.
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        PreencherUmCliente()
        reportIndex = 99
        frmRelatorio.PreencherReport()
        Cursor.Current = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Finds the first selected grid row whose hidden id matches a row in the customer or supplier
    ''' set and makes dSetRelatorio a copy of that set's schema holding only the matching row. For
    ''' an id of 7 it scans the source table until column 0 equals 7, imports that row and stops.
    ''' </summary>
    Private Sub PreencherUmCliente()
        Dim flagImprimiu As Boolean = False
        For row As Integer = 0 To dGridImprimir.Rows.Count - 1
            If dGridImprimir.Rows(row).Selected Then
                ' Reads the id from the hidden column 0; a DBNull or non-numeric value makes
                ' Convert.ToInt32 throw, and nothing in this method catches it.
                Dim i As Integer = Convert.ToInt32(dGridImprimir.Rows(row).Cells(0).Value)

                ' The radio buttons decide which set is searched; rbCliente_Click keeps the grid
                ' source in step with them.
                If rbCliente.Checked Then
                    For k As Integer = 0 To dSetCliente.Tables(0).Rows.Count - 1
                        If i = Convert.ToInt32(dSetCliente.Tables(0).Rows(k).Item(0)) Then
                            ' Clone copies only the tables and columns, so ImportRow adds the one
                            ' matching record to an otherwise empty copy of the source set.
                            dSetRelatorio = dSetCliente.Clone
                            dSetRelatorio.Tables(0).ImportRow(dSetCliente.Tables(0).Rows(k))
                            flagImprimiu = True
                            reportTitulo = "Cadastro de Cliente"
                            Exit For
                        End If
                    Next
                Else
                    For k As Integer = 0 To dSetFornecedor.Tables(0).Rows.Count - 1
                        If i = Convert.ToInt32(dSetFornecedor.Tables(0).Rows(k).Item(0)) Then
                            dSetRelatorio = dSetFornecedor.Clone
                            dSetRelatorio.Tables(0).ImportRow(dSetFornecedor.Tables(0).Rows(k))
                            flagImprimiu = True
                            reportTitulo = "Cadastro de Fornecedor"
                            Exit For
                        End If
                    Next
                End If
                ' Stops at the first match; a selected row whose id is not found lets the loop
                ' move on to the next selected row.
                If flagImprimiu Then
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons; it makes the clicked one the only checked button in its
    ''' container and rebinds the grid to the matching data.
    ''' </summary>
    Private Sub rbCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCliente.Click, rbFornecedor.Click
        If formLoading Then
            Exit Sub
        End If
        Dim rb As RadioButton = CType(sender, RadioButton)
        ' If the clicked button is not yet checked, every radio button in the same parent is
        ' unchecked first and the clicked one checked, so ConfigurarGrid sees a settled choice.
        If Not rb.Checked Then
            For Each ctrl As Control In rb.Parent.Controls
                If TypeOf ctrl Is RadioButton Then
                    CType(ctrl, RadioButton).Checked = False
                End If
            Next
            rb.Checked = True
        End If
        ' Option Compare Text makes these name checks case-insensitive.
        If rb.Name = "rbCliente" Then
            formLoading = True
            dGridImprimir.DataSource = Module1.dSetCliente.Tables(0)
            ConfigurarGrid()
            dGridImprimir.ClearSelection()
            formLoading = False
        ElseIf rb.Name = "rbFornecedor" Then
            ' The supplier set is filled again before each bind, while the customer set is bound
            ' as it stands.
            Module1.Preencher_dSetFornecedor()
            formLoading = True
            dGridImprimir.DataSource = Module1.dSetFornecedor.Tables(0)
            ConfigurarGrid()
            dGridImprimir.ClearSelection()
            formLoading = False
        End If

    End Sub
End Class
