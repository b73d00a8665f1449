' Searches a client and supplier list and shows the results in one grid, dgvPesquisar, bound to
' table 0 of the form's own DataSet, dSetPesquisar. Loading the form and the list button copy the
' shared dSetClienteFornecedor into that set after its column 13 has been rewritten. The name,
' address and comment searches filter that shared set in memory by case-insensitive substring and
' import matching rows into a schema-only clone. The movement, birthday, CEP, CPF, state and city
' searches instead drop the set's tables and fill it with a parameterised Firebird query through
' the shared conexaoFB and objAdaptador. ConfigurarGrid lays the columns out by position, and the
' title buttons re-run it and tint the column tied to their field. Option Compare Text makes plain
' string comparisons in this file, such as the "F" test in Substituir_CliFor, ignore case.
Option Compare Text

Public Class frmPesquisar
    ''' <summary>
    ''' Reset to False on each key-down in txtDinheiropesquisar_KeyDown, and set True when Backspace
    ''' resets the box to "0,00" or when a key other than a digit, Enter, Tab or Backspace is
    ''' rejected.
    ''' </summary>
    Dim nonNumberEntered As Boolean

    ''' <summary>
    ''' Holds what the grid shows. Load, list and the in-memory searches replace the whole object
    ''' with a Copy or Clone, so the grid must be rebound to the new Tables(0) after each
    ''' replacement, or it keeps showing the old table object.
    ''' </summary>
    Dim dSetPesquisar As New DataSet
    Dim diaInicial As Boolean = False

    ''' <summary>
    ''' Runs the fill, the column 13 rewrite and the copy in that order. Substituir_CliFor reads
    ''' table 0 of dSetClienteFornecedor, so that set must have a table 0 once the fill returns.
    ''' </summary>
    Private Sub frmPesquisar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Preencher_dSetCliente_dSetFornecedor()
        ' The rewrite happens on the shared set before the copy, so both the copy made here and
        ' later copies or clones show "FORNECEDOR" or an empty string instead of the raw code.
        Substituir_CliFor()
        If dSetPesquisar.Tables.Count > 0 Then
            Call dSetPesquisar.Tables.Clear()
        End If

        ' Copy duplicates schema and rows. Clearing or refilling dSetPesquisar afterwards
        ' therefore leaves the shared dSetClienteFornecedor intact for the in-memory searches and
        ' the list button.
        dSetPesquisar = dSetClienteFornecedor.Copy()
        dgvPesquisar.DataSource = dSetPesquisar.Tables(0)

        ConfigurarGrid()

    End Sub

    ''' <summary>
    ''' Clears the rows of the current table 0 before the fill, so a failed query leaves the grid
    ''' empty rather than stale; the tables are then dropped, so the fill's table is table 0.
    ''' </summary>
    Private Sub PesquisarMovimentoPorValor(ByVal Valor As Double)
        dgvPesquisar.ReadOnly = False

        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables(0).Clear()
            dSetPesquisar.Tables.Clear()
        End If

        'volta para o estado apenas de leitura...
        dgvPesquisar.ReadOnly = True

        'configurar o comando de consulta
        Dim strSql As String =
           "SELECT " & _
            "Cliente.NomeCliente, " & _
            "NewMovimento.IdMovimento, " & _
            "NewMovimento.CodCliente, " & _
            "NewMovimento.DiaMovimento, " & _
            "NewMovimento.Historico, " & _
            "IIf([NewMovimento.Compra]=0, ' ', Format(NewMovimento.Compra, '###,##0.00')) , " & _
            "IIf([NewMovimento.Pagamento]=0, ' '," & _
            "Format(NewMovimento.Pagamento, '###,##0.00'))  " & _
            "FROM Cliente INNER JOIN NewMovimento ON Cliente.CodCliente=NewMovimento.CodCliente    " & _
            "WHERE(Compra = @parValor Or Pagamento = @parValor)" & _
            "ORDER BY  nomeCliente, diaMovimento"

        ' The query returns seven columns: client name, movement id, client code, day, history and
        ' the two amounts as text. A zero amount becomes a single space and any other amount goes
        ' through the '###,##0.00' pattern. Seven is below the fourteen ConfigurarGrid needs, so
        ' these results keep the grid's default columns.
        Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, conexaoFB)

        ' The single parameter is compared with both Compra and Pagamento, so a row matches when
        ' either amount equals Valor exactly as a Double, for example 10.5 against a stored 10.5.
        cmd.Parameters.Add("@parValor", FirebirdSql.Data.FirebirdClient.FbDbType.Double).Value = Valor

        Try
            conexaoFB.Open()
            objAdaptador.SelectCommand = cmd
            objAdaptador.Fill(dSetPesquisar, "Resultado")

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            ' Exit Sub inside Catch still runs Finally, so the connection is closed and the cursor
            ' reset on failure too. The grid then stays bound to the table that was emptied at the
            ' top.
            Exit Sub
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try

        ' This is reached only after Fill returned without throwing. With no rows the grid is not
        ' rebound and keeps showing the emptied earlier table.
        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ lançamentos com esse valor.", _
                   MsgBoxStyle.Information, "Sem resultados...")
        Else
            dgvPesquisar.DataSource = dSetPesquisar.Tables(0)
            ConfigurarGrid()
        End If

    End Sub

    Private Sub btnPesquisarValor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim valor As Double

        Try
            valor = 0
            If valor = 0 Then : Exit Sub : End If
        Catch ex As Exception
            MsgBox("Corrigir valor.", MsgBoxStyle.Information, "Valor inválido...")
            Exit Sub
        End Try

        PesquisarMovimentoPorValor(valor)
    End Sub

    ''' <summary>
    ''' Sizes and labels columns by position, for the 14 columns of the Cliente/fornecedor layout.
    ''' Returns without changes when there is no table, no rows or fewer columns (a movement
    ''' search), so an empty result keeps the previous layout.
    ''' </summary>
    Private Sub ConfigurarGrid()
        ' This call comes before the guards, so it runs on each call, also for empty results or
        ' results with fewer than fourteen columns.
        IncluirColunasBinarias(dgvPesquisar)

        If dSetPesquisar.Tables.Count <= 0 Then
            Exit Sub
        End If
        If dSetPesquisar.Tables(0).Rows.Count <= 0 Then
            Exit Sub
        End If
        If dSetPesquisar.Tables(0).Columns.Count < 14 Then
            Exit Sub
        End If


        ' Columns 0 and 12 are hidden and get no header. Every other index from 1 to 13 is
        ' labelled below.
        dgvPesquisar.Columns(0).Visible = False
        dgvPesquisar.Columns(12).Visible = False

        With dgvPesquisar
            .RowHeadersVisible = False
        End With

        With dgvPesquisar.Columns(1)
            .HeaderText = "Nome do Cliente"
            ' Each width is a fraction of the grid's current width, and the twelve visible
            ' fractions add up to 0.94. Convert.ToInt32 rounds half to even, so on an 850-pixel
            ' grid this 0.1 column is 85 px, and a 0.05 column gets 42 px from 42.5.
            .Width = Convert.ToInt32(0.1 * dgvPesquisar.Width)
        End With

        With dgvPesquisar.Columns(2)
            .HeaderText = "Endereço"
            .Width = Convert.ToInt32(0.1 * dgvPesquisar.Width)
        End With

        With dgvPesquisar.Columns(3)
            .HeaderText = "Cidade"
            .Width = Convert.ToInt32(0.1 * dgvPesquisar.Width)
        End With

        With dgvPesquisar.Columns(4)
            .HeaderText = "UF"
            .Width = Convert.ToInt32(0.05 * dgvPesquisar.Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgvPesquisar.Columns(5)
            .HeaderText = "CEP"
            .Width = Convert.ToInt32(0.03 * dgvPesquisar.Width)
        End With

        With dgvPesquisar.Columns(6)
            .HeaderText = "Telefone"
            .Width = Convert.ToInt32(0.1 * dgvPesquisar.Width)
        End With

        With dgvPesquisar.Columns(7)
            .HeaderText = "Dia Cadastro"
            .Width = Convert.ToInt32(0.08 * dgvPesquisar.Width)
            ' The dd/MM/yyyy format applies only when the cell holds a date value. Text in this
            ' column is shown as stored.
            .DefaultCellStyle.Format = "dd/MM/yyyy"
        End With

        With dgvPesquisar.Columns(8)
            .HeaderText = "Aniversário"
            .Width = Convert.ToInt32(0.08 * dgvPesquisar.Width)
            .DefaultCellStyle.Format = "dd/MM/yyyy"
        End With

        With dgvPesquisar.Columns(9)
            .HeaderText = "Comentário"
            .Width = Convert.ToInt32(0.1 * dgvPesquisar.Width)
        End With

        With dgvPesquisar.Columns(10)
            .HeaderText = "Email"
            .Width = Convert.ToInt32(0.05 * dgvPesquisar.Width)
        End With

        With dgvPesquisar.Columns(11)
            .HeaderText = "CPF/CNPJ"
            .Width = Convert.ToInt32(0.05 * dgvPesquisar.Width)
        End With

        With dgvPesquisar.Columns(13)
            .HeaderText = "Cliente/Fornec"
            .Width = Convert.ToInt32(0.1 * dgvPesquisar.Width)
        End With


        ' This line is reached only when the full layout ran. The early exits above leave ReadOnly
        ' as it was.
        dgvPesquisar.ReadOnly = True


    End Sub

    ''' <summary>
    ''' Follows the same steps as PesquisarMovimentoPorValor and returns the same seven columns. It
    ''' matches movements whose DiaMovimento equals Dia, ordered by client name and then day.
    ''' </summary>
    Private Sub PesquisarMovimentoPorDia(ByVal Dia As Date)
        dgvPesquisar.ReadOnly = False

        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables(0).Clear()
            dSetPesquisar.Tables.Clear()
        End If

        'volta para o estado apenas de leitura...
        dgvPesquisar.ReadOnly = True

        'configurar o comando de consulta
        Dim strSql As String =
           "SELECT " & _
            "Cliente.NomeCliente, " & _
            "NewMovimento.IdMovimento, " & _
            "NewMovimento.CodCliente, " & _
            "NewMovimento.DiaMovimento, " & _
            "NewMovimento.Historico, " & _
            "IIf([NewMovimento.Compra]=0, ' ', Format(NewMovimento.Compra, '###,##0.00')) , " & _
            "IIf([NewMovimento.Pagamento]=0, ' '," & _
            "Format(NewMovimento.Pagamento, '###,##0.00'))  " & _
            "FROM Cliente INNER JOIN NewMovimento ON Cliente.CodCliente=NewMovimento.CodCliente    " & _
            "WHERE DiaMovimento = @parDia " & _
            "ORDER BY nomeCliente, diaMovimento"

        Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, conexaoFB)

        cmd.Parameters.Add("parDia", FirebirdSql.Data.FirebirdClient.FbDbType.Date).Value = Dia

        Try
            conexaoFB.Open()
            objAdaptador.SelectCommand = cmd
            objAdaptador.Fill(dSetPesquisar, "Resultado")

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Exit Sub
        Finally
            ' As in the value search, Finally closes the connection and resets the cursor whether
            ' the fill succeeded or the Catch exited early.
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try

        ' With no rows the grid stays bound to the earlier table, which was emptied at the start
        ' of this method.
        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ lançamentos para essa data.", _
                   MsgBoxStyle.Information, "Sem resultados...")
        Else
            dgvPesquisar.DataSource = dSetPesquisar.Tables(0)
            ConfigurarGrid()
        End If

    End Sub

    Private Sub btnPesquisarDia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Puts the caret at the first mask position on click, so typing fills the date from its start
    ''' whichever spot was clicked.
    ''' </summary>
    Private Sub txtDiaPesquisar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, MaskedTextBox).SelectionStart = 0
    End Sub

    Private Sub txtDiaPesquisar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub txtDiaPesquisar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case e.KeyChar
            Case ChrW(Keys.Return) 'ENTER
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Moves the caret to the end on click, so typed digits are appended to the amount.
    ''' </summary>
    Private Sub txtDinheiropesquisar_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(sender, TextBox)
            .SelectionStart = .Text.Length + 1
        End With
    End Sub

    ''' <summary>
    ''' Filters keys for the amount box. Enter and Tab leave at once, before e.Handled is touched.
    ''' Backspace or a digit over a fully selected text replaces it: Backspace gives "0,00", and a
    ''' digit clears the box so the digit becomes the new text. With "12,50" fully selected
    ''' (SelectionLength 5 equals TextLength 5), pressing 7 leaves "7". A Backspace with a partial
    ''' selection falls through as normal editing. Any other key, the comma included, is marked
    ''' handled.
    ''' </summary>
    Private Sub txtDinheiropesquisar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Is = Keys.Enter
                Exit Sub
            Case Is = Keys.Back 'BACKSPACE
                With CType(sender, TextBox)
                    ' An empty box also passes this test, since 0 equals 0. Backspace on an empty
                    ' box therefore puts "0,00" back, and a digit on an empty box clears nothing.
                    If .SelectionLength = .TextLength Then
                        .Text = "0,00"
                        nonNumberEntered = True
                    End If
                End With
            Case Keys.D0 To Keys.D9 ' numeric keys

                With CType(sender, TextBox)
                    If .SelectionLength = .TextLength Then
                        .Text = ""
                    End If
                End With

            Case Keys.NumPad0 To Keys.NumPad9 ' numeric keypad keys

                With CType(sender, TextBox)
                    If .SelectionLength = .TextLength Then
                        .Text = ""
                    End If
                End With

            Case Keys.Tab 'TAB
                Exit Sub
            Case Else
                nonNumberEntered = True
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Closing the form discards dSetPesquisar with it. The shared dSetClienteFornecedor is not
    ''' touched here.
    ''' </summary>
    Private Sub btnSairPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnPaniversario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim txtDiaPesquisarCheia As Boolean = False
        Dim Dia As Date
        Dim diaValido As Boolean

        If txtDiaPesquisarCheia = False Then
            If diaValido Then
            Else
                Exit Sub
            End If
        End If

        Me.lblTitulo.Text = String.Empty
        Me.lblDica.Visible = False


        PesquisarAniversario(Dia)

        Me.lblTitulo.Text = "Pesquisar Aniversário"
        Me.lblDica.Visible = True

        ' ConfigurarGrid runs before the tint, and the tint is applied only when table 0 has rows.
        ' Index 8 is the Aniversário column of the fourteen-column layout.
        ConfigurarGrid()
        dgvPesquisar.ClearSelection()

        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then
                dgvPesquisar.Columns(8).DefaultCellStyle.BackColor = Color.LightBlue
            End If
        End If
    End Sub


    ''' <summary>
    ''' The birthday, CEP, CPF, state and city searches share one pattern: drop the set's tables,
    ''' unbind the grid, fill one named table from Cliente ordered by NomeCliente, and bind it only
    ''' when it has rows. This one compares NascimentoCliente with dteDia by equality, so the year
    ''' must match as well as the day and month.
    ''' </summary>
    Private Sub PesquisarAniversario(ByVal dteDia As Date)

        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        ' Unbinding before the query means a failed or empty search leaves the grid blank instead
        ' of showing the dropped table.
        dgvPesquisar.DataSource = Nothing

        'configurar o comando de consulta
        Dim strSql As String = _
            "SELECT * FROM Cliente " & _
            "    WHERE NascimentoCliente = parNascimentoCliente " & _
            "ORDER BY NomeCliente"

        Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, conexaoFB)

        cmd.Parameters.Add("parNascimentoCliente", FirebirdSql.Data.FirebirdClient.FbDbType.Date).Value = dteDia

        Try
            conexaoFB.Open()
            objAdaptador.SelectCommand = cmd
            ' The filled table is named "Aniversario". It is table 0 because every table was
            ' dropped above.
            objAdaptador.Fill(dSetPesquisar, "Aniversario")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try

        ' With no rows the grid stays unbound from the step above. ConfigurarGrid is not run here;
        ' btnPaniversario_Click runs it afterwards.
        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ clientes com essa data de aniversário.", _
                   MsgBoxStyle.Information, "Sem resultados...")
        Else
            dgvPesquisar.DataSource = dSetPesquisar.Tables(0)
        End If


    End Sub

    Private Sub txtAniversario_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same caret reset as txtDiaPesquisar_Click, applied to the birthday mask.
        CType(sender, MaskedTextBox).SelectionStart = 0
    End Sub

    ''' <summary>
    ''' Re-runs ConfigurarGrid so widths follow the form size. Any exception is discarded, so
    ''' resizing never shows an error.
    ''' </summary>
    Private Sub frmPesquisar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ConfigurarGrid()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Marks Enter handled and lets every other key through. The CEP, state, city and CPF boxes
    ''' have the same handler body.
    ''' </summary>
    Private Sub txtAniversario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Is = Keys.Enter
                e.Handled = True
        End Select
    End Sub

    Private Sub txtCep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Is = Keys.Enter
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Relabels the title, re-runs the layout, clears the selection and tints column 5 (CEP) of the
    ''' rows already shown. The CEP query itself is in PesquisarCep.
    ''' </summary>
    Private Sub btnPCep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.lblTitulo.Text = String.Empty
        Me.lblDica.Visible = False

        Me.lblTitulo.Text = "Pesquisar CEP"
        Me.lblDica.Visible = True

        ConfigurarGrid()
        dgvPesquisar.ClearSelection()

        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then
                dgvPesquisar.Columns(5).DefaultCellStyle.BackColor = Color.LightBlue
            End If
        End If

    End Sub


    ''' <summary>
    ''' Follows the pattern of PesquisarAniversario against the cep column. cepX is passed as a CHAR
    ''' parameter of size 9, and the rows go into a table named "cep".
    ''' </summary>
    Private Sub PesquisarCep(ByVal cepX As String)
        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        dgvPesquisar.DataSource = Nothing

        'configurar o comando de consulta
        Dim strSql As String = _
            "SELECT * FROM Cliente " & _
            "    WHERE cep = parCep " & _
            "ORDER BY NomeCliente"

        Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, conexaoFB)

        ' The comparison is an equality, so the value must match the stored text, including any
        ' punctuation.
        cmd.Parameters.Add("parCep", FirebirdSql.Data.FirebirdClient.FbDbType.Char, 9).Value = cepX

        Try
            conexaoFB.Open()
            objAdaptador.SelectCommand = cmd
            objAdaptador.Fill(dSetPesquisar, "cep")


        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try

        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ clientes com o CEP pesquisado.", _
                   MsgBoxStyle.Information, "Sem resultados...")
        Else
            dgvPesquisar.DataSource = dSetPesquisar.Tables(0)
        End If
    End Sub


    ''' <summary>
    ''' Works like btnPCep_Click, with the CPF / CNPJ title and column 11 tinted.
    ''' </summary>
    Private Sub btnPcpf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.lblTitulo.Text = String.Empty
        Me.lblDica.Visible = False

        Me.lblTitulo.Text = "Pesquisar CPF / CNPJ"
        Me.lblDica.Visible = True

        ConfigurarGrid()
        dgvPesquisar.ClearSelection()

        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then
                dgvPesquisar.Columns(11).DefaultCellStyle.BackColor = Color.LightBlue
            End If
        End If

    End Sub


    ''' <summary>
    ''' Follows the pattern of PesquisarAniversario against Cpf, with an 18-character CHAR parameter
    ''' and a table named "cpf". As with the CEP, only an exact match of the stored text counts.
    ''' </summary>
    Private Sub PesquisarCPF(ByVal cpfX As String)
        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        dgvPesquisar.DataSource = Nothing

        'configurar o comando de consulta
        Dim strSql As String = _
            "SELECT * FROM Cliente " & _
            "    WHERE Cpf = parCpf " & _
            "ORDER BY NomeCliente"

        Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, conexaoFB)

        cmd.Parameters.Add("parCpf", FirebirdSql.Data.FirebirdClient.FbDbType.Char, 18).Value = cpfX

        Try
            conexaoFB.Open()
            objAdaptador.SelectCommand = cmd
            objAdaptador.Fill(dSetPesquisar, "cpf")

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try

        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ clientes com o CPF pesquisado.", _
                   MsgBoxStyle.Information, "Sem resultados...")
        Else
            dgvPesquisar.DataSource = dSetPesquisar.Tables(0)
        End If


    End Sub

    ''' <summary>
    ''' Works like btnPCep_Click, with the state title and column 4 (UF) tinted.
    ''' </summary>
    Private Sub btnPuf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.lblTitulo.Text = String.Empty
        Me.lblDica.Visible = False

        Me.lblTitulo.Text = "Pesquisar Estado"
        Me.lblDica.Visible = True

        ConfigurarGrid()
        dgvPesquisar.ClearSelection()

        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then
                dgvPesquisar.Columns(4).DefaultCellStyle.BackColor = Color.LightBlue
            End If
        End If
    End Sub


    ''' <summary>
    ''' Follows the pattern of PesquisarAniversario against Estado, with a two-character CHAR
    ''' parameter and a table named "UF".
    ''' </summary>
    Private Sub PesquisarUF(ByVal ufX As String)
        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        dgvPesquisar.DataSource = Nothing

        'configurar o comando de consulta
        Dim strSql As String = _
            "SELECT * FROM Cliente " & _
            "    WHERE Estado = parEstado " & _
            "ORDER BY NomeCliente"

        Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, conexaoFB)

        cmd.Parameters.Add("parEstado", FirebirdSql.Data.FirebirdClient.FbDbType.Char, 2).Value = ufX

        Try
            conexaoFB.Open()
            objAdaptador.SelectCommand = cmd
            objAdaptador.Fill(dSetPesquisar, "UF")


        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try

        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ clientes com o ESTADO pesquisado.", _
                   MsgBoxStyle.Information, "Sem resultados...")
        Else
            dgvPesquisar.DataSource = dSetPesquisar.Tables(0)
        End If

    End Sub


    Private Sub cmbUF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Is = Keys.Enter
                e.Handled = True
        End Select
    End Sub

    Private Sub txtTexto_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtCidade_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Is = Keys.Enter
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Works like btnPCep_Click, with the city title and column 3 tinted.
    ''' </summary>
    Private Sub btnPcidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.lblTitulo.Text = String.Empty
        Me.lblDica.Visible = False

        Me.lblTitulo.Text = "Pesquisar Cidade"
        Me.lblDica.Visible = True

        ConfigurarGrid()
        dgvPesquisar.ClearSelection()

        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then
                dgvPesquisar.Columns(3).DefaultCellStyle.BackColor = Color.LightBlue
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the pattern of PesquisarAniversario against Cidade, with a 45-character CHAR
    ''' parameter. Unlike the address search, this is an exact equality, not a substring match.
    ''' </summary>
    Private Sub PesquisarCidade(ByVal cidadeX As String)
        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        dgvPesquisar.DataSource = Nothing

        'configurar o comando de consulta
        Dim strSql As String = _
            "SELECT * FROM Cliente " & _
            "    WHERE Cidade = parCidade " & _
            "ORDER BY NomeCliente"

        Dim cmd As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, conexaoFB)

        cmd.Parameters.Add("parCidade", FirebirdSql.Data.FirebirdClient.FbDbType.Char, 45).Value = cidadeX

        Try
            conexaoFB.Open()
            objAdaptador.SelectCommand = cmd
            objAdaptador.Fill(dSetPesquisar, "Cidade")

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " & vbCrLf & _
                   ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try

        If dSetPesquisar.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ clientes para a Cidade pesquisada.", _
                   MsgBoxStyle.Information, "Sem resultados...")
        Else
            dgvPesquisar.DataSource = dSetPesquisar.Tables(0)
        End If
    End Sub


    ''' <summary>
    ''' Filters the shared dSetClienteFornecedor in memory instead of querying. When that set has no
    ''' table or no rows, a message is shown and dSetPesquisar is left untouched. Otherwise the
    ''' trimmed column 2 of each row is searched for enderecoX, and matching rows are imported into
    ''' a schema-only Clone that becomes the new dSetPesquisar.
    ''' </summary>
    Private Sub PesquisarEndereco(ByVal enderecoX As String)

        If (dSetClienteFornecedor.Tables.Count > 0) Then
            If (dSetClienteFornecedor.Tables(0).Rows.Count > 0) Then
            Else
                MsgBox("Não há clientes e fornecedores cadastrados.", _
                       MsgBoxStyle.Information, "Sem cadastro...")
                Exit Sub

            End If
        Else
            MsgBox("Não há clientes e fornecedores cadastrados.", _
                       MsgBoxStyle.Information, "Sem cadastro...")
            Exit Sub
        End If

        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        'cria esquema
        dSetPesquisar = dSetClienteFornecedor.Clone()
        ''importar linhas do dSetClienteFornecedor
        Dim linhaDoBanco As Integer
        For linhaDoBanco = 0 To dSetClienteFornecedor.Tables(0).Rows.Count - 1
            Dim strEnderecoX As String = String.Empty
            ' If reading column 2 throws, the address stays empty and the row is skipped.
            Try
                strEnderecoX = Trim(dSetClienteFornecedor.Tables(0).Rows(linhaDoBanco).Item(2).ToString)
            Catch ex As Exception

            End Try
            Dim posicao As Integer = 0
            ' InStr returns the 1-based position, or 0 when not found: "rua" in "Rua das Flores"
            ' gives 1, and in "Av. Brasil" it gives 0. A DBNull address reads as "" and gives 0.
            ' An empty enderecoX would give 1 for every non-empty address, but btnPesquisar_Click
            ' rejects blank input.
            posicao = InStr(strEnderecoX, enderecoX, CompareMethod.Text)
            If posicao > 0 Then
                If dSetClienteFornecedor.Tables(0).Rows(linhaDoBanco).Item(2) IsNot DBNull.Value Then
                    ' ImportRow copies the row's values and row state into the clone's table. The
                    ' source row stays in dSetClienteFornecedor.
                    dSetPesquisar.Tables(0).ImportRow(dSetClienteFornecedor.Tables(0).Rows(linhaDoBanco))
                End If
            End If
        Next
        ' With no match the method exits before rebinding. dSetPesquisar is now the empty clone,
        ' but the grid keeps whatever it was bound to before, and that old table's rows were not
        ' cleared.
        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then

            Else
                MsgBox("Nada encontrado: pesquisa pelo ENDEREÇO.", _
                       MsgBoxStyle.Information, "Sem resultados...")
                Exit Sub
            End If

        Else
            MsgBox("Nada encontrado: pesquisa pelo ENDEREÇO.", _
                       MsgBoxStyle.Information, "Sem resultados...")
            Exit Sub
        End If

        dgvPesquisar.DataSource = dSetPesquisar.Tables(0)

        lblTitulo.Text = "Pesquisa pelo ENDEREÇO - encontrados:"

        Call ConfigurarGrid()


    End Sub

    ''' <summary>
    ''' Draws from dSetCliente instead, refilling it through Preencher_dSetCliente when it has no
    ''' table or no rows. It matches the untrimmed column 2, shows no messages, does not run
    ''' ConfigurarGrid, and binds the grid even when nothing matched.
    ''' </summary>
    Private Sub PesquisarEndereco_OLD(ByVal enderecoX As String)

        'verificar se há dados em dSetCliente
        Dim Vazio As Boolean
        If (dSetCliente.Tables.Count > 0) Then
            If (dSetCliente.Tables(0).Rows.Count > 0) Then
            Else
                Vazio = True
            End If
        Else
            Vazio = True
        End If

        If Vazio = True Then Call Preencher_dSetCliente()


        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        dgvPesquisar.DataSource = Nothing


        'cria esquema
        dSetPesquisar = dSetCliente.Clone()
        ''importar linhas do dSetCliente
        Dim linhaDoBanco As Integer
        ' If the refill still leaves dSetCliente without a table, this access throws to the
        ' caller.
        For linhaDoBanco = 0 To dSetCliente.Tables(0).Rows.Count - 1
            Dim strEnderecoX As String = String.Empty
            Try
                strEnderecoX = dSetCliente.Tables(0).Rows(linhaDoBanco).Item(2).ToString
            Catch ex As Exception

            End Try
            Dim posicao As Integer = 0

            posicao = InStr(strEnderecoX, enderecoX, CompareMethod.Text)
            If posicao > 0 Then
                If dSetCliente.Tables(0).Rows(linhaDoBanco).Item(2) IsNot DBNull.Value Then
                    dSetPesquisar.Tables(0).ImportRow(dSetCliente.Tables(0).Rows(linhaDoBanco))
                End If
            End If
        Next

        dgvPesquisar.DataSource = dSetPesquisar.Tables(0)


    End Sub

    ''' <summary>
    ''' Same flow as PesquisarEndereco over column 1, with its own messages and title. There is no
    ''' DBNull test here, but a DBNull name reads as "" and so never matches a non-empty nomeX.
    ''' </summary>
    Private Sub PesquisarNome(ByVal nomeX As String)

        If (dSetClienteFornecedor.Tables.Count > 0) Then
            If (dSetClienteFornecedor.Tables(0).Rows.Count > 0) Then
            Else
                MsgBox("Não há clientes e fornecedores cadastrados.", _
                       MsgBoxStyle.Information, "Sem cadastro...")
                Exit Sub

            End If
        Else
            MsgBox("Não há clientes e fornecedores cadastrados.", _
                       MsgBoxStyle.Information, "Sem cadastro...")
            Exit Sub
        End If

        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        'cria esquema
        dSetPesquisar = dSetClienteFornecedor.Clone()
        ''importar linhas do dSetClienteFornecedor
        Dim linhaDoBanco As Integer
        For linhaDoBanco = 0 To dSetClienteFornecedor.Tables(0).Rows.Count - 1
            Dim strNomeX As String = String.Empty
            Try
                strNomeX = Trim(dSetClienteFornecedor.Tables(0).Rows(linhaDoBanco).Item(1).ToString)
            Catch ex As Exception

            End Try
            Dim posicao As Integer = 0

            posicao = InStr(strNomeX, nomeX, CompareMethod.Text)
            If posicao > 0 Then
                dSetPesquisar.Tables(0).ImportRow(dSetClienteFornecedor.Tables(0).Rows(linhaDoBanco))
            End If
        Next
        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then

            Else
                MsgBox("Nada encontrado: pesquisa pelo NOME.", _
                       MsgBoxStyle.Information, "Sem resultados...")
                Exit Sub
            End If

        Else
            MsgBox("Nada encontrado: pesquisa pelo NOME.", _
                       MsgBoxStyle.Information, "Sem resultados...")
            Exit Sub
        End If

        dgvPesquisar.DataSource = dSetPesquisar.Tables(0)

        lblTitulo.Text = "Pesquisa pelo NOME - registros encontrados:"

        Call ConfigurarGrid()


    End Sub


    ''' <summary>
    ''' Counterpart of PesquisarEndereco_OLD for column 1, with the same refill of dSetCliente and
    ''' no messages or layout.
    ''' </summary>
    Private Sub PesquisarNome_OLD(ByVal nomeX As String)

        'verificar se há dados em dSetCliente
        Dim Vazio As Boolean
        If (dSetCliente.Tables.Count > 0) Then
            If (dSetCliente.Tables(0).Rows.Count > 0) Then
            Else
                Vazio = True
            End If
        Else
            Vazio = True
        End If

        If Vazio = True Then Call Preencher_dSetCliente()


        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        dgvPesquisar.DataSource = Nothing

        'cria esquema
        dSetPesquisar = dSetCliente.Clone()
        ''importar linhas do dSetCliente
        Dim linhaDoBanco As Integer
        For linhaDoBanco = 0 To dSetCliente.Tables(0).Rows.Count - 1
            Dim strNomeX As String = String.Empty
            Try
                strNomeX = dSetCliente.Tables(0).Rows(linhaDoBanco).Item(1).ToString
            Catch ex As Exception

            End Try
            Dim posicao As Integer = 0

            posicao = InStr(strNomeX, nomeX, CompareMethod.Text)
            If posicao > 0 Then
                If dSetCliente.Tables(0).Rows(linhaDoBanco).Item(1) IsNot DBNull.Value Then
                    dSetPesquisar.Tables(0).ImportRow(dSetCliente.Tables(0).Rows(linhaDoBanco))
                End If
            End If
        Next

        dgvPesquisar.DataSource = dSetPesquisar.Tables(0)

    End Sub

    ''' <summary>
    ''' On Enter in the search box, focus moves to btnPesquisar and the key is marked handled. Other
    ''' keys are untouched.
    ''' </summary>
    Private Sub txtTexto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTexto.KeyDown
        Select Case e.KeyCode
            Case Is = Keys.Enter

                btnPesquisar.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Works like btnPCep_Click, tinting columns 9, 10 and 12 together.
    ''' </summary>
    Private Sub btnPtexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.lblTitulo.Text = String.Empty
        Me.lblDica.Visible = False

        Me.lblTitulo.Text = "Pesquisar Comentário, Email, Diário"
        Me.lblDica.Visible = True

        ConfigurarGrid()
        dgvPesquisar.ClearSelection()

        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then
                dgvPesquisar.Columns(9).DefaultCellStyle.BackColor = Color.LightBlue
                dgvPesquisar.Columns(10).DefaultCellStyle.BackColor = Color.LightBlue
                dgvPesquisar.Columns(12).DefaultCellStyle.BackColor = Color.LightBlue
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same flow as PesquisarEndereco over column 9 only, with the comment messages and title.
    ''' </summary>
    Private Sub PesquisarComentario(ByVal comentarioX As String)

        If (dSetClienteFornecedor.Tables.Count > 0) Then
            If (dSetClienteFornecedor.Tables(0).Rows.Count > 0) Then
            Else
                MsgBox("Não há clientes e fornecedores cadastrados.", _
                       MsgBoxStyle.Information, "Sem cadastro...")
                Exit Sub

            End If
        Else
            MsgBox("Não há clientes e fornecedores cadastrados.", _
                       MsgBoxStyle.Information, "Sem cadastro...")
            Exit Sub
        End If

        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        'cria esquema
        dSetPesquisar = dSetClienteFornecedor.Clone()
        ''importar linhas do dSetClienteFornecedor
        Dim linhaDoBanco As Integer
        For linhaDoBanco = 0 To dSetClienteFornecedor.Tables(0).Rows.Count - 1
            Dim strComentarioX As String = String.Empty
            Try
                strComentarioX = Trim(dSetClienteFornecedor.Tables(0).Rows(linhaDoBanco).Item(9).ToString)
            Catch ex As Exception

            End Try
            Dim posicao As Integer = 0
            posicao = InStr(strComentarioX, comentarioX, CompareMethod.Text)
            If posicao > 0 Then
                If dSetClienteFornecedor.Tables(0).Rows(linhaDoBanco).Item(9) IsNot DBNull.Value Then
                    dSetPesquisar.Tables(0).ImportRow(dSetClienteFornecedor.Tables(0).Rows(linhaDoBanco))
                End If
            End If
        Next
        If dSetPesquisar.Tables.Count > 0 Then
            If dSetPesquisar.Tables(0).Rows.Count > 0 Then

            Else
                MsgBox("Nada encontrado: pesquisa nos COMENTÁRIOS.", _
                       MsgBoxStyle.Information, "Sem resultados...")
                Exit Sub
            End If

        Else
            MsgBox("Nada encontrado: pesquisa nos COMENTÁRIOS.", _
                       MsgBoxStyle.Information, "Sem resultados...")
            Exit Sub
        End If
        dgvPesquisar.DataSource = dSetPesquisar.Tables(0)

        lblTitulo.Text = "Pesquisa nos COMENTÁRIOS - encontrados:"

        Call ConfigurarGrid()


    End Sub
    Private Sub PesquisarTexto_OLD(ByVal textoX As String)

        'verificar se há dados em dSetCliente
        Dim Vazio As Boolean
        If (dSetCliente.Tables.Count > 0) Then
            If (dSetCliente.Tables(0).Rows.Count > 0) Then
            Else
                Vazio = True
            End If
        Else
            Vazio = True
        End If

        ' The refill runs only when dSetCliente has no table or no rows. Otherwise rows already
        ' loaded are searched as they are.
        If Vazio = True Then Call Preencher_dSetCliente()


        If dSetPesquisar.Tables.Count > 0 Then
            dSetPesquisar.Tables.Clear()
        End If

        dgvPesquisar.DataSource = Nothing

        'cria esquema
        dSetPesquisar = dSetCliente.Clone()
        ''importar linhas do dSetCliente
        Dim linhaDoBanco As Integer
        For linhaDoBanco = 0 To dSetCliente.Tables(0).Rows.Count - 1
            Dim strTextoX As String = String.Empty
            If dSetCliente.Tables(0).Rows(linhaDoBanco).Item(9) IsNot DBNull.Value Then
                strTextoX = dSetCliente.Tables(0).Rows(linhaDoBanco).Item(9).ToString
            End If
            If dSetCliente.Tables(0).Rows(linhaDoBanco).Item(10) IsNot DBNull.Value Then
                strTextoX &= " " & dSetCliente.Tables(0).Rows(linhaDoBanco).Item(10).ToString
            End If
            If dSetCliente.Tables(0).Rows(linhaDoBanco).Item(12) IsNot DBNull.Value Then
                strTextoX &= " " & dSetCliente.Tables(0).Rows(linhaDoBanco).Item(12).ToString
            End If
            Dim posicao As Integer = 0

            posicao = InStr(strTextoX, textoX, CompareMethod.Text)

            If posicao > 0 Then

                dSetPesquisar.Tables(0).ImportRow(dSetCliente.Tables(0).Rows(linhaDoBanco))
            End If
        Next

        dgvPesquisar.DataSource = dSetPesquisar.Tables(0)
    End Sub

    Private Sub txtCpf_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Is = Keys.Enter
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Blank or all-space text puts the focus back in the box and runs nothing. Otherwise the
    ''' trimmed text goes to the search picked by the radio buttons, so " ana " is searched as
    ''' "ana". The three checks are separate Ifs, and each checked button runs its own search in
    ''' turn.
    ''' </summary>
    Private Sub btnPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisar.Click

        If Trim(txtTexto.Text).Length = 0 Then
            txtTexto.Focus()
            txtTexto.SelectionStart = 0
            Exit Sub
        End If

        If rbNome.Checked = True Then
            Call PesquisarNome(Trim(txtTexto.Text))
        End If
        If rbEndereco.Checked = True Then
            Call PesquisarEndereco(Trim(txtTexto.Text))
        End If
        If rbComentario.Checked = True Then
            Call PesquisarComentario(Trim(txtTexto.Text))
        End If

    End Sub


    ''' <summary>
    ''' Rewrites column 13 of the shared dSetClienteFornecedor in place. "F" becomes "FORNECEDOR",
    ''' and anything else, DBNull included, becomes an empty string; under Option Compare Text "f"
    ''' also counts as "F". A second pass over the same rows turns "FORNECEDOR" into "", so the load
    ''' handler runs it right after Preencher_dSetCliente_dSetFornecedor.
    ''' </summary>
    Private Sub Substituir_CliFor()

        Dim intLinha As Integer
        ' Table 0 must exist, because this read is outside the Try and a missing table throws to
        ' the caller. Errors inside the loop skip only that row, which keeps its value.
        Dim conta As Integer = dSetClienteFornecedor.Tables(0).Rows.Count
        For intLinha = 0 To conta - 1

            Try
                If dSetClienteFornecedor.Tables(0).Rows(intLinha).Item(13).ToString = "F" Then
                    dSetClienteFornecedor.Tables(0).Rows(intLinha).Item(13) = "FORNECEDOR"
                Else
                    dSetClienteFornecedor.Tables(0).Rows(intLinha).Item(13) = ""
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Restores the full list from the shared set without a database round trip. It shows the data
    ''' as of the last load, including the rewritten column 13, and Copy keeps the shared set
    ''' separate from the grid's set.
    ''' </summary>
    Private Sub btnListar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListar.Click
        If dSetPesquisar.Tables.Count > 0 Then
            Call dSetPesquisar.Tables.Clear()
        End If
        dSetPesquisar = dSetClienteFornecedor.Copy()
        dgvPesquisar.DataSource = dSetPesquisar.Tables(0)

        ConfigurarGrid()
    End Sub
End Class
