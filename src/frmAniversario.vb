' Lists client birthdays and sends greeting emails to them. On Load the form fills dSetAniversario
' once from the Cliente table, then builds the day grid dgvAnivDia and the month grid dgvAnivMes
' from that DataSet alone; the month grid holds one block for the current month and one for the
' next. Ticking a row's checkbox in column 4 can reveal btnEnviarEmail. Its click walks both grids
' and sends a separate SMTP message, using the sender settings in the first row of dSetEmail, to
' each ticked row whose column 5 passes IsValidEmail. The Configurar methods set the column layout
' and rerun on Resize, so widths stay proportional to the grids.
Imports System.Windows.Forms
Imports System.Net.Mail

Public Class frmAniversario
    ''' <summary>
    ''' Holds one table, named aniversarios, that Preencher_dSetAniversario refills and every grid
    ''' filler reads as Tables(0). When there is no table or the table is empty, the fillers return
    ''' False without touching their grid.
    ''' </summary>
    Dim dSetAniversario As New DataSet

    ''' <summary>
    ''' Disposing here releases the form, its grids and dSetAniversario as soon as it closes, so
    ''' showing this window again needs a new instance.
    ''' </summary>
    Private Sub frmAniversario_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fills in a fixed order. The DataSet must be loaded before any grid filler runs, because the
    ''' fillers read nothing else. The day grid and then the two month blocks follow.
    ''' </summary>
    Private Sub frmAniversario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMesAno.Text = "Aniversariantes"
        Dim bResult As Boolean
        bResult = Preencher_dSetAniversario

        ' Close does not leave Load, so the calls below still run. Each of them returns False
        ' before touching a grid when the DataSet has no rows. The Close is queued: under Mono a
        ' modal form closed (and disposed) inside its own Load ended the whole program.
        If bResult = False Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

        bResult = Preencher_dgvAnivDia

        If bResult = False Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

        bResult = Preencher_dgvAnivMes_NowNext(Now.Month)
        ' Next month wraps after December: 12 Mod 12 + 1 = 1, while 5 Mod 12 + 1 = 6. The order of
        ' these two calls fixes the order of the month blocks, because they share the row cursor
        ' linhaGridMes.
        bResult = Preencher_dgvAnivMes_NowNext((Now.Month Mod 12) + 1)

    End Sub
    ''' <summary>
    ''' Runs one query and loads its rows into dSetAniversario through the shared conexaoFB
    ''' connection and objAdaptador adapter. Returns True once Fill completes. Any exception, from
    ''' Open, the command or Fill, is shown in a message box and gives False.
    ''' </summary>
    Public Function Preencher_dSetAniversario() As Boolean

        Dim menorDia As Date
        Dim nMes As Integer = Now.Month

        ' Clearing first keeps the fresh result at Tables(0). Without it, a second call would
        ' merge its rows into the existing aniversarios table instead of starting from an empty
        ' one.
        If dSetAniversario.Tables.Count > 0 Then dSetAniversario.Tables.Clear()

        Try
            conexaoFB.Open()

            Dim sqlString As String = String.Empty

            ' Rows come back sorted by birth month and then birth day, ignoring the year. So
            ' within each month block of dgvAnivMes, clients appear in day order (the 03rd before
            ' the 17th), whatever year they were born.
            sqlString = "SELECT * FROM Cliente WHERE NascimentoCliente > @MenorDia ORDER BY EXTRACT(MONTH FROM NascimentoCliente), EXTRACT(DAY FROM NascimentoCliente) "

            Dim comando As New FirebirdSql.Data.FirebirdClient.FbCommand(sqlString, conexaoFB)

            comando.Parameters.Add("parMes", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = nMes
            ' menorDia is never assigned, so it holds Date's default, the earliest Date value, and
            ' the filter accepts any later birth date. Rows whose NascimentoCliente is NULL fail
            ' the comparison and are left out.
            comando.Parameters.Add("@MenorDia", FirebirdSql.Data.FirebirdClient.FbDbType.Date).Value = menorDia
            objAdaptador.SelectCommand = comando
            ' The adapter names the resulting table aniversarios. After the Clear above it is the
            ' only table, which is why the fillers read Tables(0).
            objAdaptador.Fill(dSetAniversario, "aniversarios")
            Return True

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            ' Runs after either Return, so the connection is closed on success and on failure
            ' alike.
            conexaoFB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes today's birthdays into dgvAnivDia. Row 0 is a header with today's date in column 0
    ''' and the placeholder NÃO HÁ in column 1. The first client whose birth month and day equal
    ''' today's overwrites that placeholder on row 0, and each further match adds a row. Example: on
    ''' 5 March with two clients born on 5 March, rows 0 and 1 hold their names and phones; with
    ''' none, row 0 still reads NÃO HÁ.
    ''' </summary>
    Public Function Preencher_dgvAnivDia() As Boolean

        ' These are the same two guards used by every filler: no table, or no rows, returns False
        ' before any grid change, and Load then queues the form's Close.
        If dSetAniversario.Tables.Count <= 0 Then Return False
        If dSetAniversario.Tables(0).Rows.Count <= 0 Then Return False


        Dim linhaGrid As Integer = 0

        dgvAnivDia.Rows.Add()
        dgvAnivDia.Rows(linhaGrid).Cells(0).Style.Font = New Font("", 13, FontStyle.Bold)
        dgvAnivDia.Rows(linhaGrid).Cells(0).Style.ForeColor = Color.DarkRed

        dgvAnivDia.Rows(linhaGrid).Cells(0).Value = "HOJE(" & (Format(Now, "dd/MM/yyyy") & ")")

        With dgvAnivDia.DefaultCellStyle
            .Font = New Font("", 13, FontStyle.Bold)
            .ForeColor = Color.DarkBlue
        End With


        ' This text remains only when no client matches today, because the first match writes its
        ' name into this same cell.
        dgvAnivDia.Rows(linhaGrid).Cells(1).Value = "NÃO HÁ"

        Dim d As Date

        For k As Integer = 0 To dSetAniversario.Tables(0).Rows.Count - 1


            d = Convert.ToDateTime("01/01/1000")
            ' Item 8 is read as the birth date through its string form. Only its month and day are
            ' compared with today's below, so the birth year plays no part.
            Date.TryParse(dSetAniversario.Tables(0).Rows(k).Item(8).ToString, d)

            If d = Convert.ToDateTime("01/01/1000") Then
                Continue For
            End If


            If d.Month = Now.Month Then
                If d.Day = Now.Day Then

                    ' Row 0 already exists from the header, so the first match reuses it. Every
                    ' later match appends a new row before writing at linhaGrid.
                    If linhaGrid <> 0 Then dgvAnivDia.Rows.Add()

                    With dgvAnivDia.DefaultCellStyle
                        .Font = New Font("", 13, FontStyle.Bold)
                        .ForeColor = Color.DarkBlue
                    End With


                    ' Item 1 lands under the Nome header and item 6 under Telefone, as set by
                    ' ConfigurarGridAniversarioDia.
                    dgvAnivDia.Rows(linhaGrid).Cells(1).Value = dSetAniversario.Tables(0).Rows(k).Item(1).ToString

                    dgvAnivDia.Rows(linhaGrid).Cells(3).Value = dSetAniversario.Tables(0).Rows(k).Item(6).ToString
                    linhaGrid += 1
                End If

            End If
        Next

        '*******     LINHA EM BRANCO APOS LINHAS DO MES ***************

        linhaGrid = linhaGrid + 1

        ' Runs after the rows are written, because it exits without changes on an empty grid. It
        ' also hides columns 2, 4 and 5, leaving date, name and phone.
        ConfigurarGridAniversarioDia()

        dgvAnivDia.ClearSelection()

        Dim totalW1, totalH1, totalH2 As Integer
        ' Sizes the grid to its content. Client width is the sum of the column widths; client
        ' height is the sum of the row heights plus the header height plus 30 pixels. Example: two
        ' 22-pixel rows and a 23-pixel header give 44 + 23 + 30 = 97.
        totalW1 = dgvAnivDia.Columns.GetColumnsWidth(DataGridViewElementStates.None)
        totalH1 = dgvAnivDia.Rows.GetRowsHeight(DataGridViewElementStates.None)
        totalH2 = dgvAnivDia.ColumnHeadersHeight
        dgvAnivDia.ClientSize = New Size(totalW1, totalH1 + totalH2 + 30)

        Return True


    End Function
    ''' <summary>
    ''' Gives the same day listing as Preencher_dgvAnivDia, but also fills column 5 from item 10 and
    ''' unlocks the column 4 checkbox on client rows. It then lays out the grid with
    ''' ConfigurarGridAniversario, which sizes all six columns instead of hiding three.
    ''' </summary>
    Public Function Preencher_dgvAnivDia_OLD() As Boolean

        If dSetAniversario.Tables.Count <= 0 Then Return False
        If dSetAniversario.Tables(0).Rows.Count <= 0 Then Return False


        Dim linhaGrid As Integer = 0

        dgvAnivDia.Rows.Add()
        dgvAnivDia.Rows(linhaGrid).Cells(0).Style.Font = New Font("", 13, FontStyle.Bold)
        dgvAnivDia.Rows(linhaGrid).Cells(0).Style.ForeColor = Color.DarkRed

        dgvAnivDia.Rows(linhaGrid).Cells(0).Value = "HOJE(" & (Format(Now, "dd/MM/yyyy") & ")")

        With dgvAnivDia.DefaultCellStyle
            .Font = New Font("", 13, FontStyle.Bold)
            .ForeColor = Color.DarkBlue
        End With


        dgvAnivDia.Rows(linhaGrid).Cells(1).Value = "NÃO HÁ"

        ' The header row gets a locked, unticked checkbox. A client written onto row 0 afterwards
        ' unlocks it again at the ReadOnly = False step.
        dgvAnivDia.Rows(linhaGrid).Cells(4).ReadOnly = True
        dgvAnivDia.Rows(linhaGrid).Cells(4).Value = False

        Dim d As Date

        For k As Integer = 0 To dSetAniversario.Tables(0).Rows.Count - 1


            d = Convert.ToDateTime("01/01/1000")
            Date.TryParse(dSetAniversario.Tables(0).Rows(k).Item(8).ToString, d)

            If d = Convert.ToDateTime("01/01/1000") Then
                Continue For
            End If


            If d.Month = Now.Month Then
                If d.Day = Now.Day Then

                    If linhaGrid <> 0 Then dgvAnivDia.Rows.Add()

                    With dgvAnivDia.DefaultCellStyle
                        .Font = New Font("", 13, FontStyle.Bold)
                        .ForeColor = Color.DarkBlue
                    End With


                    dgvAnivDia.Rows(linhaGrid).Cells(1).Value = dSetAniversario.Tables(0).Rows(k).Item(1).ToString

                    dgvAnivDia.Rows(linhaGrid).Cells(3).Value = dSetAniversario.Tables(0).Rows(k).Item(6).ToString
                    dgvAnivDia.Rows(linhaGrid).Cells(4).ReadOnly = False
                    dgvAnivDia.Rows(linhaGrid).Cells(5).Value = dSetAniversario.Tables(0).Rows(k).Item(10).ToString
                    linhaGrid += 1
                End If

            End If
        Next

        '*******     LINHA EM BRANCO APOS LINHAS DO MES ***************

        linhaGrid = linhaGrid + 1

        ConfigurarGridAniversario()

        dgvAnivDia.ClearSelection()

        Dim totalW1, totalH1, totalH2 As Integer
        totalW1 = dgvAnivDia.Columns.GetColumnsWidth(DataGridViewElementStates.None)
        totalH1 = dgvAnivDia.Rows.GetRowsHeight(DataGridViewElementStates.None)
        totalH2 = dgvAnivDia.ColumnHeadersHeight
        dgvAnivDia.ClientSize = New Size(totalW1, totalH1 + totalH2 + 30)

        Return True


    End Function
    ''' <summary>
    ''' linhaGridMes is a form-level row cursor shared by both calls from Load, so the second month continues
    ''' below the first. It is not advanced for the month header, so each month's first client is
    ''' written onto the header's row, beside the month name in column 0. Each Rows.Add leaves one
    ''' spare row after the last client, and the next call's header reuses that row.
    ''' </summary>
    Dim linhaGridMes As Integer = 0
    ''' <summary>
    ''' Appends one month block to dgvAnivMes for month mesX: a header naming the month and year,
    ''' then one row per client born in that month with name, two-digit day, phone, an unlocked send
    ''' checkbox and email. arrNomeMes is read at index mesX - 1, so mesX is expected to run from 1
    ''' to 12. Returns False without writing when dSetAniversario is empty.
    ''' </summary>
    Public Function Preencher_dgvAnivMes_NowNext(ByVal mesX As Integer) As Boolean

        If dSetAniversario.Tables.Count <= 0 Then Return False
        If dSetAniversario.Tables(0).Rows.Count <= 0 Then Return False

        dgvAnivMes.Rows.Add()
        ' The header row's checkbox starts locked and unticked. When the month has a client, that
        ' client is written onto this same row and the ReadOnly = False step unlocks the checkbox.
        dgvAnivMes.Rows(linhaGridMes).Cells(4).ReadOnly = True
        dgvAnivMes.Rows(linhaGridMes).Cells(4).Value = False

        With dgvAnivMes.DefaultCellStyle
            .Font = New Font("", 15, FontStyle.Bold)
            .ForeColor = Color.DarkRed
        End With

        dgvAnivMes.Rows(linhaGridMes).Cells(0).Style.Font = New Font("", 13, FontStyle.Bold)
        dgvAnivMes.Rows(linhaGridMes).Cells(0).Style.ForeColor = Color.DarkRed

        ' The year is next year only when mesX is earlier than the current month. Example: in
        ' December Load passes 12 and then 1; 12 < 12 is false, giving the current year, while 1 <
        ' 12 is true, giving the following year. In May, 5 and 6 both give the current year.
        dgvAnivMes.Rows(linhaGridMes).Cells(0).Value = (arrNomeMes(mesX - 1) & "/" & If(mesX < DateAndTime.Now.Month, DateAndTime.Now.Year + 1, DateAndTime.Now.Year))

        With dgvAnivMes.DefaultCellStyle
            .Font = New Font("", 13, FontStyle.Bold)
            .ForeColor = Color.DarkBlue
        End With

        Dim d As Date
        Dim d1 As Date

        For k As Integer = 0 To dSetAniversario.Tables(0).Rows.Count - 1

            d = Convert.ToDateTime("01/01/1000")
            Date.TryParse(dSetAniversario.Tables(0).Rows(k).Item(8).ToString, d)

            ' A failed TryParse leaves d at Date.MinValue, so rows with an empty or unreadable
            ' birth date are skipped here. A successful parse replaces the 01/01/1000 starting
            ' value.
            If d = Date.MinValue Then
                Continue For
            End If

            ' Only clients born in mesX enter this block. They arrive in the query's day order, so
            ' the Dia column ascends.
            If d.Month = mesX Then
                ' Adding a row before writing keeps one spare row below the cursor. With two
                ' clients, rows 0 and 1 are written and row 2 stays empty.
                dgvAnivMes.Rows.Add()
                dgvAnivMes.Rows(linhaGridMes).Cells(1).Value = dSetAniversario.Tables(0).Rows(k).Item(1).ToString

                ' The day is converted again from the raw item rather than its string. If that
                ' conversion throws, the Dia cell is left blank and the rest of the row is still
                ' written.
                Try

                    d1 = Convert.ToDateTime(dSetAniversario.Tables(0).Rows(k).Item(8))
                    ' The dd format gives a two-digit day, so the 7th shows as 07.
                    dgvAnivMes.Rows(linhaGridMes).Cells(2).Value = Format(d1, "dd")

                Catch ex As Exception
                    dgvAnivMes.Rows(linhaGridMes).Cells(2).Value = ""
                End Try


                dgvAnivMes.Rows(linhaGridMes).Cells(3).Value = dSetAniversario.Tables(0).Rows(k).Item(6).ToString
                ' Unlocking column 4 lets the user tick this client for sending;
                ' dgvAnivMes_CellContentClick reacts to that tick.
                dgvAnivMes.Rows(linhaGridMes).Cells(4).ReadOnly = False
                dgvAnivMes.Rows(linhaGridMes).Cells(5).Value = dSetAniversario.Tables(0).Rows(k).Item(10).ToString
                linhaGridMes += 1
            End If

        Next

        ' Runs after every block, so the second call from Load reapplies the same widths. It needs
        ' at least one row, which the header row provides.
        ConfigurarGridAniversarioMes()

        dgvAnivMes.ClearSelection()

        Return True


    End Function
    ''' <summary>
    ''' Builds a single block for the current month only. It uses its own local row cursor starting
    ''' at 0 rather than linhaGridMes.
    ''' </summary>
    Public Function Preencher_dgvAnivMes() As Boolean

        If dSetAniversario.Tables.Count <= 0 Then Return False
        If dSetAniversario.Tables(0).Rows.Count <= 0 Then Return False


        Dim linhaGrid As Integer = 0

        dgvAnivMes.Rows.Add()
        dgvAnivMes.Rows(linhaGrid).Cells(4).ReadOnly = True
        dgvAnivMes.Rows(linhaGrid).Cells(4).Value = False

        With dgvAnivMes.DefaultCellStyle
            .Font = New Font("", 15, FontStyle.Bold)
            .ForeColor = Color.DarkRed
        End With

        dgvAnivMes.Rows(linhaGrid).Cells(0).Style.Font = New Font("", 13, FontStyle.Bold)
        dgvAnivMes.Rows(linhaGrid).Cells(0).Style.ForeColor = Color.DarkRed

        ' Unlike the NowNext version, this year never rolls over, since only the current month is
        ' listed.
        dgvAnivMes.Rows(linhaGrid).Cells(0).Value = (arrNomeMes(DateAndTime.Now.Month - 1) & "/" & DateAndTime.Now.Year)

        With dgvAnivMes.DefaultCellStyle
            .Font = New Font("", 13, FontStyle.Bold)
            .ForeColor = Color.DarkBlue
        End With

        Dim d As Date
        Dim d1 As Date

        For k As Integer = 0 To dSetAniversario.Tables(0).Rows.Count - 1


            d = Convert.ToDateTime("01/01/1000")
            Date.TryParse(dSetAniversario.Tables(0).Rows(k).Item(8).ToString, d)

            If d = Convert.ToDateTime("01/01/1000") Then
                Continue For
            End If

            If d.Month = Now.Month Then

                dgvAnivMes.Rows.Add()
                dgvAnivMes.Rows(linhaGrid).Cells(1).Value = dSetAniversario.Tables(0).Rows(k).Item(1).ToString

                Try

                    d1 = Convert.ToDateTime(dSetAniversario.Tables(0).Rows(k).Item(8))
                    dgvAnivMes.Rows(linhaGrid).Cells(2).Value = Format(d1, "dd")

                Catch ex As Exception

                    dgvAnivMes.Rows(linhaGrid).Cells(2).Value = ""

                End Try

                dgvAnivMes.Rows(linhaGrid).Cells(3).Value = dSetAniversario.Tables(0).Rows(k).Item(6).ToString
                dgvAnivMes.Rows(linhaGrid).Cells(4).ReadOnly = False
                dgvAnivMes.Rows(linhaGrid).Cells(5).Value = dSetAniversario.Tables(0).Rows(k).Item(10).ToString
                linhaGrid += 1
            End If

        Next

        ConfigurarGridAniversarioMes()

        dgvAnivMes.ClearSelection()

        Return True


    End Function
    ''' <summary>
    ''' Builds a current-month block headed NO MÊS... and writes each client's email into column 4
    ''' rather than column 5. This matches the five-column layout of
    ''' ConfigurarGridAniversarioMes_OLD, where column 4 is headed Email.
    ''' </summary>
    Public Function Preencher_txtAniversarioMes_OLD() As Boolean

        If dSetAniversario.Tables.Count <= 0 Then Return False
        If dSetAniversario.Tables(0).Rows.Count <= 0 Then Return False


        Dim linhaGrid As Integer = 0

        dgvAnivMes.Rows.Add()
        dgvAnivMes.Rows(linhaGrid).Cells(4).ReadOnly = True
        dgvAnivMes.Rows(linhaGrid).Cells(4).Value = False

        With dgvAnivMes.DefaultCellStyle
            .Font = New Font("", 15, FontStyle.Bold)
            .ForeColor = Color.DarkRed
        End With

        dgvAnivMes.Rows(linhaGrid).Cells(0).Style.Font = New Font("", 13, FontStyle.Bold)
        dgvAnivMes.Rows(linhaGrid).Cells(0).Style.ForeColor = Color.DarkRed

        dgvAnivMes.Rows(linhaGrid).Cells(0).Value = "NO MÊS..."

        With dgvAnivMes.DefaultCellStyle
            .Font = New Font("", 13, FontStyle.Bold)
            .ForeColor = Color.DarkBlue
        End With

        Dim d As Date
        Dim d1 As Date

        For k As Integer = 0 To dSetAniversario.Tables(0).Rows.Count - 1


            d = Convert.ToDateTime("01/01/1000")
            Date.TryParse(dSetAniversario.Tables(0).Rows(k).Item(8).ToString, d)

            If d = Convert.ToDateTime("01/01/1000") Then
                Continue For
            End If

            If d.Month = Now.Month Then

                dgvAnivMes.Rows.Add()
                dgvAnivMes.Rows(linhaGrid).Cells(1).Value = dSetAniversario.Tables(0).Rows(k).Item(1).ToString

                Try

                    d1 = Convert.ToDateTime(dSetAniversario.Tables(0).Rows(k).Item(8))
                    dgvAnivMes.Rows(linhaGrid).Cells(2).Value = Format(d1, "dd")

                Catch ex As Exception

                    dgvAnivMes.Rows(linhaGrid).Cells(2).Value = ""

                End Try

                dgvAnivMes.Rows(linhaGrid).Cells(3).Value = dSetAniversario.Tables(0).Rows(k).Item(6).ToString

                dgvAnivMes.Rows(linhaGrid).Cells(4).Value = dSetAniversario.Tables(0).Rows(k).Item(10).ToString
                linhaGrid += 1
            End If

        Next

        ConfigurarGridAniversarioMes()

        dgvAnivMes.ClearSelection()

        Return True


    End Function
    ''' <summary>
    ''' Writes today's birthdays into dgvAnivDia, adding a row after each match instead of before
    ''' it. The grid is then laid out with ConfigurarGridAniversario's six-column widths.
    ''' </summary>
    Public Function Preencher_txtAniversario_semUso() As Boolean

        If dSetAniversario.Tables.Count <= 0 Then Return False
        If dSetAniversario.Tables(0).Rows.Count <= 0 Then Return False


        Dim linhaGrid As Integer = 0

        dgvAnivDia.Rows.Add()
        dgvAnivDia.Rows(linhaGrid).Cells(0).Style.Font = New Font("", 13, FontStyle.Bold)
        dgvAnivDia.Rows(linhaGrid).Cells(0).Style.ForeColor = Color.DarkRed
        dgvAnivDia.Rows(linhaGrid).Cells(0).Value = "HOJE(" & (Format(Now, "dd/MM/yyyy") & ")")

        Dim d As Date

        For k As Integer = 0 To dSetAniversario.Tables(0).Rows.Count - 1

            d = Convert.ToDateTime("01/01/1000")
            Date.TryParse(dSetAniversario.Tables(0).Rows(k).Item(8).ToString, d)

            If d = Convert.ToDateTime("01/01/1000") Then
                Continue For
            End If

            If d.Month = Now.Month Then
                If d.Day = Now.Day Then

                    With dgvAnivDia.DefaultCellStyle
                        .Font = New Font("", 13, FontStyle.Bold)
                        .ForeColor = Color.DarkBlue
                    End With
                    dgvAnivDia.Rows(linhaGrid).Cells(1).Value = dSetAniversario.Tables(0).Rows(k).Item(1).ToString

                    dgvAnivDia.Rows(linhaGrid).Cells(3).Value = dSetAniversario.Tables(0).Rows(k).Item(6).ToString
                    dgvAnivDia.Rows(linhaGrid).Cells(4).ReadOnly = False
                    dgvAnivDia.Rows(linhaGrid).Cells(5).Value = dSetAniversario.Tables(0).Rows(k).Item(10).ToString
                    linhaGrid += 1
                    ' Each match is followed by a new row, so the next match, or the cleanup after
                    ' the loop, writes one row further down.
                    dgvAnivDia.Rows.Add()

                End If

            End If

        Next


        ' The cursor now points at the last added row, or at the header row 0 when nobody matched.
        ' That row's phone is cleared and its checkbox locked and unticked.
        dgvAnivDia.Rows(linhaGrid).Cells(3).Value = String.Empty

        dgvAnivDia.Rows(linhaGrid).Cells(4).ReadOnly = True
        dgvAnivDia.Rows(linhaGrid).Cells(4).Value = False

        dgvAnivDia.Rows(linhaGrid).Cells(4).ReadOnly = True
        dgvAnivDia.Rows(linhaGrid).Cells(4).Value = False
        '*******     LINHA EM BRANCO APOS LINHAS DO MES ***************

        linhaGrid = linhaGrid + 1

        ConfigurarGridAniversario()

        dgvAnivDia.ClearSelection()

        Dim totalW1, totalH1, totalH2 As Integer
        totalW1 = dgvAnivDia.Columns.GetColumnsWidth(DataGridViewElementStates.None)
        totalH1 = dgvAnivDia.Rows.GetRowsHeight(DataGridViewElementStates.None)
        totalH2 = dgvAnivDia.ColumnHeadersHeight
        ' Uses the same content-fit sizing as Preencher_dgvAnivDia, with a 20-pixel margin instead
        ' of 30.
        dgvAnivDia.ClientSize = New Size(totalW1, totalH1 + totalH2 + 20)

        Return True


    End Function
    ''' <summary>
    ''' Lays out all six columns of dgvAnivDia as fractions of the grid's current Width: 25, 25, 10,
    ''' 15, 7 and 15 percent, 97 percent in all. Example: a 600-pixel grid gets columns of 150, 150,
    ''' 60, 90, 42 and 90 pixels. Does nothing while the grid has no rows.
    ''' </summary>
    Public Sub ConfigurarGridAniversario()
        If dgvAnivDia.Rows.Count <= 0 Then
            Exit Sub
        End If


        With dgvAnivDia
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke

        End With

        Dim column As DataGridViewColumn = dgvAnivDia.Columns(0)
        column.Width = CInt(0.25 * dgvAnivDia.Width)
        column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column1 As DataGridViewColumn = dgvAnivDia.Columns(1)
        column1.HeaderText = "Nome"
        column1.Width = CInt(0.25 * dgvAnivDia.Width)
        column1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column2 As DataGridViewColumn = dgvAnivDia.Columns(2)
        column2.HeaderText = "Dia"
        column2.Width = CInt(0.1 * dgvAnivDia.Width)
        column2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        column2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Dim column3 As DataGridViewColumn = dgvAnivDia.Columns(3)
        column3.HeaderText = "Telefone"
        column3.Width = CInt(0.15 * dgvAnivDia.Width)
        column3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column4 As DataGridViewColumn = dgvAnivDia.Columns(4)
        column4.HeaderText = "Enviar"
        column4.Width = CInt(0.07 * dgvAnivDia.Width)
        column4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        Dim column5 As DataGridViewColumn = dgvAnivDia.Columns(5)
        column5.HeaderText = "Email"
        column5.Width = CInt(0.15 * dgvAnivDia.Width)
        column5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Sorting is switched off because row positions carry meaning. A header row leads the
        ' listing and clients sit at fixed indexes below it, so a user sort would scatter them.
        For h As Integer = 0 To dgvAnivDia.Columns.Count - 1
            dgvAnivDia.Columns(h).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub
    ''' <summary>
    ''' Sets the day grid layout: the date column at 25 percent, Nome at 35 and Telefone at 35 of
    ''' the grid's Width, with columns 2, 4 and 5 hidden. Like the other layouts, it does nothing on
    ''' an empty grid.
    ''' </summary>
    Public Sub ConfigurarGridAniversarioDia()
        If dgvAnivDia.Rows.Count <= 0 Then
            Exit Sub
        End If

        With dgvAnivDia
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke

        End With

        Dim column As DataGridViewColumn = dgvAnivDia.Columns(0)
        column.Width = CInt(0.25 * dgvAnivDia.Width)
        column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column1 As DataGridViewColumn = dgvAnivDia.Columns(1)
        column1.HeaderText = "Nome"
        column1.Width = CInt(0.35 * dgvAnivDia.Width)
        column1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgvAnivDia.Columns(2).Visible = False

        Dim column3 As DataGridViewColumn = dgvAnivDia.Columns(3)
        column3.HeaderText = "Telefone"
        column3.Width = CInt(0.35 * dgvAnivDia.Width)
        column3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgvAnivDia.Columns(4).Visible = False
        dgvAnivDia.Columns(5).Visible = False


        For h As Integer = 0 To dgvAnivDia.Columns.Count - 1
            dgvAnivDia.Columns(h).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub
    ''' <summary>
    ''' Sets the month grid layout: six columns at 25, 25, 10, 15, 7 and 15 percent of the grid's
    ''' Width, with the Dia and Enviar columns centred in both cells and header. Widths are
    ''' recomputed from the current Width on each call, which is why Resize calls it.
    ''' </summary>
    Public Sub ConfigurarGridAniversarioMes()
        If dgvAnivMes.Rows.Count <= 0 Then
            Exit Sub
        End If

        With dgvAnivMes
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke

        End With


        Dim column As DataGridViewColumn = dgvAnivMes.Columns(0)
        column.Width = CInt(0.25 * dgvAnivMes.Width)
        column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column1 As DataGridViewColumn = dgvAnivMes.Columns(1)
        column1.HeaderText = "Nome"
        column1.Width = CInt(0.25 * dgvAnivMes.Width)
        column1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column2 As DataGridViewColumn = dgvAnivMes.Columns(2)
        column2.HeaderText = "Dia"
        column2.Width = CInt(0.1 * dgvAnivMes.Width)
        column2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        column2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Dim column3 As DataGridViewColumn = dgvAnivMes.Columns(3)
        column3.HeaderText = "Telefone"
        column3.Width = CInt(0.15 * dgvAnivMes.Width)
        column3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column4 As DataGridViewColumn = dgvAnivMes.Columns(4)
        column4.HeaderText = "Enviar"
        column4.Width = CInt(0.07 * dgvAnivMes.Width)
        column4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        column4.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Dim column5 As DataGridViewColumn = dgvAnivMes.Columns(5)
        column5.HeaderText = "Email"
        column5.Width = CInt(0.15 * dgvAnivMes.Width)
        column5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft


        For h As Integer = 0 To dgvAnivMes.Columns.Count - 1
            dgvAnivMes.Columns(h).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub
    ''' <summary>
    ''' Sets a five-column month layout in which column 4 is headed Email and takes 20 percent of
    ''' the Width. It pairs with Preencher_txtAniversarioMes_OLD, which writes the email into column
    ''' 4.
    ''' </summary>
    Public Sub ConfigurarGridAniversarioMes_OLD()
        If dgvAnivMes.Rows.Count <= 0 Then
            Exit Sub
        End If


        With dgvAnivMes
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke

        End With


        Dim column As DataGridViewColumn = dgvAnivMes.Columns(0)
        column.Width = CInt(0.25 * dgvAnivMes.Width)
        column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column1 As DataGridViewColumn = dgvAnivMes.Columns(1)
        column1.HeaderText = "Nome"
        column1.Width = CInt(0.25 * dgvAnivMes.Width)
        column1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column2 As DataGridViewColumn = dgvAnivMes.Columns(2)
        column2.HeaderText = "Dia"
        column2.Width = CInt(0.1 * dgvAnivMes.Width)
        column2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        column2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Dim column3 As DataGridViewColumn = dgvAnivMes.Columns(3)
        column3.HeaderText = "Telefone"
        column3.Width = CInt(0.15 * dgvAnivMes.Width)
        column3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        Dim column4 As DataGridViewColumn = dgvAnivMes.Columns(4)
        column4.HeaderText = "Email"
        column4.Width = CInt(0.2 * dgvAnivMes.Width)
        column4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft


        For h As Integer = 0 To dgvAnivMes.Columns.Count - 1
            dgvAnivMes.Columns(h).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    ''' <summary>
    ''' Order matters for dgvAnivDia. ConfigurarGridAniversario first sets its six-column widths,
    ''' and ConfigurarGridAniversarioDia, called after it, overrides columns 0, 1 and 3 and hides 2,
    ''' 4 and 5. Reversed, the visible day columns would end at 25, 25 and 15 percent.
    ''' </summary>
    Private Sub frmAniversario_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ConfigurarGridAniversario()
        ConfigurarGridAniversarioDia()
        ConfigurarGridAniversarioMes()
    End Sub

    ''' <summary>
    ''' When the column 4 checkbox of a data row is ticked (RowIndex -1 is the header), the pending
    ''' state is committed to Value and the send button is shown. Unticking here leaves the button
    ''' as it is.
    ''' </summary>
    Private Sub dgvAnivDia_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAnivDia.CellContentClick
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then ' botaoSel
            ' EditedFormattedValue is read because during CellContentClick the checkbox's new
            ' state has not yet been committed to Value.
            If Convert.ToBoolean(dgvAnivDia.Rows(e.RowIndex).Cells(4).EditedFormattedValue) Then
                dgvAnivDia.Rows(e.RowIndex).Cells(4).Value = True
                btnEnviarEmail.Visible = True
            End If


        End If
    End Sub

    ''' <summary>
    ''' Ties btnEnviarEmail's visibility to ticked month rows that carry an email. A tick counts
    ''' only if the clicked row has a non-empty email. An untick hides the button and rescans every
    ''' row, showing it again at the first ticked row with an email. Example: with row 3 ticked and
    ''' emailed, unticking row 5 hides and then reshows the button because of row 3.
    ''' </summary>
    Private Sub dgvAnivMes_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAnivMes.CellContentClick
        Dim stremail As String = String.Empty

        Try
            ' Read inside Try because a header click gives RowIndex -1 and a cell may hold
            ' Nothing. Either failure leaves stremail empty.
            stremail = Trim(dgvAnivMes.Rows(e.RowIndex).Cells(5).EditedFormattedValue.ToString)

        Catch ex As Exception

        End Try

        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then ' botaoSel

            If Convert.ToBoolean(dgvAnivMes.Rows(e.RowIndex).Cells(4).EditedFormattedValue) Then
                If stremail.Length > 0 Then
                    dgvAnivMes.Rows(e.RowIndex).Cells(4).Value = True
                    btnEnviarEmail.Visible = True

                End If
            Else
                ' The clicked row already reads as unticked, so the rescan can only find other
                ' ticked rows.
                btnEnviarEmail.Visible = False
                For h As Integer = 0 To dgvAnivMes.Rows.Count - 1
                    If Convert.ToBoolean(dgvAnivMes.Rows(h).Cells(4).EditedFormattedValue) Then
                        stremail = String.Empty
                        Try
                            stremail = Trim(dgvAnivMes.Rows(h).Cells(5).EditedFormattedValue.ToString)
                        Catch ex As Exception
                        End Try

                        If stremail.Length > 0 Then
                            btnEnviarEmail.Visible = True
                            Exit For
                        End If

                    End If
                Next
            End If

        End If

    End Sub
    ''' <summary>
    ''' A tick handler variant that returns early unless column 5 holds a non-empty email, including
    ''' when reading that cell throws, and only then shows the send button.
    ''' </summary>
    Private Sub dgvAnivMes_CellContentClick_OLD(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If e.ColumnIndex = 4 Then
            If Convert.ToBoolean(dgvAnivMes.Rows(e.RowIndex).Cells(4).EditedFormattedValue) Then
                Dim stremail As String = String.Empty
                Try
                    stremail = Trim(dgvAnivMes.Rows(e.RowIndex).Cells(5).EditedFormattedValue.ToString)
                    If stremail.Length > 0 Then

                    Else
                        Exit Sub

                    End If
                Catch ex As Exception
                    Exit Sub
                End Try

                dgvAnivMes.Rows(e.RowIndex).Cells(4).Value = 0
                btnEnviarEmail.Visible = True
            Else
                MsgBox("false")
                For h As Integer = 0 To dgvAnivMes.Rows.Count - 1

                Next
            End If


        End If
    End Sub

    ''' <summary>
    ''' Checks the network, opens frmEmail modally, then reads sender settings from the first row of
    ''' dSetEmail: items 2 to 7 feed From, the credentials, host, port and SSL flag. It calls
    ''' EnviarEmail for each day-grid row's column 4 value, then sends one more message with a fixed
    ''' subject to the last of those values.
    ''' </summary>
    Private Sub btnEmail_Click_old(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim bRedeInternet As Boolean = My.Computer.Network.IsAvailable
        If bRedeInternet = False Then
            Dim result As MsgBoxResult = MsgBox("Parece que não há conexão com a Internet." & vbCrLf & "Verifique por favor.", MsgBoxStyle.Information, "Sem conexão...")
            Exit Sub
        End If

        ' dSetEmail is checked only after this dialog closes. No table, or no row, stops with a
        ' configuration prompt.
        frmEmail.ShowDialog()

        If dSetEmail.Tables.Count <= 0 Then

            MsgBox("Configurar Servidor e email do remetente.", MsgBoxStyle.Information, "Erro...")
            Exit Sub

        End If

        If dSetEmail.Tables(0).Rows.Count <= 0 Then

            MsgBox("Configurar Servidor e email do remetente.", MsgBoxStyle.Information, "Erro...")
            Exit Sub

        End If

        Dim nomeDe As String = String.Empty
        Dim emailDe As String = String.Empty
        Dim usuario_smtp As String = String.Empty
        Dim senha_smtp As String = String.Empty
        Dim servidor_smtp As String = String.Empty
        Dim porta_smtp As String = String.Empty

        ' Empty DataRow items are DBNull rather than Nothing, and DBNull.ToString gives an empty
        ' string, so a blank field yields an empty setting.
        If dSetEmail.Tables(0).Rows(0).Item(1) Is Nothing = False Then nomeDe = dSetEmail.Tables(0).Rows(0).Item(1).ToString

        If dSetEmail.Tables(0).Rows(0).Item(2) Is Nothing = False Then emailDe = dSetEmail.Tables(0).Rows(0).Item(2).ToString

        If dSetEmail.Tables(0).Rows(0).Item(3) Is Nothing = False Then usuario_smtp = dSetEmail.Tables(0).Rows(0).Item(3).ToString

        If dSetEmail.Tables(0).Rows(0).Item(4) Is Nothing = False Then senha_smtp = dSetEmail.Tables(0).Rows(0).Item(4).ToString

        If dSetEmail.Tables(0).Rows(0).Item(5) Is Nothing = False Then servidor_smtp = dSetEmail.Tables(0).Rows(0).Item(5).ToString

        If dSetEmail.Tables(0).Rows(0).Item(6) Is Nothing = False Then porta_smtp = dSetEmail.Tables(0).Rows(0).Item(6).ToString

        Dim emailAniversariante As String

        emailAniversariante = String.Empty

        If dgvAnivDia.Rows.Count <= 0 Then
            btnEnviarEmail.Enabled = False
            Exit Sub
        End If

        For h As Integer = 0 To dgvAnivDia.Rows.Count - 1

            emailAniversariante = dgvAnivDia.Rows(h).Cells(4).Value.ToString

            EnviarEmail(emailAniversariante)

        Next

        Dim smtpClient As New SmtpClient
        Dim Msg As New MailMessage

        Try
            smtpClient.Credentials = New System.Net.NetworkCredential(usuario_smtp, senha_smtp)
            smtpClient.Host = servidor_smtp


            Dim port As Integer = 587
            ' TryParse sets port to 0 when it fails, so 587 is reassigned. An empty port field
            ' gives 587; 465 gives 465.
            If Not Integer.TryParse(porta_smtp, port) Then port = 587
            smtpClient.Port = port

            smtpClient.EnableSsl = True

            ' SSL defaults to on and is overridden only when item 7 holds a value.
            If Not IsDBNull(dSetEmail.Tables(0).Rows(0).Item(7)) Then
                smtpClient.EnableSsl = Convert.ToBoolean(dSetEmail.Tables(0).Rows(0).Item(7))
            End If


            Msg.From = New MailAddress(emailDe)
            Msg.To.Add(emailAniversariante) ' Aqui vai o email do destino
            Msg.Subject = "Data muito importante: seu aniversário."
            Msg.Body = rchMsg.Text

            smtpClient.Send(Msg)
            MsgBox("email enviado com sucesso!", MsgBoxStyle.Information, "Enviado...")

        Catch ex As Exception
            MsgBox("Erro ao enviar email." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")

        End Try

    End Sub

    ''' <summary>
    ''' Sends the greeting to every ticked row of both grids, day grid first, as one SMTP message
    ''' per address. Guards run in this order: a dSetEmail table with at least one row, network
    ''' availability, then at least one grid with rows. Rows whose column 5 fails IsValidEmail are
    ''' skipped without notice. Each EnviarEmail call shows its own result box, so three valid
    ''' ticked rows give three sends and three boxes.
    ''' </summary>
    Private Sub btnEnviarEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarEmail.Click

        Dim emailAniversariante As String

        If dSetEmail.Tables.Count > 0 Then
            If dSetEmail.Tables(0).Rows.Count > 0 Then

            Else

                MsgBox("Não há Servidor de email cadastrado." & vbCrLf & "Use o menu eMail/Configurar.", _
                       MsgBoxStyle.Information, "Sem servidor...")
                Exit Sub
            End If
        Else

            MsgBox("Não há Servidor de email cadastrado." & vbCrLf & "Use o menu eMail/Configurar.", _
                   MsgBoxStyle.Information, "Sem servidor...")
            Exit Sub
        End If

        Dim bRedeInternet As Boolean = My.Computer.Network.IsAvailable
        If bRedeInternet = False Then
            Dim result As MsgBoxResult = MsgBox("Não foi detectada conexão com a Internet." & vbCrLf & "Verifique por favor.", _
                                                MsgBoxStyle.Information, "Sem conexão...")
            Exit Sub
        End If

        ' btnEnviarEmail is disabled only when both grids have no rows.
        If dgvAnivDia.Rows.Count <= 0 And dgvAnivMes.Rows.Count <= 0 Then
            btnEnviarEmail.Enabled = False
            Exit Sub
        End If


        emailAniversariante = String.Empty

        Dim bEmailOK As Boolean

        'botao enviar marcado no grid "dia"

        'botao enviar marcado no grid "mes"

        If dgvAnivDia.Rows.Count <= 0 Then

        Else
            btnEnviarEmail.Enabled = True

            For h As Integer = 0 To dgvAnivDia.Rows.Count - 1

                ' EditedFormattedValue also picks up a tick that is still in edit and not yet
                ' committed to Value.
                If Convert.ToBoolean(dgvAnivDia.Rows(h).Cells(4).EditedFormattedValue) Then

                    Try
                        ' Value may be Nothing for a row without email, and calling ToString on
                        ' Nothing throws; the Catch turns that into an empty address.
                        emailAniversariante = dgvAnivDia.Rows(h).Cells(5).Value.ToString

                    Catch ex As Exception
                        emailAniversariante = ""
                    End Try

                    bEmailOK = IsValidEmail(emailAniversariante)
                    If bEmailOK = True Then
                        EnviarEmail(emailAniversariante)
                    Else

                    End If
                End If
            Next

        End If

        If dgvAnivMes.Rows.Count <= 0 Then

        Else

            btnEnviarEmail.Enabled = True

            For h As Integer = 0 To dgvAnivMes.Rows.Count - 1
                ' botaoSel
                If Convert.ToBoolean(dgvAnivMes.Rows(h).Cells(4).EditedFormattedValue) Then

                    Try
                        emailAniversariante = dgvAnivMes.Rows(h).Cells(5).Value.ToString

                    Catch ex As Exception
                        emailAniversariante = ""
                    End Try

                    bEmailOK = IsValidEmail(emailAniversariante)
                    If bEmailOK = True Then
                        EnviarEmail(emailAniversariante)
                    Else

                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Sends one message to emailAniversariante using the SMTP settings in the first row of
    ''' dSetEmail, the subject from txtSubject and the body from rchMsg, and reports the outcome in
    ''' a message box. It reads dSetEmail.Tables(0).Rows(0) unchecked, so the caller must first
    ''' confirm that row exists, as btnEnviarEmail_Click does.
    ''' </summary>
    Private Function EnviarEmail(ByVal emailAniversariante As String) As Boolean
        ' The wait cursor covers the blocking Send; both the success and the failure path reset
        ' it.
        Cursor.Current = Cursors.WaitCursor
        Dim nomeDe As String = String.Empty

        Dim emailDe As String = String.Empty
        Dim usuario_smtp As String = String.Empty
        Dim senha_smtp As String = String.Empty
        Dim servidor_smtp As String = String.Empty
        Dim porta_smtp As String = String.Empty

        ' Item 1 is read into nomeDe but not used in the message built below; items 2 to 6 give
        ' sender address, user, password, host and port.
        If dSetEmail.Tables(0).Rows(0).Item(1) Is Nothing = False Then nomeDe = dSetEmail.Tables(0).Rows(0).Item(1).ToString

        If dSetEmail.Tables(0).Rows(0).Item(2) Is Nothing = False Then emailDe = dSetEmail.Tables(0).Rows(0).Item(2).ToString

        If dSetEmail.Tables(0).Rows(0).Item(3) Is Nothing = False Then usuario_smtp = dSetEmail.Tables(0).Rows(0).Item(3).ToString

        If dSetEmail.Tables(0).Rows(0).Item(4) Is Nothing = False Then senha_smtp = dSetEmail.Tables(0).Rows(0).Item(4).ToString

        If dSetEmail.Tables(0).Rows(0).Item(5) Is Nothing = False Then servidor_smtp = dSetEmail.Tables(0).Rows(0).Item(5).ToString

        If dSetEmail.Tables(0).Rows(0).Item(6) Is Nothing = False Then porta_smtp = dSetEmail.Tables(0).Rows(0).Item(6).ToString


        Dim smtpClient As New SmtpClient
        Dim Msg As New MailMessage

        Try

            smtpClient.Credentials = New System.Net.NetworkCredential(usuario_smtp, senha_smtp)
            smtpClient.Host = servidor_smtp


            Dim port As Integer = 587
            ' Integer.TryParse leaves port at 0 on failure, hence the reassignment. A port field
            ' of abc gives 587; one of 465 gives 465.
            If Not Integer.TryParse(porta_smtp, port) Then port = 587
            smtpClient.Port = port

            smtpClient.EnableSsl = True

            ' EnableSsl stays True unless item 7 holds a value, and then Convert.ToBoolean
            ' decides; a Boolean False or a numeric 0 turns SSL off.
            If Not IsDBNull(dSetEmail.Tables(0).Rows(0).Item(7)) Then
                smtpClient.EnableSsl = Convert.ToBoolean(dSetEmail.Tables(0).Rows(0).Item(7))
            End If


            ' An empty or malformed sender or recipient makes MailAddress or To.Add throw, which
            ' lands in the Catch and shows the error box.
            Msg.From = New MailAddress(emailDe)
            Msg.To.Add(emailAniversariante) ' Aqui vai o email do destino
            Msg.Subject = Trim(txtSubject.Text)
            Msg.Body = rchMsg.Text

            ' Send blocks until the server accepts or refuses the message; a refusal or network
            ' error throws into the Catch.
            smtpClient.Send(Msg)
            MsgBox("Email's enviados!" & vbCrLf & "Verifique as mensagens no seu email para assegurar-se que todos foram endereçados corretamente.", MsgBoxStyle.Information, "Enviados...")
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MsgBox("Erro ao enviar email." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            Cursor.Current = Cursors.Default
        End Try
        ' Disposal comes after the Try, so it runs whether the send succeeded or failed.
        Msg.Dispose()
        smtpClient.Dispose()

    End Function

    ''' <summary>
    ''' Closes the window, after which FormClosing disposes it.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
End Class
