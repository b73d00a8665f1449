Imports System.Reflection
Imports System.Text.RegularExpressions

''' <summary>
''' Receipts and reports: frmRecibo from the main window, the receipt listing, frmRelatorio and frmImprimir, the
''' reports shown in the viewer (the ReportViewer stand-in) and printed. A client, Fulano de Tal, and the company
''' are in the database; the program has no serial, so the issuer is "eRecibo - em Teste".
''' </summary>
<Collection("Programa")>
Public Class ReciboTests
    Implements IDisposable

    ''' <summary>
    ''' Every test starts from the database NovoBanco gives, holding one company and one client. The
    ''' client is inserted first among clients, and the Recibo helper below relies on that row
    ''' having IdCliente 1.
    ''' </summary>
    Public Sub New()
        NovoBanco()
        ' The reports lie next to the program (strPathReport is its StartupPath, Pasta under the test host).
        For Each rdlc In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.rdlc")
            ' Copies each .rdlc file from the test host's folder into Pasta, so the program finds
            ' its reports where it looks for them.
            Dim destino = Path.Combine(Pasta, Path.GetFileName(rdlc))
            ' The full-path comparison skips the copy when Pasta is the base folder itself,
            ' because File.Copy onto its own source throws an IOException.
            If Path.GetFullPath(destino) <> Path.GetFullPath(rdlc) Then File.Copy(rdlc, destino, True)
        Next
        ' The CNPJ of this company row is printed under the issuer name, as in "eRecibo - em
        ' Teste" followed by " CNPJ-12.345.678/0001-90" in the receipt report.
        Consultar("INSERT INTO Empresa (NomeEmpresa, EnderecoEmpresa, TelefoneEmpresa, CidadeEmpresa, CnpjEmpresa) VALUES ('Loja Exemplo', 'Rua do Comercio 1', '81 3333-0000', 'Olinda', '12.345.678/0001-90')")
        ' The receipt assertions search the reports for this name, CPF and city.
        Consultar("INSERT INTO Cliente (NomeCliente, Endereco, Cidade, Estado, Telefone, Cpf, CliFor) VALUES ('Fulano de Tal', 'Rua das Flores 10', 'Recife', 'PE', '81 5555-1234', '123.456.789-01', 'T')")
    End Sub

    ''' <summary>
    ''' Runs after every test in the class, once its windows have closed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' frmImprimir is hidden, not disposed, when it closes: drop its default instance with the program.
        eRecibo.My.MyProject.Forms.frmImprimir = Nothing
        ' FecharPrograma runs after the default instance is cleared, so the next test's program
        ' gets a fresh frmImprimir.
        FecharPrograma()
    End Sub

    ''' <summary>The main window with Fulano de Tal selected in the list.</summary>
    Private Function Abrir() As eRecibo.frmMainCad
        ' Opens the program with a Dialogos that has no handlers. FindStringExact returns -1 when
        ' the name is absent, and that would leave the combo box with no selection.
        Dim frm = AbrirPrograma(New Dialogos())
        frm.cmbNome.SelectedIndex = frm.cmbNome.FindStringExact("Fulano de Tal")
        Return frm
    End Function

    ''' <summary>
    ''' Returns its argument unchanged. A multi-line Sub lambda passed through it gets the type
    ''' Action(Of Form), with f typed as Form, so it can sit among DialogResult values in a Dialogos
    ''' argument list.
    ''' </summary>
    Private Shared Function Acao(a As Action(Of Form)) As Action(Of Form)
        Return a
    End Function

    ''' <summary>Fills the receipt as a user typing: typing is what marks a field Modified and enables Salvar.</summary>
    Private Shared Sub Digitar(r As eRecibo.frmRecibo, texto As String, valor As String)
        ' Setting Text on a TextBoxBase resets Modified to False, so each Modified = True must
        ' come after its Text assignment. In the other order the form would see no edit.
        r.rchRecibo.Text = texto
        r.rchRecibo.Modified = True
        r.txtValor.Text = valor
        r.txtValor.Modified = True
        ' The place is set without marking it Modified. Only the description and the amount count
        ' as typed.
        r.txtLocal.Text = "Recife"
    End Sub

    ''' <summary>The text the report viewer of frmRelatorio shows.</summary>
    Private Shared Function Relatorio(f As Form) As String
        ' Controls("txtRelatorio") returns Nothing when the viewer has no such child, and .Text
        ' then throws. A test then fails with an exception instead of a text mismatch.
        Return CType(f, eRecibo.frmRelatorio).rpvRelatorio.Controls("txtRelatorio").Text
    End Function

    ''' <summary>Runs of spaces as one: the amount in words joins its pieces with doubled spaces.</summary>
    Private Shared Function Palavras(s As String) As String
        ' Only spaces are collapsed, so "Mil,  Duzentos" becomes "Mil, Duzentos" while the line
        ' breaks the assertions rely on, such as vbCrLf & vbCrLf, stay intact.
        Return Regex.Replace(s, " +", " ")
    End Function

    Private Shared Sub ClicarLinha(g As DataGridView, linha As Integer)
        ' Builds the arguments of a left single click on column 1 of row linha, at point (1, 1)
        ' inside the cell.
        Dim clique As New DataGridViewCellMouseEventArgs(1, linha, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        ' OnCellMouseClick is protected, so it is called through reflection. This raises the
        ' grid's CellMouseClick handlers as a real click would, with no visible window. An
        ' exception thrown by a handler arrives wrapped in a TargetInvocationException.
        GetType(DataGridView).GetMethod("OnCellMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {clique})
    End Sub

    Private Shared Sub Recibo(num As Integer, dia As String, valor As String, texto As String)
        ' The SQL is built by concatenation: valor must be a SQL numeric literal with a dot, as in
        ' "1234.56", and dia must be yyyy-MM-dd. The description is wrapped in minimal RTF so
        ' rchRecibo shows it as plain text when the receipt is opened.
        Consultar("INSERT INTO Recibo (IdCliente, NumRecibo, DiaRecibo, ValorRecibo, RecPag, TextoRecibo, Local) VALUES (1, " & num & ", '" & dia & "', " & valor & ", 'T', '{\rtf1\ansi " & texto & "\par}', 'Recife')")
    End Sub

    ' Tests where the program writes receipts run in a process of their own (Separado) and reach End only when every
    ' check passed: after such writes, the embedded engine's detach in the test host's next NovoBanco never returns.

    <Fact>
    Public Sub Venda_gravada_vai_para_a_grade_e_o_relatorio_mostra_o_recibo()
        ' The string names the public method below that the separate process runs. Its exit code
        ' is 0 only if that method reaches End.
        Assert.Equal(0, RodarSeparado("ReciboTests.VendaGravada"))
    End Sub

    Public Sub VendaGravada()
        Dim frm = Abrir()
        Dim texto As String = Nothing
        ' The Dialogos arguments follow the windows the click opens, in order: frmRecibo, then OK
        ' for the message after saving, then the frmRelatorio that btnImpNormal opens.
        Using d As New Dialogos(Acao(Sub(f)
                                         Dim r = CType(f, eRecibo.frmRecibo)
                                         Digitar(r, "Venda de 2 cadeiras.", "1.234,56")
                                         ' Saving comes before printing, so the report shows a
                                         ' stored receipt.
                                         r.btnSalvarRecibo.PerformClick()
                                         r.btnImpNormal.PerformClick()
                                         r.Close()
                                     End Sub), DialogResult.OK, Acao(Sub(f)
                                                                         texto = Relatorio(f)
                                                                         f.Close()
                                                                     End Sub))
            ' With a client selected and no grid row chosen, tstRecibo opens an empty receipt for
            ' that client.
            frm.tstRecibo.PerformClick()
            ' The saved message shows up in d.Texto as caption and text joined by ": ".
            Assert.Equal("Salvo...: Recibo GRAVADO com sucesso!", d.Texto)
        End Using
        ' The grid of the main window is refreshed after the save and lists the new receipt.
        Assert.Equal(1, frm.dgvRecibo.Rows.Count)
        ' The typed "1.234,56" is written back as "R$-1.234,56" and in words. Palavras removes the
        ' doubled spaces between the pieces of the words.
        Assert.Contains("Recebi de Fulano de Tal CPF-123.456.789-01 a importância de R$-1.234,56 (Mil, Duzentos e Trinta e Quatro Reais e Cinquenta e Seis Centavos) referente ao descrito a seguir: " & vbCrLf & vbCrLf & "Venda de 2 cadeiras.", Palavras(texto))
        ' The date is today's. arrNomeMes is indexed from 0, so in March the month name comes from
        ' arrNomeMes(2).
        Assert.Contains("Recife, " & Format(Now, "dd") & " de " & eRecibo.Module1.arrNomeMes(Now.Month - 1) & " de " & Now.Year, texto)
        ' The issuer line is the program name without a serial, then a line break and the company
        ' CNPJ.
        Assert.Contains("eRecibo - em Teste" & vbCrLf & " CNPJ-12.345.678/0001-90", texto)
        End
    End Sub

    <Fact>
    Public Sub Recibo_reaberto_da_grade_alterado_e_excluido()
        Assert.Equal(0, RodarSeparado("ReciboTests.ReabrirAlterarExcluir"))
    End Sub

    Public Sub ReabrirAlterarExcluir()
        ' The receipt is stored before the program opens, so the grid already lists it.
        Recibo(1, "2024-03-10", "50", "Conserto de mesa.")
        Dim frm = Abrir()
        ' With a grid row selected, tstRecibo reopens that receipt instead of starting a new one.
        frm.dgvRecibo.Rows(0).Selected = True
        Dim aberto As String = Nothing, valor As Object = Nothing
        Using d As New Dialogos(Acao(Sub(f)
                                         Dim r = CType(f, eRecibo.frmRecibo)
                                         ' The RTF written by Recibo appears here as plain text.
                                         ' The line break from \par is trimmed off in the
                                         ' assertion below.
                                         aberto = r.lblNumRecibo.Text & " " & r.rchRecibo.Text
                                         ' The description stays the same and only the amount
                                         ' changes, so the save updates the existing row.
                                         Digitar(r, r.rchRecibo.Text, "80,00")
                                         r.btnSalvarRecibo.PerformClick()
                                         ' The value is read between the save and the delete,
                                         ' while the row still exists. "80,00" must be stored as
                                         ' 80.0.
                                         valor = Consultar("SELECT ValorRecibo FROM Recibo")
                                         ' The deletion asks for confirmation, which the
                                         ' DialogResult.Yes argument answers. The OK before it
                                         ' answers the save message.
                                         r.btnExcluir.PerformClick()
                                         r.Close()
                                     End Sub), DialogResult.OK, DialogResult.Yes)
            frm.tstRecibo.PerformClick()
        End Using
        Assert.Equal("1 Conserto de mesa.", aberto.Trim())
        Assert.Equal(80.0, CDbl(valor))
        Assert.Equal(0, CInt(Consultar("SELECT COUNT(*) FROM Recibo")))
        ' The grid empties along with the table after the delete.
        Assert.Equal(0, frm.dgvRecibo.Rows.Count)
        End
    End Sub

    <Fact>
    Public Sub Listar_por_periodo_e_Relatorios_listam_e_reimprimem()
        Recibo(1, "2024-03-10", "50", "Conserto de mesa.")
        Recibo(2, "2024-05-20", "1234.56", "Venda de cadeiras.")
        ' A receipt with no stored text still opens, with an empty description.
        Consultar("INSERT INTO Recibo (IdCliente, NumRecibo, DiaRecibo, ValorRecibo, RecPag, Local) VALUES (1, 3, '2024-07-01', 70, 'T', 'Recife')")
        Dim frm = Abrir()
        ' Dates are entered as dd/MM/yyyy. Only the receipt of 2024-05-20, number 2, falls in May.
        frm.txtDiaInicial.Text = "01/05/2024"
        frm.txtDiaFinal.Text = "31/05/2024"
        frm.btnReciboPorPeriodo.PerformClick()
        Assert.Equal(1, frm.dgvRecibo.Rows.Count)
        Assert.Equal(2, frm.dgvRecibo.Rows(0).Cells("NumRecibo").Value)
        Dim todos, periodo As Integer, texto As String = Nothing, semTexto As String = Nothing
        Using d As New Dialogos(Acao(Sub(f)
                                         Dim rel = CType(f, eRecibo.frmRelatorio)
                                         rel.tstRecibo.PerformClick()
                                         todos = rel.dgvRecibo.Rows.Count
                                         ' The row is found by its number, so the test does not
                                         ' depend on the order of the grid.
                                         Dim linha = (From r As DataGridViewRow In rel.dgvRecibo.Rows Where CInt(r.Cells("NumRecibo").Value) = 3).First().Index
                                         ' If the click throws, semTexto holds the exception text
                                         ' and the failed assertion shows it. Otherwise semTexto
                                         ' holds the rendered report.
                                         semTexto = If(Record.Exception(Sub() ClicarLinha(rel.dgvRecibo, linha))?.ToString(), Relatorio(rel))
                                         ' Lists all receipts again before the period filter is
                                         ' applied inside frmRelatorio.
                                         rel.tstRecibo.PerformClick()
                                         rel.txtDiaInicial.Text = "01/05/2024"
                                         rel.txtDiaFinal.Text = "31/05/2024"
                                         rel.btnReciboPorPeriodo.PerformClick()
                                         periodo = rel.dgvRecibo.Rows.Count
                                         ' The filter leaves one row, so row 0 is receipt 2.
                                         ClicarLinha(rel.dgvRecibo, 0)
                                         texto = Relatorio(rel)
                                         rel.Close()
                                     End Sub))
            frm.tstRelatorios.PerformClick()
        End Using
        Assert.Equal(3, todos)
        ' 70 with no stored text gives "R$-70,00 (Setenta Reais)" followed by the empty
        ' description.
        Assert.Contains("R$-70,00 (Setenta Reais) referente ao descrito a seguir:", Palavras(semTexto))
        Assert.Equal(1, periodo)
        ' Reprinting from the listing puts a comma before the CPF, where frmRecibo puts " CPF-".
        Assert.Contains("Recebi de Fulano de Tal, 123.456.789-01 a importância de R$-1.234,56 (Mil, Duzentos e Trinta e Quatro Reais e Cinquenta e Seis Centavos) referente ao descrito a seguir:", Palavras(texto))
        Assert.Contains("Venda de cadeiras.", texto)
        ' The date comes from the stored DiaRecibo, not today: 2024-05-20 gives "20 de Maio de
        ' 2024".
        Assert.Contains("Recife, 20 de Maio de 2024", texto)
    End Sub

    <Fact>
    Public Sub Relatorios_Cliente_e_Imprimir_mostram_os_dados_dos_clientes()
        ' A second client makes the listing hold two rows. The assertions show Beltrana Souza
        ' ahead of Fulano de Tal, and as row 0 of dGridImprimir.
        Consultar("INSERT INTO Cliente (NomeCliente, Endereco, Cidade, Estado, Telefone, Cpf, CliFor) VALUES ('Beltrana Souza', 'Av. Boa Viagem 200', 'Recife', 'PE', '81 5555-9876', '987.654.321-00', 'T')")
        Dim frm = Abrir()
        Dim selecionados As String = Nothing, um As String = Nothing, principal As String = Nothing
        Using d As New Dialogos(Acao(Sub(f)
                                         ' tstCliente opens frmImprimir, which the second Acao
                                         ' handles. frmRelatorio then shows the result.
                                         CType(f, eRecibo.frmRelatorio).tstCliente.PerformClick()
                                         selecionados = Relatorio(f)
                                         f.Close()
                                     End Sub), Acao(Sub(f)
                                                        Dim imp = CType(f, eRecibo.frmImprimir)
                                                        ' The two boxes are checked before tstSelecionados
                                                        ' is clicked. The listing then holds the address and
                                                        ' CPF/CNPJ fields of both clients.
                                                        imp.chkTudo.Checked = True
                                                        imp.chk11.Checked = True
                                                        imp.tstSelecionados.PerformClick()
                                                    End Sub))
            frm.tstRelatorios.PerformClick()
        End Using
        Using d As New Dialogos(Acao(Sub(f)
                                         CType(f, eRecibo.frmRelatorio).tstCliente.PerformClick()
                                         um = Relatorio(f)
                                         f.Close()
                                     End Sub), Acao(Sub(f)
                                                        Dim imp = CType(f, eRecibo.frmImprimir)
                                                        ' The selection is cleared first, so only row 0 is
                                                        ' selected whatever the grid starts with.
                                                        imp.dGridImprimir.ClearSelection()
                                                        imp.dGridImprimir.Rows(0).Selected = True
                                                        imp.tstUmCliente.PerformClick()
                                                    End Sub))
            frm.tstRelatorios.PerformClick()
        End Using
        Using d As New Dialogos(Acao(Sub(f)
                                         principal = Relatorio(f)
                                         f.Close()
                                     End Sub))
            ' btnImprimir of the main window goes straight to frmRelatorio with the client
            ' selected in cmbNome, so only one handler is needed.
            frm.btnImprimir.PerformClick()
        End Using
        ' The listing has a header line, then one line per client and field, joined by three
        ' spaces.
        Assert.Contains("Cadastro de Clientes" & vbCrLf & "Nome   Campo   Descrição" & vbCrLf & "Beltrana Souza   Endereço   Av. Boa Viagem 200", selecionados)
        Assert.Contains("Fulano de Tal   CPF/CNPJ   123.456.789-01", selecionados)
        ' The single-client card puts each field on its own "Label: value" line instead.
        Assert.Contains("Cadastro de Cliente" & vbCrLf & "Nome: Beltrana Souza" & vbCrLf & "Endereço: Av. Boa Viagem 200", um)
        Assert.Contains("Cadastro de Cliente" & vbCrLf & "Nome: Fulano de Tal", principal)
        Assert.Contains("CPF/CNPJ: 123.456.789-01", principal)
    End Sub

    <Fact>
    Public Sub Valor_por_extenso()
        ' The form is created but never shown. NumeroToExtenso needs no window.
        Dim r As New eRecibo.frmRecibo
        Assert.Equal("Mil, Duzentos e Trinta e Quatro Reais e Cinquenta e Seis Centavos", Palavras(r.NumeroToExtenso(1234.56D)))
        ' One real takes the singular "Hum Real" form. This result and the others compared without
        ' Palavras have single spaces only.
        Assert.Equal("Hum Real e Cinco Centavos", r.NumeroToExtenso(1.05D))
        ' Below one real only the centavos part is written.
        Assert.Equal("Noventa e Nove Centavos", Palavras(r.NumeroToExtenso(0.99D)))
        Assert.Equal("Cem Reais", r.NumeroToExtenso(100D))
        Assert.Equal("Mil e Cinquenta Reais", r.NumeroToExtenso(1050D))
        Assert.Equal("Dois Mil, Trezentos Reais", r.NumeroToExtenso(2300D))
        ' A million keeps "Reais" after "Milhão", and zero gives "Zero Reais".
        Assert.Equal("Hum Milhão Reais", r.NumeroToExtenso(1000000D))
        Assert.Equal("Zero Reais", r.NumeroToExtenso(0D))
        ' The form was never shown or closed, so it is disposed here.
        r.Dispose()
    End Sub

    <Fact>
    Public Sub Pagamento_troca_pagador_e_emitente()
        Assert.Equal(0, RodarSeparado("ReciboTests.PagamentoGravado"))
    End Sub

    Public Sub PagamentoGravado()
        Dim frm = Abrir()
        Dim texto As String = Nothing
        Using d As New Dialogos(Acao(Sub(f)
                                         Dim r = CType(f, eRecibo.frmRecibo)
                                         ' Pagamento swaps the parties, as the assertions on texto
                                         ' show: the company issuer becomes the one receiving, and
                                         ' the client signs.
                                         r.rdPagamento.PerformClick()
                                         Digitar(r, "Compra de material.", "300,00")
                                         r.btnSalvarRecibo.PerformClick()
                                         r.btnImpNormal.PerformClick()
                                         r.Close()
                                     End Sub), DialogResult.OK, Acao(Sub(f)
                                                                         texto = Relatorio(f)
                                                                         f.Close()
                                                                     End Sub))
            frm.tstRecibo.PerformClick()
        End Using
        ' A payment is stored with RecPag 'F'. The seeded receipts of the Recibo helper use 'T'.
        Assert.Equal("F", Consultar("SELECT RecPag FROM Recibo"))
        Assert.Contains("Recebi de eRecibo - em Teste CNPJ-12.345.678/0001-90 a importância de R$-300,00 (Trezentos Reais)", Palavras(texto))
        Assert.Contains("Fulano de Tal" & vbCrLf & " CPF-123.456.789-01", texto)
        End
    End Sub

    <Fact>
    Public Sub Avulso_imprime_sem_gravar()
        ' The printer: .ci/run starts cups with cups-pdf as the default printer, which writes each job into ~/PDF.
        Dim saida = Directory.CreateDirectory(Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")).FullName
        ' One second is subtracted so that a PDF stamped slightly before this moment by file-time
        ' rounding still counts.
        Dim inicio = Now.AddSeconds(-1)
        Dim frm = Abrir()
        Dim texto As String = Nothing
        Using d As New Dialogos(Acao(Sub(f)
                                         Dim r = CType(f, eRecibo.frmRecibo)
                                         ' In Avulso mode the payer and issuer are typed freely,
                                         ' and no client data is used.
                                         r.rdAvulso.PerformClick()
                                         r.txtRecebiDe.Text = "Maria Silva"
                                         r.txtEmitente.Text = "Joao Souza"
                                         r.rchRecibo.Text = "Aluguel de mesa."
                                         r.txtValor.Text = "50,00"
                                         ' Printing without saving. The later COUNT(*) check shows
                                         ' that nothing was stored.
                                         r.btnImpNormal.PerformClick()
                                         r.Close()
                                     End Sub), Acao(Sub(f)
                                                        texto = Relatorio(f)
                                                        ' The viewer's print button opens a print dialog,
                                                        ' which the third Acao confirms by pressing its
                                                        ' AcceptButton.
                                                        CType(CType(f, eRecibo.frmRelatorio).rpvRelatorio.Controls("btnImprimir"), Button).PerformClick()
                                                        f.Close()
                                                    End Sub), Acao(Sub(f) CType(f.AcceptButton, Button).PerformClick()))
            frm.tstRecibo.PerformClick()
        End Using
        Assert.Contains("Recebi de Maria Silva a importância de R$-50,00 (Cinquenta Reais)", Palavras(texto))
        Assert.Contains("Joao Souza", texto)
        Assert.Equal(0, CInt(Consultar("SELECT COUNT(*) FROM Recibo")))
        ' The print job reaches the PDF folder asynchronously, so the folder is polled every 200
        ' ms for up to 30 seconds.
        Dim limite = Now.AddSeconds(30)
        While Now < limite AndAlso Not Directory.EnumerateFiles(saida, "*.pdf").Any(Function(p) File.GetLastWriteTime(p) >= inicio)
            Threading.Thread.Sleep(200)
        End While
        ' The check is repeated after the loop, because the loop also ends on timeout.
        Assert.True(Directory.EnumerateFiles(saida, "*.pdf").Any(Function(p) File.GetLastWriteTime(p) >= inicio), "nenhum PDF novo em " & saida)
    End Sub

    <Fact>
    Public Sub Salvar_recusa_texto_vazio_e_valor_zero()
        Dim frm = Abrir()
        Dim semTexto As Boolean = True
        Using d As New Dialogos(Acao(Sub(f)
                                         Dim r = CType(f, eRecibo.frmRecibo)
                                         ' A description of spaces only is refused without a
                                         ' message box, since d.Texto starts with the amount
                                         ' message. Salvar is left disabled, and semTexto captures
                                         ' that.
                                         Digitar(r, "   ", "10,00")
                                         r.btnSalvarRecibo.PerformClick()
                                         semTexto = r.btnSalvarRecibo.Enabled
                                         ' A zero amount with a valid description yields "Corrigir
                                         ' valor...: Preencher valor do recibo.".
                                         Digitar(r, "Servico.", "0,00")
                                         r.btnSalvarRecibo.PerformClick()
                                         ' Closing with unsaved edits adds "Recibo foi
                                         ' modificado..." after a vbLf, so only the start of
                                         ' d.Texto is asserted.
                                         r.Close()
                                     End Sub))
            frm.tstRecibo.PerformClick()
            Assert.False(semTexto)
            Assert.StartsWith("Corrigir valor...: Preencher valor do recibo." & vbLf & "Recibo foi modificado...", d.Texto)
        End Using
        Assert.Equal(0, CInt(Consultar("SELECT COUNT(*) FROM Recibo")))
    End Sub

    <Fact>
    Public Sub Excluir_depois_de_numero_e_chave_divergirem_apaga_o_recibo_novo()
        Assert.Equal(0, RodarSeparado("ReciboTests.ExcluirAposDivergir"))
    End Sub

    Public Sub ExcluirAposDivergir()
        ' Keys 1 and 2 with numbers 1 and 2; once key 2 is gone the next receipt is number 2 with key 3,
        ' also when AVULSO and Novo come before VENDA.
        Recibo(1, "2024-03-10", "50", "Conserto de mesa.")
        Recibo(2, "2024-03-11", "60", "Conserto de cadeira.")
        ' After this delete, the highest number left is 1 while the next key is 3. Number and key
        ' then differ for the new receipt.
        Consultar("DELETE FROM Recibo WHERE IdRecibo = 2")
        Dim frm = Abrir()
        Dim numero As Object = Nothing
        Using d As New Dialogos(Acao(Sub(f)
                                         Dim r = CType(f, eRecibo.frmRecibo)
                                         r.rdAvulso.PerformClick()
                                         r.btnNovo.PerformClick()
                                         r.rdVenda.PerformClick()
                                         Digitar(r, "Venda nova.", "10,00")
                                         r.btnSalvarRecibo.PerformClick()
                                         ' The new receipt is read by its key, 3, and its number
                                         ' is expected to be 2.
                                         numero = Consultar("SELECT NumRecibo FROM Recibo WHERE IdRecibo = 3")
                                         ' The delete must remove the row with key 3. Both
                                         ' remaining-row checks below confirm that key 1 is the
                                         ' only row left.
                                         r.btnExcluir.PerformClick()
                                         r.Close()
                                     End Sub), DialogResult.OK, DialogResult.Yes)
            frm.tstRecibo.PerformClick()
            Assert.DoesNotContain("NÃO", d.Texto)
        End Using
        Assert.Equal(2, CInt(numero))
        Assert.Equal(1, CInt(Consultar("SELECT COUNT(*) FROM Recibo")))
        Assert.Equal(1, CInt(Consultar("SELECT IdRecibo FROM Recibo")))
        End
    End Sub

    <Fact>
    Public Sub Janela_principal_recusa_sem_cliente_e_datas_invalidas()
        Dim frm = Abrir()
        Using d As New Dialogos()
            ' After btnNovoCadMax no client is selected, so tstRecibo refuses, as the first
            ' expected message shows.
            frm.btnNovoCadMax.PerformClick()
            frm.tstRecibo.PerformClick()
            ' A client is selected again, so the later messages concern only the dates.
            frm.cmbNome.SelectedIndex = 0
            ' 31/02 is not a real date and is rejected as invalid.
            frm.txtDiaInicial.Text = "31/02/2024"
            frm.txtDiaFinal.Text = "10/03/2024"
            frm.btnReciboPorPeriodo.PerformClick()
            frm.txtDiaInicial.Text = "01/03/2024"
            ' An empty final date is rejected with the same message.
            frm.txtDiaFinal.Text = ""
            frm.btnReciboPorPeriodo.PerformClick()
            ' A final date earlier than the initial one gets its own message.
            frm.txtDiaFinal.Text = "01/02/2024"
            frm.btnReciboPorPeriodo.PerformClick()
            Assert.Equal({"Recibo...: Selecione um cliente ou fornecedor para o recibo.",
                          "Corrigir dia...: Data Inicial/Final inválida.",
                          "Corrigir dia...: Data Inicial/Final inválida.",
                          "Corrigir dia...: Data inicial MAIOR que data final. Verifique por favor."}, d.Mensagens)
        End Using
        ' None of the refused actions left a receipt window open.
        Assert.Equal(0, Application.OpenForms.OfType(Of eRecibo.frmRecibo).Count)
    End Sub

    <Fact>
    Public Sub Relatorio_recusa_parametro_nao_declarado()
        Dim pasta = Path.Combine(Path.GetTempPath(), "erecibo-rdlc")
        Directory.CreateDirectory(pasta)
        Dim rdlc = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rptUmCliente.rdlc"))
        ' The copy declares "parOutro" in place of "parNewTitulo", while the program still passes
        ' "parNewTitulo" to the report.
        File.WriteAllText(Path.Combine(pasta, "rptUmCliente.rdlc"), rdlc.Replace("""parNewTitulo""", """parOutro"""))
        Dim frm = Abrir()
        ' strPathReport is set once the program is open, so btnImprimir loads the altered copy
        ' from the temp folder.
        eRecibo.Module1.strPathReport = pasta
        Dim texto As String = Nothing, imprimir As Boolean = True
        Using d As New Dialogos(Acao(Sub(f)
                                         texto = Relatorio(f)
                                         imprimir = CType(f, eRecibo.frmRelatorio).rpvRelatorio.Controls("btnImprimir").Enabled
                                         f.Close()
                                     End Sub))
            frm.btnImprimir.PerformClick()
        End Using
        ' The viewer shows the undeclared-parameter error as its text and disables its print
        ' button.
        Assert.Contains("O parâmetro 'parNewTitulo' não está declarado no relatório.", texto)
        Assert.False(imprimir)
    End Sub

End Class
