' Edits, saves, deletes and prints sale (VENDA), payment (PAGAMENTO) or free-form (AVULSO)
' receipts for the current client, using shared variables such as intIdCliente, intIdRecibo,
' intNumRecibo and the company and client names. Load either fills the form from a row of
' dSetRecibo or numbers a new receipt from the last one in the database. Typing then marks the
' receipt as changed, and Save inserts or updates the Firebird Recibo table, storing the body as
' RTF bytes. Printing fills arrRecibo and dSetTotais and opens frmRelatorio, while a PrintPage
' handler lays out a slip from dSetRelatorio and dSetTotais. Option Compare Text makes the string
' comparisons with = in this class ignore case, including the control names and the T/F type flag.
Option Compare Text
Public Class frmRecibo
    ' Preparar o recibo para ser impresso.
    ' Usuario pode entrar com dados direto ou informar o tipo de recibo a ser gerado, de acordo com 
    ' o cliente selecionado e as opções das caixas de texto do tipo VENDA ou PAGAMENTO.
    ' Usuario pode informar a data desejada.
    ' Usuario pode entrar o local emitido, subentende-se o local de pagamento/recebimento.
    ' Numeração de recibos será sequencial. 


    Public dSetVendaOuPagamento As New DataSet
    Public dSetReciboXml As New DataSet
    ''' <summary>
    ''' In PrintDocumentRecibo_PrintPage, strEmitente is a local variable of the same name that
    ''' hides this field; that handler fills its local from txtEmitente.
    ''' </summary>
    Public strLocal, strEmitente As String
    ''' <summary>
    ''' Reset to False at the start of every txtValor_KeyDown, so it only ever describes the key
    ''' being typed now.
    ''' </summary>
    Public nonNumberEntered As Boolean
    Public printFiscal As Boolean
    ''' <summary>
    ''' Filled once at Load by FormatarCpfCnpj_ClienteEmpresa. It holds either a single space or the
    ''' document wrapped as " CPF-... ", with spaces on both sides, so it can be appended straight
    ''' after a name.
    ''' </summary>
    Private cpfCliente As String = String.Empty
    ''' <summary>
    ''' Company counterpart of cpfCliente, built from strCnpjEmpresa by the same rules.
    ''' </summary>
    Private cpfEmpresa As String = String.Empty

    ''' <summary>
    ''' Tab moves from txtRecebiDe to txtLocal, txtDia, txtEmitente and then the normal print
    ''' button, whatever TabIndex says. Returning True tells WinForms the key was consumed. The
    ''' forward flag is passed on only for other controls, so Shift+Tab in these fields still moves
    ''' forward.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        ' Sobreponde o comportamento de troca de foco do controle.
        ' Forçando uma sequencia não estabelecida pela propriedade TabIndex
        If txtRecebiDe.Focused Then
            txtLocal.Focus()
            Return True
        ElseIf txtLocal.Focused Then
            txtDia.Focus()
            Return True
        ElseIf txtDia.Focused Then
            txtEmitente.Focus()
            Return True
        ElseIf txtEmitente.Focused Then
            btnImpNormal.Focus()
            Return True
        ElseIf btnImpNormal.Focused Then
            ' On either print button, Tab acts as a click, so tabbing through the fields ends by
            ' printing.
            btnImpNormal.PerformClick()
            Return True
        ElseIf btnImpFiscal.Focused Then
            btnImpFiscal.PerformClick()
            Return True
        Else
            ' Any other focused control keeps the standard TabIndex order.
            Return MyBase.ProcessTabKey(forward)
        End If
    End Function
    Private Sub frmRecibo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles Me.FormClosing
        ' The enabled state of btnSalvarRecibo serves as the dirty flag. rchRecibo_TextChanged
        ' turns it on when the user edits, and saving, loading or starting a new receipt turn it
        ' off.
        Dim resp As MsgBoxResult
        ' Confirmar saida com/sem gravar o recibo do cliente tipo de acordo com
        ' inserção manual no controle.
        ' Caso seja do tipo PAGAMENTO EFETUADO pela empresa ao cliente, deve-se sempre imprimir o recibo
        ' como garantia da quitação (de maneira nenhuma gravado prá sempre, apenas uma 2a. via).
        If btnSalvarRecibo.Enabled Then
            resp = MsgBox("Sair SEM SALVAR..." & vbCrLf _
                          & "As modificações no recibo serão perdidas." & vbCrLf _
                          & "Sair mesmo assim??", _
                          MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, _
                          "Recibo foi modificado...")
            ' Setting e.Cancel keeps the form open with its edits. No is the default button, so
            ' pressing Enter does not discard the work.
            If resp = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Reached when nothing is pending or the user confirmed, so any edits are dropped without
        ' a database write.
        Me.Dispose()

    End Sub
    Private Sub frmRecibo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles MyBase.Load
        ' Preencher GR com o dados a serem impressos ou copiados/colados num documento nativo.
        FormatarCpfCnpj_ClienteEmpresa()
        ' The CPF/CNPJ strings are built first so that both branches, and printing later, find
        ' them ready. When a receipt was picked in the list, its stored row is shown instead.
        ' reciboSelecionado is cleared only afterwards, because the TextChanged handlers check it
        ' and must ignore the values Preencher_ReciboSelecionado writes into the boxes.
        If reciboSelecionado Then
            Preencher_ReciboSelecionado(intIdRecibo)
            reciboSelecionado = False
            formLoading = False
            Exit Sub
        End If
        '
        If intIdCliente < 0 Then
            ' A negative client id means no client is selected, so there is nothing to issue a
            ' receipt for.
            Me.Close()
            Exit Sub
        End If
        ' Obter MAX do recibo previamente impresso.
        intMaxNumRecibo = Obter_UltimoNumeroRecibo()
        ' -1 marks a failed lookup, and the form stays open without a new number.
        If intMaxNumRecibo = -1 Then Exit Sub
        ' Numbering is sequential: if the highest stored number is 41, this receipt is offered as
        ' 42. SalvarNovoRecibo writes this value when the receipt is saved.
        intNumRecibo = intMaxNumRecibo + 1
        ' Only a brand-new receipt (id -1) gets the VENDA defaults.
        If intIdRecibo = -1 Then ' Incluir novo recibo de VENDA ou PAGAMENTO
            IniciarReciboVenda()
        End If
        ' Clearing formLoading last means rchRecibo_TextChanged starts tracking edits only after
        ' every control holds its initial value.
        formLoading = False
    End Sub
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnCancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Splits the amount into whole reais and rounded centavos, then joins the words from
    ''' InteiroPorExtenso and DecimalPorExtenso. Example: 1234.56 gives cent 56 and number 1234,
    ''' producing "Mil, Duzentos e Trinta e Quatro ... Reais e Cinquenta e Seis ... Centavos"; each
    ''' piece carries its own trailing spaces. Exactly one real uses the singular "Hum Real". Any
    ''' exception yields an empty string, which btnImpNormal_Click then places inside the
    ''' parentheses.
    ''' </summary>
    Public Function NumeroToExtenso(ByVal number As Decimal) As String
        Dim cent As Integer
        Try
            ' Proteção para nro zero...
            If number = 0 Then
                NumeroToExtenso = "Zero Reais"
                Exit Function
            End If
            ' Não faz sentido nro de dois Decimal 
            cent = Convert.ToInt32(Decimal.Round((number - Int(number)) * 100, MidpointRounding.ToEven))
            number = Int(number)
            If cent > 0 Then
                If number = 1 Then
                    NumeroToExtenso = "Hum Real e " & DecimalPorExtenso(Convert.ToByte(cent)) & "Centavos"
                ElseIf number = 0 Then
                    ' Amounts below one real print only the centavos words; for 0.40, cent is 40
                    ' and number is 0, giving "Quarenta Centavos".
                    NumeroToExtenso = DecimalPorExtenso(Convert.ToByte(cent)) & "Centavos"
                Else
                    NumeroToExtenso = InteiroPorExtenso(number) & "Reais e " & DecimalPorExtenso(Convert.ToByte(cent)) & "Centavos"
                End If
            Else
                If number = 1 Then
                    NumeroToExtenso = "Hum Real"
                Else
                    NumeroToExtenso = InteiroPorExtenso(number) & "Reais"
                End If
            End If
        Catch ex As Exception
            NumeroToExtenso = ""
        End Try
    End Function
    ''' <summary>
    ''' Writes 0 to 99 in words for the centavos; 0 and anything above 99 return an empty string.
    ''' Values 1 to 19 come straight from the 19-entry table and round tens from the 8-entry table.
    ''' Other values recurse for the units digit: 56 gives "Cinquenta" &amp; " e " &amp; "Seis ".
    ''' </summary>
    Public Function DecimalPorExtenso(ByVal number As Byte) As String
        Dim vetUnidades(), vetDezenas() As String
        Try
            Select Case number

                Case 0 : Return ""
                Case 1 To 19
                    vetUnidades = New String() {"Um", "Dois", "Três", "Quatro", "Cinco", _
                                                "Seis", "Sete", "Oito", "Nove", "Dez", _
                                                "Onze", "Doze", "Treze", "Quatorze", "Quinze", _
                                                "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    Return vetUnidades(number - 1) & " "
                Case 20 To 99
                    vetDezenas = New String() {"Vinte", "Trinta", "Quarenta", "Cinquenta", _
                                                "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    If number Mod 10 = 0 Then
                        ' The index number\10-2 maps 20 to 0 ("Vinte") and 90 to 7 ("Noventa").
                        Return vetDezenas(number \ 10 - 2) & " "
                    Else
                        Return vetDezenas(number \ 10 - 2) & " e " _
                               & DecimalPorExtenso(Convert.ToByte(number Mod 10)) & " "
                    End If
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Works recursively: each band writes its leading part by calling itself on the quotient, then
    ''' joins the remainder with " e " when it is 100 or less and with ", " otherwise. Example: 2100
    ''' gives "Dois " &amp; "Mil e " &amp; "Cem ", while 2150 takes the comma: "Dois Mil, Cento e
    ''' Cinquenta". Negative input gets a leading "-", zero gives an empty string, and any exception
    ''' returns an empty string.
    ''' </summary>
    Public Function InteiroPorExtenso(ByVal number As Decimal) As String
        ' As regras utilizadas na criação desta função são encontradas na Lei 8.692/93 
        ' sobre a grafia dos números por extenso.
        Dim temp1 As Decimal = Nothing
        Dim temp2 As Decimal = Nothing
        Dim temp3 As Decimal = Nothing
        Dim temp4 As Decimal = Nothing
        Dim temp5 As Decimal = Nothing
        Dim temp6 As Decimal = Nothing
        Try
            number = Int(number) ' Ignora números com parte fracional
            Select Case number
                Case Is < 0
                    Return "-" & InteiroPorExtenso(-1 * number)
                Case 0
                    Return ""
                Case 1 To 19
                    Dim vetUnidades() As String = _
                        New String() {"Um", "Dois", "Três", "Quatro", "Cinco", _
                                      "Seis", "Sete", "Oito", "Nove", "Dez", _
                                      "Onze", "Doze", "Treze", "Quatorze", "Quinze", _
                                      "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    Return vetUnidades(number - 1) & " "
                Case 20 To 99
                    Dim vetDezenas() As String = _
                        New String() {"Vinte", "Trinta", "Quarenta", "Cinquenta", _
                                      "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    If number Mod 10 = 0 Then
                        Return vetDezenas(CInt(number) \ 10 - 2) & " "
                    Else
                        Return vetDezenas(CInt(number) \ 10 - 2) & " e " _
                          & InteiroPorExtenso(number Mod 10) & " "
                    End If
                ' 100 on its own is "Cem"; 101 to 199 use "Cento" from the table.
                Case 100
                    Return "Cem "
                Case 101 To 999
                    Dim vetCentenas() As String = _
                      New String() {"Cento", "Duzentos", "Trezentos", "Quatrocentos", _
                                     "Quinhentos", "Seiscentos", "Setecentos", "Oitocentos", _
                                    "Novecentos"}
                    ' CInt(number)\100-1 picks the hundreds word. For 345 the index is 2, giving
                    ' "Trezentos", followed by " e " and the words for 45.
                    If number Mod 100 = 0 Then
                        Return vetCentenas(CInt(number) \ 100 - 1) & " "
                    Else
                        Return vetCentenas(CInt(number) \ 100 - 1) & " e " & InteiroPorExtenso(number Mod 100)
                    End If
                ' 1000 to 1999 write "Mil" without a leading "Um"; remainders up to 100 join with
                ' " e ", larger ones with ", ".
                Case 1000 To 1999
                    temp1 = number Mod 1000
                    If temp1 = 0 Then
                        Return "Mil "
                    ElseIf temp1 <= 100 Then
                        Return "Mil e " & InteiroPorExtenso(number Mod 1000)
                    Else ' INICIO ELSE
                        Return "Mil, " & InteiroPorExtenso(number Mod 1000)
                    End If
                ' From 2000 up, the thousands take their multiplier from a recursive call on
                ' number\1000. For 345678 this gives "Trezentos e Quarenta e Cinco ... Mil,
                ' Seiscentos e Setenta e Oito".
                Case 2000 To 999999
                    temp2 = number Mod 1000
                    If temp2 = 0 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000) & "Mil "
                    ElseIf temp2 <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000) & "Mil e " & InteiroPorExtenso(number Mod 1000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000) & "Mil, " & InteiroPorExtenso(number Mod 1000)
                    End If ' Fim do Bloco IF <= 100
                ' This band uses the singular Milhão, and an exact million is written "Hum
                ' Milhão".
                Case 1000000 To 1999999
                    temp3 = number Mod 1000000
                    If temp3 = 0 Then
                        Return "Hum Milhão "
                    ElseIf temp3 <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & "Milhão e " & InteiroPorExtenso(number Mod 1000000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & "Milhão, " & InteiroPorExtenso(number Mod 1000000)
                    End If
                ' Plural Milhões, with the count of millions recursed. For 3000050 the remainder
                ' 50 is 100 or less, giving "Três Milhões e Cinquenta".
                Case 2000000 To 999999999
                    temp4 = number Mod 1000000
                    If temp4 = 0 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & "Milhões "
                    ElseIf temp4 <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & "Milhões e " _
                               & InteiroPorExtenso(number Mod 1000000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000000) & "Milhões, " _
                               & InteiroPorExtenso(number Mod 1000000)
                    End If
                ' Billions follow the same pattern with the divisor 1000000000: singular Bilhão in
                ' this band, plural Bilhões above it.
                Case 1000000000 To 1999999999
                    temp5 = number Mod 1000000000
                    If temp5 = 0 Then
                        Return "Hum Bilhão "
                    ElseIf temp5 <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & "Bilhão e " _
                               & InteiroPorExtenso(number Mod 1000000000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & "Bilhão, " _
                               & InteiroPorExtenso(number Mod 1000000000)
                    End If
                Case Else
                    temp6 = number Mod 1000000000
                    If temp6 = 0 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & "Bilhões "
                    ElseIf temp6 <= 100 Then
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & "Bilhões e " _
                               & InteiroPorExtenso(number Mod 1000000000)
                    Else
                        Return InteiroPorExtenso(CInt(number) \ 1000000000) & "Bilhões, " _
                               & InteiroPorExtenso(number Mod 1000000000)
                    End If ' Fim IF Principal
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the Totais table of dSetTotais as label/value string pairs taken from the screen.
    ''' It has one row when the discount is zero or cannot be parsed, and three rows (value,
    ''' discount, total) otherwise. PrintDocumentRecibo_PrintPage tells the two layouts apart by
    ''' that row count, so the counts must stay 1 and 3.
    ''' </summary>
    Private Sub Preencher_dSetTotais()
        ' Preencher objeto dSetTotais
        Dim strColumn1, strColumn2 As DataColumn
        Dim desconto As Decimal
        ' Clearing the existing tables first means repeated prints never stack a second Totais
        ' table.
        If dSetTotais.Tables.Count > 0 Then dSetTotais.Tables.Clear()
        dSetTotais.Tables.Add("Totais")
        strColumn1 = dSetTotais.Tables(0).Columns.Add("Nome", Type.GetType("System.String"))
        strColumn2 = dSetTotais.Tables(0).Columns.Add("Valor", Type.GetType("System.String"))
        '
        ' Se não houver desconto, coloca apenas o total, com label= Total...
        '
        desconto = 0
        ' TryParse leaves desconto at 0 for empty or non-numeric text, which selects the
        ' single-row layout.
        Decimal.TryParse(Trim(txtDesconto.Text), desconto)
        If desconto = 0 Then
            dSetTotais.Tables(0).Rows.Add(New Object() {"Total...", lblTotal.Text})
        Else ' Se houver desconto, coloca todos os dados...
            dSetTotais.Tables(0).Rows.Add(New Object() {"  Valor...", txtValor.Text})
            dSetTotais.Tables(0).Rows.Add(New Object() {"Desconto..", txtDesconto.Text})
            dSetTotais.Tables(0).Rows.Add(New Object() {"  Total...", lblTotal.Text})
        End If
    End Sub
    ''' <summary>
    ''' Digits enter from the right, so a click always puts the caret at the end of the text.
    ''' </summary>
    Private Sub txtValor_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtValor.Click
        ' Posicionar sempre após o ultimo digito do numero 
        CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
    End Sub
    ''' <summary>
    ''' Sorts the key before KeyPress runs. Digits and Backspace go on to txtValor_KeyPress, Enter
    ''' and Tab pass untouched, and every other key is marked to be discarded.
    ''' </summary>
    Private Sub txtValor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtValor.KeyDown
        ' Setting e.Handled in KeyDown does not stop the KeyPress that follows. nonNumberEntered
        ' carries the decision over, and txtValor_KeyPress discards the key whenever it is set.
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Keys.Enter
                Exit Sub
            Case Keys.Back
                ' With the whole text selected, Backspace resets the amount to 0,00 at once and
                ' blocks the KeyPress, so the value is not shortened a second time.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                End If
            Case Keys.D0 To Keys.D9
                ' Typing a digit over a full selection clears the box, so the new value starts
                ' from that digit alone.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If
            ' Numeric keypad digits get the same treatment. Their KeyPress still carries the
            ' characters '0' to '9', so the D0 to D9 branch there handles them.
            Case Keys.NumPad0 To Keys.NumPad9
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If
            Case Keys.Tab
                Exit Sub
            Case Else
                nonNumberEntered = True
                e.Handled = True
        End Select

    End Sub
    ''' <summary>
    ''' Keeps txtValor as a two-decimal amount typed from the right: each accepted key turns the
    ''' digits into a whole number of centavos, divides by 100 and reformats. The cases compare the
    ''' character code with Keys values because Back (8), Enter (13) and D0 to D9 (48 to 57) equal
    ''' the codes of backspace, carriage return and '0' to '9'.
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtValor.KeyPress
        Dim str1, strSemDigitos As String
        Dim inputX As String
        Dim longNum As Long
        Dim fractValue As Double
        If nonNumberEntered = True Then
            e.Handled = True ' Se não precisar de rotina de tratamento
            Exit Sub
        End If
        Select Case AscW(e.KeyChar)
            Case Keys.Back
                str1 = Trim(CType(sender, TextBox).Text)
                strSemDigitos = RetiraFormatacao(str1) ' Obter apenas os digitos válidos
                ' Dropping the last digit shifts the value one place to the right: digits 1234
                ' (12.34) become 123, shown as 1.23.
                strSemDigitos = strSemDigitos.Remove(strSemDigitos.Length - 1, 1) ' remove último digito
                longNum = Int64.Parse(strSemDigitos)
                fractValue = longNum / 100
                CType(sender, TextBox).Text = Format(fractValue, "###,###,##0.00")
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1 ' todos separadores utilizado...
                e.Handled = True

            Case Keys.Enter
                txtLocal.Focus()
                e.Handled = True
            Case Keys.D0 To Keys.D9
                Dim cX As Char
                Dim numeroStr As String
                Dim fdVal As Double
                cX = e.KeyChar
                numeroStr = Trim(CType(sender, TextBox).Text)
                ' The result of InsereDigito is read as centavos, so if it returns 12345 the box
                ' shows 123.45.
                inputX = InsereDigito(cX, numeroStr)
                Try
                    ' If the result is not numeric or is too long for Int64, the conversion
                    ' throws; the key is then ignored and the box keeps its value.
                    fdVal = Convert.ToInt64(inputX) / 100
                Catch ex As Exception
                    e.Handled = True
                    Exit Sub
                End Try
                CType(sender, TextBox).Text = Format(fdVal, "###,###,##0.00")
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1 ' todos separadores utilizado...
                e.Handled = True

            ' Any other character that KeyDown did not already block is swallowed here, so only
            ' the digit and Backspace branches ever change the text.
            Case Else
                ' Move o caret. para o fim do texto no objeto.
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1 ' todos separadores utilizado...
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Both amount boxes share this handler, so lblTotal follows every change to either the value
    ''' or the discount.
    ''' </summary>
    Private Sub txtDesconto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtValor.TextChanged, txtDesconto.TextChanged
        Calcular_Desconto_Total()
    End Sub
    ''' <summary>
    ''' lblTotal is the value minus the discount: 100,00 with a discount of 15,50 gives 84,50.
    ''' </summary>
    Private Sub Calcular_Desconto_Total()
        Dim total, desconto As Decimal
        Dim res As Decimal
        ' Caso nao seja usado desconto, deixar por default = 0 e valorItem = total...
        total = 0
        desconto = 0
        res = 0
        Decimal.TryParse(txtValor.Text, total)
        Try
            ' Convert.ToDecimal throws on empty or non-numeric discount text. The box is then
            ' cleared and lblTotal keeps its previous value.
            desconto = Convert.ToDecimal(txtDesconto.Text)
        Catch ex As Exception
            txtDesconto.Text = ""
            Exit Sub
        End Try
        res = total - desconto
        lblTotal.Text = Format(res, "###,###,##0.00")
    End Sub
    ''' <summary>
    ''' Enter walks through the fields in the same order as ProcessTabKey: RecebiDe, Local, Dia,
    ''' Emitente, then the print button.
    ''' </summary>
    Private Sub txtRecebiDe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtRecebiDe.KeyPress
        Select Case AscW(e.KeyChar)
            Case Keys.Enter
                txtLocal.SelectionStart = 0
                txtLocal.Focus()
        End Select
    End Sub
    Private Sub txtLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtLocal.Click
        txtLocal.SelectionStart = 0
    End Sub
    Private Sub txtLocal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtLocal.KeyPress
        Select Case AscW(e.KeyChar)
            Case Keys.Enter
                txtDia.SelectionStart = 0
                txtDia.Focus()
        End Select
    End Sub
    Private Sub txtDia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtDia.KeyPress
        Select Case AscW(e.KeyChar)
            Case Keys.Enter
                txtEmitente.SelectionStart = 0
                txtEmitente.Focus()
        End Select
    End Sub
    Private Sub txtEmitente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles txtEmitente.KeyPress
        Select Case AscW(e.KeyChar)
            Case Keys.Enter
                btnImpNormal.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Checks the total and the date, then fills arrRecibo and dSetTotais and opens frmRelatorio
    ''' with ShowDialog. The values are all in place before the report form opens, and this form
    ''' stays blocked until it closes.
    ''' </summary>
    Private Sub btnImpNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnImpNormal.Click
        Dim texto As String
        Dim data As DateTime
        Dim mes, ano As Integer
        Dim strDia, strMes, strAno As String
        Dim valor As Decimal = 0
        Dim totalExtenso As String
        ' The check uses lblTotal, the amount after discount, so a discount equal to the value
        ' also blocks printing.
        Decimal.TryParse(lblTotal.Text, valor)
        If valor = 0 Then
            MsgBox("Preencher valor do recibo.", MsgBoxStyle.Information, "Valor...")
            Exit Sub
        End If
        Try
            ' Convert.ToDateTime parses with the current culture; on failure, focus returns to the
            ' date box.
            data = Convert.ToDateTime(txtDia.Text)
        Catch ex As Exception
            MsgBox("Corrija a data do recibo. Use o formato dd/mm/aaaa.)" _
                   , MsgBoxStyle.Information, "Corrigir dia...")
            txtDia.Focus()
            Exit Sub
        End Try
        texto = String.Empty
        texto &= Trim(txtRecebiDe.Text)
        ' The first values in slots 0 and 1 are replaced further down, by the full text and by
        ' place plus date. Slot 2 keeps the issuer's name.
        arrRecibo(0) = Trim(txtRecebiDe.Text)
        arrRecibo(1) = Trim(txtLocal.Text)
        arrRecibo(2) = Trim(txtEmitente.Text)

        ' The issuer line gets the issuer's document: the company's on VENDA and the client's on
        ' PAGAMENTO. AVULSO adds none.
        If rdVenda.Checked Then
            arrRecibo(2) &= vbCrLf & cpfEmpresa
        ElseIf rdPagamento.Checked Then
            arrRecibo(2) &= vbCrLf & cpfCliente
        End If
        ' Slot 3 holds the formatted total with the "R$-" prefix, and slot 4 is left empty.
        arrRecibo(3) = "R$-" & Trim(lblTotal.Text)
        arrRecibo(4) = String.Empty
        '
        'Montar string geral...
        '
        totalExtenso = NumeroToExtenso(valor)
        texto = "   Recebi de " & Trim(txtRecebiDe.Text)
        ' The payer's document follows the payer's name: the client's on VENDA and the company's
        ' on PAGAMENTO. cpfCliente and cpfEmpresa already carry the spaces around them.
        If rdVenda.Checked Then
            texto &= cpfCliente
        ElseIf rdPagamento.Checked Then
            texto &= cpfEmpresa
        End If
        texto &= " a importância de " _
                 & "R$-" & Trim(lblTotal.Text) _
                 & " (" & totalExtenso & ")  " _
                 & "referente ao descrito a seguir: "
        ' Concatenar todo o texto a seguir.
        texto &= vbCrLf & vbCrLf & rchRecibo.Text
        arrRecibo(0) = texto


        mes = data.Month
        ' arrNomeMes is indexed from zero, so Month - 1 picks the month's name.
        strMes = arrNomeMes(mes - 1)
        ' The day is padded to two digits, and the line is joined as "<local>, <dd> de <mês> de
        ' <ano>".
        strDia = Format(data.Day, "0#")
        strAno = Format(data.Year, "####")
        arrRecibo(1) = Trim(txtLocal.Text) & ", " & strDia & " de " & strMes & " de " & strAno
        ' Totals are rebuilt on every print, because the value and the discount may have changed
        ' since the last one.
        Preencher_dSetTotais()
        reportIndex = 97
        ' The report's receipt and client toolbar buttons are disabled before it opens.
        frmRelatorio.tstRecibo.Enabled = False
        frmRelatorio.tstCliente.Enabled = False
        frmRelatorio.ShowDialog()
    End Sub
    ''' <summary>
    ''' Lays out a one-page slip from top to bottom: issuer lines and a centred title, then the
    ''' payer, a dashed rule and a header. Each row of dSetRelatorio table 0 takes two lines,
    ''' followed by another rule and the totals from dSetTotais. The vertical position grows in rctY
    ''' by each line height, and widths come from the paper width less small side margins.
    ''' HasMorePages is never set, so the print job ends after this page.
    ''' </summary>
    Private Sub PrintDocumentRecibo_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
        Handles PrintDocumentRecibo.PrintPage
        Dim OpeningSymbol As New Font("Arial", 5)
        Dim DefaultFont As New Font("Arial", 7)
        Dim HeadingFont As New Font("Arial", 7, FontStyle.Bold)
        '
        Dim ptPage, szPrintableArea, szPrintableHeight, iyTopMargin As Integer
        Dim firstLineHeight, defaultLineHeight, heightTitle, indexDados As Integer
        Dim charsFit, linesFilled As Integer
        ' objetos graphicsPath a serem preenchidos...(retangulos...)
        Dim rtLine1, rtline2, rtlineTArea, rtFase, rtFloatTrajeto, rtNUsuario _
             , rtToday, rtTodayData, rtFIDate As RectangleF
        Dim astring As String
        Dim header, rnString, rcString As String
        ' break up the string into lines.Then cycle thru each line printing
        ' it at ever lower places on the page until we have a page full.
        Dim stringFormat As StringFormat
        Dim mSizefString, sSizeValorTotal As SizeF
        Dim RectSlip, RectCanhoto As Rectangle
        Dim Pen1 As New Pen(Brushes.Black)
        ' Constantes a serem definidas em funçãodo tamanho do texto, página, tamanho da fonte etc...
        ' Não é possível imprimir tudo na mesma linha dentro do RectangleF.
        Dim Ymax, Xmax, MarginY, MarginX, RectWidth, RectHeight, TextPosX, TextPosY, reciboWidth As Int32
        Dim linesPerPage, textWidth, textHeight, rctX, rctY, PosX, PosY, tamNome As Int32
        Dim strTemp, strDestinatario, strEmitente, strFraseTotal As String
        Dim heightRecibo, rectWidthEPos, rectWidthDest, rectHeightDest As Int32
        Dim rectPosX, rectPosXEPos, rectPosYDest, rectWidthTotalText, rectHeightTotalText As Int32
        ' Prevenir mudança no range de impressão. Campos podem estar fora dos margens...
        ' Não alterar as margens default do objeto impresso...
        Dim padding As New Printing.Margins(0, 0, 0, 0)
        ' Zero margins are written into DefaultPageSettings, so the printable width used below is
        ' the full paper width.
        PrintDocumentRecibo.DefaultPageSettings.Margins = padding
        With PrintDocumentRecibo.DefaultPageSettings
            szPrintableArea = .PaperSize.Width - .Margins.Left - .Margins.Right
            szPrintableHeight = .PaperSize.Height - .Margins.Bottom - .Margins.Top
            iyTopMargin = .Margins.Top
        End With
        ' Double results are rounded when converted to Int32. With a paper width of 827
        ' (hundredths of an inch), MarginX = 8, MarginY = 29 and reciboWidth = 827 - 8 - 29 = 790.
        MarginX = (0.01 * szPrintableArea) ' 2mm
        MarginY = (0.035 * szPrintableArea) ' 7mm
        reciboWidth = (szPrintableArea - MarginX - MarginY)
        ' constantes e fontes comuns a todo o objeto a ser impresso...
        strEmitente = Trim(txtEmitente.Text)
        strDestinatario = "strTelEmpresa"
        PosX = 0
        linesPerPage = 0
        ' Calculate the layout of the printed page
        e.Graphics.MeasureString(strEmitente, DefaultFont _
                          , New SizeF(szPrintableArea, 100) _
                          , New StringFormat, charsFit, linesFilled)
        'numero maximo de caracteres possives de imprimir em cada linha.
        defaultLineHeight = 2 * (DefaultFont.GetHeight)
        rctY = 5
        'numero maximo de linhas possíveis de imprimir nesta página.
        '===== Primeira parte - topo =========
        stringFormat = New StringFormat() With { _
               .Alignment = StringAlignment.Near, _
               .LineAlignment = StringAlignment.Center _
               }
        ' Dados do EMITENTE
        stringFormat.Alignment = StringAlignment.Near
        '
        firstLineHeight = 1 * DefaultFont.GetHeight
        rctY = 5
        ' The issuer's name goes on the first line and a second line follows, each one DefaultFont
        ' height tall.
        rtLine1 = New RectangleF(MarginX, rctY, reciboWidth, firstLineHeight)
        e.Graphics.DrawString(strEmitente, DefaultFont, Brushes.Black, rtLine1, stringFormat)
        rctY = rctY + firstLineHeight
        rtline2 = New RectangleF(MarginX, rctY, reciboWidth, firstLineHeight)
        e.Graphics.DrawString("strTelEmpresa", DefaultFont, Brushes.Black, rtline2, stringFormat)
        ' Preencher dados do recibo
        '
        rctY = rctY + (firstLineHeight + 2)
        ' The title is centred over the full receipt width in the bold font.
        stringFormat.Alignment = StringAlignment.Center
        heightTitle = 1 * HeadingFont.GetHeight
        rtlineTArea = New RectangleF(MarginX, rctY, reciboWidth, heightTitle)
        e.Graphics.DrawString("RECIBO DE VENDA/PAGAMENTO" _
                              , HeadingFont, Brushes.Black, rtlineTArea, stringFormat)

        rctY = rctY + heightTitle
        heightTitle = 1 * DefaultFont.GetHeight
        stringFormat.Alignment = StringAlignment.Near
        rtFase = New RectangleF(MarginX, rctY, reciboWidth, heightTitle)
        ' The payer's name comes from txtRecebiDe.
        astring = Trim(txtRecebiDe.Text)
        e.Graphics.DrawString(astring, DefaultFont, Brushes.Black, rtFase, stringFormat)
        '' Linha 3 - receberdor
        rctY = rctY + heightTitle
        rtFloatTrajeto = New RectangleF(MarginX, rctY, reciboWidth, heightTitle)
        strTemp = "frmMain.txtEndTel"
        e.Graphics.DrawString(strTemp, DefaultFont, Brushes.Black, rtFloatTrajeto, stringFormat)
        'Linha 4 - Linha separadora
        rctY = rctY + heightTitle
        heightTitle = 1 * DefaultFont.GetHeight
        rtNUsuario = New RectangleF(MarginX, rctY, reciboWidth, heightTitle)
        ' Grows a string of dashes until MeasureString reports a second line within reciboWidth.
        ' The last dash is then dropped, so the rule fills exactly one line.
        strTemp = (New String("-"c, 1)) 'incializar com um caracter...
        linesFilled = 1
        While linesFilled < 2
            strTemp += "-"
            e.Graphics.MeasureString(strTemp, DefaultFont _
                  , New SizeF(reciboWidth, 100) _
                  , New StringFormat, charsFit, linesFilled)

        End While
        strTemp = strTemp.Substring(0, strTemp.Length - 1) ' Remover o excedente...
        e.Graphics.DrawString(strTemp, DefaultFont, Brushes.Black, rtNUsuario, stringFormat)
        '============================================
        '      Período de validade, itens e totais
        '============================================
        '
        Dim mSizefx As SizeF = Nothing
        Dim rtItDesc, rtITQunt, rtITUnid, rtITValor, rtTotalGeral As RectangleF
        ' Column widths come from measuring sample strings in DefaultFont. A date-and-time width
        ' sets the first column and the description takes the rest; unit and quantity widths are
        ' measured, with the remainder left for the value.
        mSizefx = e.Graphics.MeasureString("xx/xx/xxxx xx", DefaultFont _
              , New SizeF(reciboWidth, 100) _
              , New StringFormat, charsFit, linesFilled)
        Dim WidthD = mSizefx.Width 'Período de validade - apenas um dia ou até.
        Dim WidthNome = reciboWidth - WidthD
        mSizefx = e.Graphics.MeasureString("$unidadexxx", DefaultFont _
              , New SizeF(reciboWidth, 100) _
              , New StringFormat, charsFit, linesFilled)
        Dim WidthUnidade = mSizefx.Width
        mSizefx = e.Graphics.MeasureString("xquantidade", DefaultFont _
              , New SizeF(reciboWidth, 100) _
              , New StringFormat, charsFit, linesFilled)
        Dim WidthQtd = mSizefx.Width
        Dim WidthItValor = reciboWidth - WidthUnidade - WidthQtd
        stringFormat.Alignment = StringAlignment.Near
        defaultLineHeight = 1 * DefaultFont.GetHeight
        rctY = rctY + defaultLineHeight
        firstLineHeight = 2 * DefaultFont.GetHeight
        ' The two-line header is drawn left-aligned, and "Total do Item" right-aligned, in the
        ' same rectangle.
        header = "Data           Descrição do Item" & vbCrLf _
                 & "($)Unidade    Quantidade"

        rtItDesc = New RectangleF(MarginX, rctY, reciboWidth, firstLineHeight)
        e.Graphics.DrawString(header, DefaultFont, Brushes.Black, rtItDesc)
        stringFormat.Alignment = StringAlignment.Far
        e.Graphics.DrawString("Total do Item", DefaultFont, Brushes.Black, rtItDesc, stringFormat)
        rctY = rctY + (firstLineHeight + 3)
        defaultLineHeight = 1 * DefaultFont.GetHeight
        ' indexDados first holds the row count. The For loop reads it once as its upper bound
        ' before reusing the same variable as the counter.
        indexDados = dSetRelatorio.Tables(0).Rows.Count
        Dim strData, strTotalItem, strURef, strDescr, strQuantidade As String

        'Ciclo para ler todos dados do recibo a serem preenchidos com os dados do objeto 
        'dataTable e enviados para a impressora...
        'Primeira coluna
        '
        For indexDados = 0 To (indexDados - 1)
            ' Columns 0 to 4 are read as date, description, item total, quantity and unit
            ' reference.
            strData = dSetRelatorio.Tables(0).Rows(indexDados).Item(0).ToString
            strDescr = dSetRelatorio.Tables(0).Rows(indexDados).Item(1).ToString
            strTotalItem = dSetRelatorio.Tables(0).Rows(indexDados).Item(2).ToString
            strQuantidade = dSetRelatorio.Tables(0).Rows(indexDados).Item(3).ToString
            strURef = dSetRelatorio.Tables(0).Rows(indexDados).Item(4).ToString
            ' Preencher com "" espacos quando nulos
            If Trim(strData) = "" Then strData = "--/--/----"
            If Trim(strDescr) = "" Then strDescr = "(descrição...)"
            If Trim(strURef) = "" Then strURef = "???"
            If Trim(strQuantidade) = "" Then strQuantidade = "1"
            If Trim(strTotalItem) = "" Then
                If Trim(strQuantidade) = "1" Then
                    strTotalItem = strURef
                Else
                    strTotalItem = "--,--"
                End If
            End If
            stringFormat.Alignment = StringAlignment.Near
            rtFase = New RectangleF(MarginX, rctY, WidthD, defaultLineHeight)
            e.Graphics.DrawString(strData, DefaultFont, Brushes.Black, rtFase)
            ' Preencher com "" espacos quando nulos
            linesFilled = 1
            ' The description is cut one character at a time until MeasureString fits it on a
            ' single line of width WidthNome.
            While linesFilled > 0
                e.Graphics.MeasureString(strDescr, DefaultFont _
                                         , New SizeF(WidthNome, 100) _
                                         , New StringFormat, charsFit, linesFilled)
                If linesFilled > 1 Then
                    strDescr = strDescr.Substring(0, strDescr.Length - 1)
                Else : Exit While
                End If
            End While
            rtFloatTrajeto = New RectangleF(WidthD + MarginX, rctY, WidthNome, defaultLineHeight)
            e.Graphics.DrawString(strDescr, DefaultFont, Brushes.Black, rtFloatTrajeto)
            ' Agora colocar o campo total logo abaixo da posição de index com todos 
            ' os campos preenchidos anteriormente com o texto...
            rctY = rctY + defaultLineHeight
            ' The item's second line draws the total, then the quantity centred and the unit
            ' reference right-aligned, across the three measured columns.
            rtTotalGeral = New RectangleF(MarginX, rctY, WidthUnidade, defaultLineHeight)
            e.Graphics.DrawString(strTotalItem, DefaultFont, Brushes.Black, rtTotalGeral)
            stringFormat.Alignment = StringAlignment.Center
            rtITQunt = New RectangleF(WidthUnidade + MarginX, rctY, WidthQtd, defaultLineHeight)
            e.Graphics.DrawString(strQuantidade, DefaultFont, Brushes.Black, rtITQunt, stringFormat)
            stringFormat.Alignment = StringAlignment.Far
            rtITValor = New RectangleF(WidthUnidade + WidthQtd + MarginX, rctY, WidthItValor, defaultLineHeight)
            e.Graphics.DrawString(strURef, DefaultFont, Brushes.Black, rtITValor, stringFormat)
            ' incrementar e atingir o final da tabela
            rctY = rctY + defaultLineHeight
        Next
        ' Desenhar linha separadora...
        ' Tornar rtFase com dados de rctY parã desenhar a linha...
        '==============================================
        ' Linha separadora
        '==============================================
        defaultLineHeight = 1 * DefaultFont.GetHeight
        stringFormat.Alignment = StringAlignment.Near
        rtFase = New RectangleF(MarginX, rctY, reciboWidth, defaultLineHeight)
        strTemp = ""
        linesFilled = 1
        ' Same dash-rule technique, but measured against the full printable width.
        While linesFilled < 2
            strTemp += "-"
            e.Graphics.MeasureString(strTemp, DefaultFont _
                  , New SizeF(szPrintableArea, 100) _
                  , New StringFormat, charsFit, linesFilled)

        End While
        strTemp = strTemp.Substring(0, strTemp.Length - 1) ' Remover o excedente...
        e.Graphics.DrawString(strTemp, DefaultFont, Brushes.Black, rtFase)
        '==============================================
        '    Descrição e quadro INFERIOR - TOTAIS
        '==============================================
        indexDados = dSetTotais.Tables(0).Rows.Count
        Dim strValor, strSubTotal, strDesconto As String
        strValor = String.Empty
        strSubTotal = String.Empty
        strDesconto = String.Empty
        ' One row means total only, and three rows mean subtotal, discount and total, matching
        ' Preencher_dSetTotais. Any other count leaves all three values empty.
        If indexDados = 1 Then ' So o total, sem desconto... 
            strValor = dSetTotais.Tables(0).Rows(0).Item(1).ToString ' Total
        ElseIf indexDados = 3 Then ' Ha desconto a ser apresentado... valor, desconto e total
            strSubTotal = dSetTotais.Tables(0).Rows(0).Item(1).ToString ' Subtotal
            strDesconto = dSetTotais.Tables(0).Rows(1).Item(1).ToString ' Desconto
            strValor = dSetTotais.Tables(0).Rows(2).Item(1).ToString ' Total
        End If
        ' SE HOUVER DESCONTO, IMprimir linha de subtotal e Desconto conf. abaixo 
        '
        stringFormat.Alignment = StringAlignment.Far
        ' Labels are right-aligned in the first 60% of the width, and values in the next 35%.
        rectPosX = (0.6 * reciboWidth)
        rectWidthDest = (0.35 * reciboWidth)
        defaultLineHeight = 1 * DefaultFont.GetHeight
        ' Subtotal and discount lines appear only in the three-row layout.
        If indexDados = 3 Then
            rctY = rctY + (defaultLineHeight + 2)
            rtline2 = New RectangleF(MarginX, rctY, rectPosX, defaultLineHeight)
            e.Graphics.DrawString("Subtotal..:", DefaultFont, Brushes.Black, rtline2, stringFormat)
            rtlineTArea = New RectangleF(rectPosX + MarginX, rctY, rectWidthDest, defaultLineHeight)
            e.Graphics.DrawString(strSubTotal, DefaultFont, Brushes.Black, rtlineTArea, stringFormat)
            rctY = rctY + defaultLineHeight
            rtline2 = New RectangleF(MarginX, rctY, rectPosX, defaultLineHeight)
            e.Graphics.DrawString("Desconto..:", DefaultFont, Brushes.Black, rtline2, stringFormat)
            rtlineTArea = New RectangleF(rectPosX + MarginX, rctY, rectWidthDest, defaultLineHeight)
            e.Graphics.DrawString(strDesconto, DefaultFont, Brushes.Black, rtlineTArea, stringFormat)
        End If
        ' Imprimir Total e valor também
        rctY = rctY + defaultLineHeight
        rtFase = New RectangleF(MarginX, rctY, rectPosX, defaultLineHeight)
        e.Graphics.DrawString("Total Geral..:", DefaultFont, Brushes.Black, rtFase, stringFormat)
        rtTotalGeral = New RectangleF(rectPosX + MarginX, rctY, rectWidthDest, defaultLineHeight)
        e.Graphics.DrawString(strValor, DefaultFont, Brushes.Black, rtTotalGeral, stringFormat)
        ' The fonts and the pen are created for each page, so they are released here.
        OpeningSymbol.Dispose()
        DefaultFont.Dispose()
        HeadingFont.Dispose()
        Pen1.Dispose()
    End Sub
    ''' <summary>
    ''' One handler serves the three type buttons. If the clicked button was unchecked, every
    ''' RadioButton in its container is cleared and it alone is checked. The fields are then filled
    ''' for the type: VENDA has the company receiving money from the client, PAGAMENTO swaps the two
    ''' names, and AVULSO unlocks both name boxes for free text, with number 00 and saving disabled.
    ''' </summary>
    Private Sub rdVenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles rdVenda.Click, rdPagamento.Click, rdAvulso.Click
        ' deixar apenas um selecionado 
        ' Autorizar ou não o uso do campo texto "Recebi de". Deixa disponível apenas no caso AVULSO.
        Dim radio As RadioButton
        Dim ctrl As Control

        radio = CType(sender, RadioButton)
        If radio.Checked = False Then
            For Each ctrl In radio.Parent.Controls
                If TypeOf ctrl Is RadioButton Then CType(ctrl, RadioButton).Checked = False
            Next
            radio.Checked = True
        End If
        ' Under Option Compare Text, these name tests ignore case.
        If radio.Name = "rdVenda" Then
            txtRecebiDe.ReadOnly = True
            txtEmitente.ReadOnly = True
            txtEmitente.Text = strNomeEmpresa
            txtLocal.Text = strCidadeEmpresa
            txtRecebiDe.Text = strNomeCliente
            lblCliente.Text = strNomeCliente
            txtDia.Text = Format(Now, "dd/MM/yyyy")
            ' VENDA and PAGAMENTO show the pending sequential number. Unlike IniciarReciboVenda,
            ' this path leaves the save and print buttons as they are.
            lblNumRecibo.Text = intNumRecibo.ToString
        ElseIf radio.Name = "rdPagamento" Then
            txtRecebiDe.ReadOnly = True
            txtEmitente.ReadOnly = True
            txtEmitente.Text = strNomeCliente
            txtLocal.Text = strCidadeEmpresa
            txtRecebiDe.Text = strNomeEmpresa
            lblCliente.Text = strNomeCliente
            txtDia.Text = Format(Now, "dd/MM/yyyy")
            lblNumRecibo.Text = intNumRecibo.ToString
        ElseIf radio.Name = "rdAvulso" Then
            txtRecebiDe.ReadOnly = False
            txtEmitente.ReadOnly = False
            lblNumRecibo.Text = "00"
            lblCliente.Text = "Recibo Avulso"
            btnSalvarRecibo.Enabled = False
            btnImpNormal.Enabled = True
            btnNovo.Enabled = True
            txtDia.Text = Format(Now, "dd/MM/yyyy")
        End If
    End Sub
    ''' <summary>
    ''' Builds the padded document strings for the client and the company. The \d+ matches are
    ''' joined only to test for digits; if there are none, or they are all zeros, the string becomes
    ''' a single space. Otherwise the label depends on the length of the trimmed original text. 14
    ''' characters, a masked CPF (11 digits, 3 separators), gives CPF-; 18, a masked CNPJ (14
    ''' digits, 4 separators), gives CNPJ-; any other length gives CPF/CNPJ-.
    ''' </summary>
    Private Sub FormatarCpfCnpj_ClienteEmpresa()
        ' 1. Os dados do cliente são lidos de frmMainCad.txtCpf
        cpfCliente = Trim(frmMainCad.txtCpf.Text)
        'Retorna apenas os digitos da string fornecida
        Dim s As String = String.Empty
        Dim r As System.Text.RegularExpressions.MatchCollection = System.Text.RegularExpressions.Regex.Matches(cpfCliente, "\d+")
        For Each item As System.Text.RegularExpressions.Match In r
            s &= item.ToString
        Next
        Dim itVal As Int64 = 0
        ' TryParse leaves itVal at 0 when there are no digits or too many for Int64, which leads
        ' to the single-space branch.
        Int64.TryParse(s, itVal)
        If itVal = 0 Then
            cpfCliente = " "
        Else
            Select Case cpfCliente.Length
                Case 0
                    cpfCliente = " "
                Case 14
                    cpfCliente = " CPF-" & cpfCliente & " "
                Case 18
                    cpfCliente = " CNPJ-" & cpfCliente & " "
                Case Else
                    cpfCliente = " CPF/CNPJ-" & cpfCliente & " "
            End Select
        End If
        ' Dados da EMPRESA
        cpfEmpresa = Trim(strCnpjEmpresa)
        'Retorna apenas os digitos da string fornecida
        s = String.Empty
        ' The company value goes through the same steps, starting from strCnpjEmpresa.
        r = System.Text.RegularExpressions.Regex.Matches(cpfEmpresa, "\d+")
        For Each item As System.Text.RegularExpressions.Match In r
            s &= item.ToString
        Next
        itVal = 0
        Int64.TryParse(s, itVal)
        If itVal = 0 Then
            cpfEmpresa = " "
        Else
            Select Case cpfEmpresa.Length
                Case 0
                    cpfEmpresa = " "
                Case 14
                    cpfEmpresa = " CPF-" & cpfEmpresa & " "
                Case 18
                    cpfEmpresa = " CNPJ-" & cpfEmpresa & " "
                Case Else
                    cpfEmpresa = " CPF/CNPJ-" & cpfEmpresa & " "
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Defaults for a new VENDA: the company issues, the client pays, and both names are locked.
    ''' Save and print both start disabled; typing enables Save, and a successful save enables
    ''' print.
    ''' </summary>
    Private Sub IniciarReciboVenda()
        txtRecebiDe.ReadOnly = True
        txtEmitente.ReadOnly = True
        btnSalvarRecibo.Enabled = False
        btnImpNormal.Enabled = False
        txtEmitente.Text = strNomeEmpresa
        txtLocal.Text = strCidadeEmpresa
        txtRecebiDe.Text = strNomeCliente
        lblCliente.Text = strNomeCliente
        txtDia.Text = Format(Now, "dd/MM/yyyy")
        lblNumRecibo.Text = intNumRecibo.ToString
    End Sub
    ''' <summary>
    ''' PAGAMENTO defaults swap the two names and start with Save enabled.
    ''' </summary>
    Private Sub IniciarReciboPagamento()
        txtRecebiDe.ReadOnly = True
        txtEmitente.ReadOnly = True
        btnSalvarRecibo.Enabled = True
        btnImpNormal.Enabled = False
        txtEmitente.Text = strNomeCliente
        txtLocal.Text = strCidadeEmpresa
        txtRecebiDe.Text = strNomeEmpresa
        lblCliente.Text = strNomeCliente
        txtDia.Text = Format(Now, "dd/MM/yyyy")
        lblNumRecibo.Text = intNumRecibo.ToString
    End Sub
    ''' <summary>
    ''' AVULSO defaults free both name boxes and allow printing without saving, with the number
    ''' shown as 00.
    ''' </summary>
    Private Sub IniciarReciboAvulso()
        txtRecebiDe.ReadOnly = False
        txtEmitente.ReadOnly = False
        lblNumRecibo.Text = "00"
        lblCliente.Text = "Recibo Avulso"
        btnSalvarRecibo.Enabled = False
        btnImpNormal.Enabled = True
        txtDia.Text = Format(Now, "dd/MM/yyyy")
    End Sub
    ''' <summary>
    ''' Checks the receipt type, text, date, place and value in that order, stopping at the first
    ''' failure and focusing the field to fix. It then inserts when intIdRecibo is not a positive id
    ''' and updates otherwise. Finally it refreshes the receipt grid on frmMainCad and locks the
    ''' type group, so a saved receipt's type cannot change.
    ''' </summary>
    Private Sub btnSalvarRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnSalvarRecibo.Click
        Dim data As Date
        Dim valor As Decimal
        Dim reciboId, reciboNum As Integer
        Dim success As Boolean
        ' Caso seja Avulso, nao fazer nada a partir desta etapa. 
        If rdAvulso.Checked Then
            ' AVULSO receipts are never stored.
            btnSalvarRecibo.Enabled = False
            Exit Sub
        End If
        ' An empty body disables Save until the text changes again.
        If Trim(rchRecibo.Text).Length = 0 Then
            btnSalvarRecibo.Enabled = False
            rchRecibo.SelectAll()
            rchRecibo.Focus()
            Exit Sub
        End If
        ' On failure TryParse leaves data at its default value, which the comparison with Nothing
        ' catches.
        Date.TryParse(txtDia.Text, data)
        If data = Nothing Then
            MsgBox("Data do recibo inválida." & vbCrLf _
                   & "Use o formato dd/mm/aaaa", MsgBoxStyle.Information, "Corrigir dia...")
            txtDia.SelectAll()
            txtDia.SelectionStart = 0
            txtDia.Focus()
            Exit Sub
        End If
        If Trim(txtLocal.Text).Length = 0 Then
            MsgBox("Preencher local.", MsgBoxStyle.Information, "Corrigir local...")
            txtLocal.SelectAll()
            txtLocal.SelectionStart = 0
            txtLocal.Focus()
            Exit Sub
        End If
        valor = 0
        ' The stored amount is txtValor, the value before discount.
        Decimal.TryParse(txtValor.Text, valor)
        If valor <= 0 Then
            MsgBox("Preencher valor do recibo.", MsgBoxStyle.Information, "Corrigir valor...")
            txtValor.SelectAll()
            txtValor.Focus()
            Exit Sub
        End If
        If intIdRecibo <= 0 Then
            ' SalvarNovoRecibo returns the new row's key or -1. Keeping the key here makes a
            ' second Save update that row instead of inserting another.
            reciboId = SalvarNovoRecibo()
            If reciboId = -1 Then Exit Sub
            intIdRecibo = reciboId
        Else
            success = SalvarReciboModificado(intIdRecibo)
            If Not success Then Exit Sub
        End If
        ' The grid is refreshed and the buttons switched to the saved state only after a
        ' successful write.
        frmMainCad.Preencher_dgvRecibo()
        btnImpNormal.Enabled = True
        btnSalvarRecibo.Enabled = False
        grRecibo.Enabled = False
        btnExcluir.Enabled = True
        btnNovo.Enabled = True
        MsgBox("Recibo GRAVADO com sucesso!", MsgBoxStyle.Information, "Salvo...")

    End Sub
    ''' <summary>
    ''' Shared by the body text and the place, date and value boxes. It does nothing while the form
    ''' is loading or showing a stored receipt. Otherwise any modified box enables Save, which
    ''' FormClosing then treats as unsaved work.
    ''' </summary>
    Private Sub rchRecibo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles rchRecibo.TextChanged, txtLocal.TextChanged _
            , txtDia.TextChanged, txtValor.TextChanged
        If formLoading = True Or reciboSelecionado = True Then Exit Sub
        If rchRecibo.Modified = True Or txtValor.Modified = True _
                Or txtDia.Modified = True Or txtLocal.Modified = True Then
            btnSalvarRecibo.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the form for another receipt of the current type, keeping the names and the place.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnNovo.Click
        intIdRecibo = -1
        ' The number is read again from the database for each new receipt so it follows the
        ' last one saved; AVULSO, never saved, shows 00 and keeps it for a VENDA or PAGAMENTO clicked next.
        intMaxNumRecibo = Obter_UltimoNumeroRecibo()
        intNumRecibo = intMaxNumRecibo + 1
        lblNumRecibo.Text = If(rdAvulso.Checked, "00", intNumRecibo.ToString)
        rchRecibo.Text = String.Empty
        txtDia.Text = Format(Now, "dd/MM/yyyy")
        If txtLocal.Text.Length <= 0 Then txtLocal.Text = Trim(strCidadeEmpresa)
        ' Writing 0,00 fires the TextChanged handlers, which recompute lblTotal.
        txtValor.Text = "0,00"
        btnImpNormal.Enabled = False
        btnSalvarRecibo.Enabled = False
        btnExcluir.Enabled = False
        ' The type group is unlocked again, so the next receipt may be of another type.
        grRecibo.Enabled = True
        rchRecibo.Focus()
    End Sub
    ''' <summary>
    ''' After confirmation, deletes the stored receipt with a parameterised DELETE on IdRecibo;
    ''' exactly one affected row counts as success. The Finally closes the connection on every path,
    ''' including the early Exit Sub. Afterwards the grid is refreshed and btnNovo is clicked to
    ''' clear the form.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles btnExcluir.Click
        Dim resp As MsgBoxResult
        Dim sqlComm As FirebirdSql.Data.FirebirdClient.FbCommand
        Dim strSQL As String
        Dim rtn As Integer
        ' No stored id means there is nothing to delete.
        If intIdRecibo <= 0 Then
            btnExcluir.Enabled = False
            Exit Sub
        End If
        resp = MsgBox("Confirmar EXCLUSÃO do recibo.", _
                      MsgBoxStyle.Question Or MsgBoxStyle.YesNo _
                      Or MsgBoxStyle.DefaultButton2, _
                      "EXCLUIR Recibo...")
        If resp = MsgBoxResult.No Then Exit Sub
        strSQL = "DELETE FROM Recibo " _
                 & " WHERE IdRecibo=@IdRecibo"
        sqlComm = New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, conexaoFB)
        sqlComm.Parameters.Add("@IdRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = intIdRecibo
        Try
            conexaoFB.Open()
            rtn = sqlComm.ExecuteNonQuery
            If Not rtn = 1 Then
                MsgBox("Recibo NÃO foi excluído! - ", MsgBoxStyle.Critical, "Banco de dados sem acesso...")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Recibo NÃO foi excluído!" & vbCrLf _
                   & "O sistema retornou: -btnExcluir- " & ex.Message _
                   , MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
        End Try
        frmMainCad.Preencher_dgvRecibo()
        btnNovo.PerformClick()
    End Sub
    ''' <summary>
    ''' Inserts the screen values as a new Recibo row and returns its IdRecibo, or -1 when the write
    ''' fails. The type flag RecPag is "T" for VENDA and "F" for PAGAMENTO; with neither checked it
    ''' shows a message and returns 0, since no Return runs. The body is the RichTextBox RTF encoded
    ''' as ASCII bytes, the same encoding Preencher_ReciboSelecionado decodes, so the two must
    ''' change together.
    ''' </summary>
    Public Function SalvarNovoRecibo() As Integer
        Dim strSQL As String
        Dim rtBytes As Byte()
        strSQL = "INSERT INTO Recibo (IdCliente, NumRecibo, DiaRecibo, ValorRecibo, RecPag, TextoRecibo, Local)" _
                 & " VALUES (@IdCliente, @NumRecibo, @DiaRecibo, @ValorRecibo, @RecPag, @TextoRecibo, @Local)"
        Dim sqlComm As New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, conexaoFB)
        sqlComm.Parameters.Add("@IdCliente", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = intIdCliente
        sqlComm.Parameters.Add("@NumRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = intNumRecibo
        ' The date and the value are converted with the current culture before the Try, so invalid
        ' text throws straight to the caller; btnSalvarRecibo_Click checks both beforehand.
        sqlComm.Parameters.Add("@DiaRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Date).Value = Convert.ToDateTime(txtDia.Text)
        sqlComm.Parameters.Add("@ValorRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Double).Value = Convert.ToDouble(txtValor.Text)
        If rdVenda.Checked Then
            sqlComm.Parameters.Add("@RecPag", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 1).Value = "T"
        ElseIf rdPagamento.Checked Then
            sqlComm.Parameters.Add("@RecPag", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 1).Value = "F"
        Else
            MsgBox("Erro ao salvar recibo.", MsgBoxStyle.Information, "Erro...")
            Exit Function
        End If
        rtBytes = System.Text.Encoding.ASCII.GetBytes(rchRecibo.Rtf)
        sqlComm.Parameters.Add("@TextoRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Binary).Value = rtBytes
        sqlComm.Parameters.Add("@Local", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 30).Value = Trim(txtLocal.Text)
        Try
            ' The Finally closes the connection and restores the cursor on every return path.
            conexaoFB.Open()
            Dim retorno As Integer = sqlComm.ExecuteNonQuery
            If Not retorno = 1 Then
                MsgBox("Item  NÃO foi incluído.", MsgBoxStyle.Information, "ERRO...")
                Return (-1)
            End If
            ' The new row's key (IdRecibo), not its number: btnSalvarRecibo keeps it as intIdRecibo.
            sqlComm = New FirebirdSql.Data.FirebirdClient.FbCommand("SELECT MAX(IdRecibo) FROM Recibo", conexaoFB)
            Return Convert.ToInt32(sqlComm.ExecuteScalar())
        Catch ex As Exception
            MsgBox("Sem acesso ao banco de dados." & vbCrLf _
                   & ex.Message & vbCrLf _
                   & "Recibo  não foi salvo. O sistema retornou: -SalvarNovoRecibo-: " _
                       & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return (-1)
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Function ' SalvarReciboNovo
    ''' <summary>
    ''' Rewrites every column of row IdReciboX from the screen and returns True only when exactly
    ''' one row changed. If the date or value fails to parse, the default date and 0 are written, so
    ''' the caller's checks must run first. Any type other than VENDA is written as "F".
    ''' </summary>
    Public Function SalvarReciboModificado(ByVal IdReciboX As Integer) As Boolean
        Dim rtBytes As Byte()
        Dim strSQL As String
        strSQL = "UPDATE Recibo SET " _
                 & " IDCLIENTE=@IdCliente, NUMRECIBO=@NumRecibo, DIARECIBO=@DiaRecibo" _
                 & ", VALORRECIBO=@ValorRecibo, RECPAG=@RecPag," _
                 & " TEXTORECIBO=@TextoRecibo, LOCAL=@Local" _
                 & " WHERE IdRecibo=@IdRecibo"
        Dim sqlComm As New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, conexaoFB)
        sqlComm.Parameters.Add("@IdCliente", FirebirdSql.Data.FirebirdClient.FbDbType.Numeric).Value = intIdCliente
        sqlComm.Parameters.Add("@NumRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Numeric).Value = intNumRecibo
        Dim data As Date
        Date.TryParse(txtDia.Text, data)
        sqlComm.Parameters.Add("@DiaRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Date).Value = data
        Dim valor As Double = 0
        Double.TryParse(txtValor.Text, valor)
        sqlComm.Parameters.Add("@ValorRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Double).Value = valor
        If rdVenda.Checked Then
            sqlComm.Parameters.Add("@RecPag", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 1).Value = "T"
        Else : sqlComm.Parameters.Add("@RecPag", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 1).Value = "F"
        End If
        ' Uses the same ASCII RTF encoding as SalvarNovoRecibo.
        rtBytes = System.Text.Encoding.ASCII.GetBytes(rchRecibo.Rtf)
        sqlComm.Parameters.Add("@TextoRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Binary).Value = rtBytes
        sqlComm.Parameters.Add("@Local", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 30).Value = Trim(txtLocal.Text)
        sqlComm.Parameters.Add("@IdRecibo", FirebirdSql.Data.FirebirdClient.FbDbType.Numeric).Value = IdReciboX
        Try
            conexaoFB.Open()
            Dim retorno As Integer = sqlComm.ExecuteNonQuery
            ' Zero rows means no row has that id; the caller then stops without showing a message.
            If Not retorno = 1 Then
                Return (False)
            End If
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf _
                   & ex.Message & vbCrLf _
                   & "-SalvarReciboModificado-", MsgBoxStyle.Critical, "ERRO...")
            Return (False)
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try
        Return (True)
    End Function ' SalvarReciboModificado
    ''' <summary>
    ''' Updates the name and value of one row in the item table, returning True only when exactly
    ''' one row changed. CDbl runs before the Try, so non-numeric valor text raises to the caller
    ''' instead of showing the database message.
    ''' </summary>
    Public Function SalvarItemSelecionado(ByVal IdItem As Long, ByVal nome As String, ByVal valor As String) As Boolean
        Dim strSQL As String
        strSQL = "UPDATE item SET NomeItem = @parNomeItem, " _
                 & " ValorItem = @parValorItem" _
                 & " WHERE IdItem=@parIdItem"
        Dim sqlComm As New FirebirdSql.Data.FirebirdClient.FbCommand(strSQL, conexaoFB)
        sqlComm.Parameters.Add("parNomeItem", FirebirdSql.Data.FirebirdClient.FbDbType.VarChar, 45).Value = nome
        sqlComm.Parameters.Add("parValorItem", FirebirdSql.Data.FirebirdClient.FbDbType.Double).Value = CDbl(valor)
        sqlComm.Parameters.Add("parIdItem", FirebirdSql.Data.FirebirdClient.FbDbType.Numeric).Value = IdItem
        Try
            conexaoFB.Open()
            Dim retorno As Integer = sqlComm.ExecuteNonQuery
            If Not retorno = 1 Then
                Return (False)
            End If

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf _
                   & ex.Message & vbCrLf _
                   & "-SalvarItemSelecionado-", MsgBoxStyle.Critical, "ERRO de conexão...")
            Return (False)
        Finally
            conexaoFB.Close()
            Cursor.Current = Cursors.Default
        End Try
        Return (True)
    End Function
    ''' <summary>
    ''' Shows a stored receipt from dSetRecibo table 0, found by a linear search on column 0. It
    ''' reads column 2 as the number, 3 the date, 4 the value, 5 the type char, 6 the RTF bytes and
    ''' 7 the place. The boxes are filled while reciboSelecionado is still set, so
    ''' rchRecibo_TextChanged ignores these writes and Save stays disabled. The type group is locked
    ''' so a stored receipt keeps its type.
    ''' </summary>
    Public Sub Preencher_ReciboSelecionado(ByVal idReciboX As Integer)
        Dim rtBytes As Byte()
        Dim decValor As Decimal
        Dim dtDia As Date
        Dim index, tmp_idRecibo As Integer
        Dim tipo_VP As Char
        Dim local_VP As String
        tmp_idRecibo = 0
        index = 0
        For index = 0 To (dSetRecibo.Tables(0).Rows.Count - 1)
            tmp_idRecibo = Convert.ToInt32(dSetRecibo.Tables(0).Rows(index).Item(0))
            If tmp_idRecibo = idReciboX Then Exit For
        Next
        ' An id still 0 after the loop means an empty table or a row whose id is 0, and the form
        ' is left untouched.
        If tmp_idRecibo = 0 Then Exit Sub
        lblCliente.Text = strNomeCliente

        ' intNumRecibo takes the stored number, so a later update writes the same number back.
        intNumRecibo = Convert.ToInt32(dSetRecibo.Tables(0).Rows(index).Item(2))
        lblNumRecibo.Text = intNumRecibo.ToString
        Date.TryParse(dSetRecibo.Tables(0).Rows(index).Item(3).ToString, dtDia)
        decValor = 0
        decValor = Convert.ToDecimal(dSetRecibo.Tables(0).Rows(index).Item(4))
        tipo_VP = Convert.ToChar((dSetRecibo.Tables(0).Rows(index).Item(5)))
        rtBytes = CType(dSetRecibo.Tables(0).Rows(index).Item(6), Byte())
        ' Decoded with ASCII, mirroring how the save methods encoded the RTF.
        rchRecibo.Rtf = System.Text.Encoding.ASCII.GetString(rtBytes)

        local_VP = dSetRecibo.Tables(0).Rows(index).Item(7).ToString
        ' "T" means VENDA and anything else means PAGAMENTO. Under Option Compare Text, a
        ' lowercase "t" also counts as VENDA.
        If tipo_VP = "T" Then
            rdVenda.Checked = True
        Else
            rdPagamento.Checked = True
        End If
        grRecibo.Enabled = False
        If tipo_VP = "T" Then
            txtRecebiDe.Text = Trim(strNomeCliente)
            txtEmitente.Text = Trim(strNomeEmpresa)
        Else
            txtRecebiDe.Text = Trim(strNomeEmpresa)
            txtEmitente.Text = Trim(strNomeCliente)
        End If
        txtLocal.Text = Trim(local_VP)
        txtDia.Text = Format(dtDia, "dd/MM/yyyy")
        ' Setting txtValor fires Calcular_Desconto_Total, so lblTotal is recomputed from the
        ' stored value and whatever is in the discount box.
        txtValor.Text = Format(decValor, "###,###,##0.00")
        btnImpNormal.Enabled = True
        btnNovo.Enabled = True
        btnExcluir.Enabled = True
        btnSalvarRecibo.Enabled = False
    End Sub
End Class
