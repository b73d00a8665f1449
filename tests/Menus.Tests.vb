Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>A local SMTP server (Debian's aiosmtpd) on a free port of 127.0.0.1; Texto is what it printed.</summary>
Public Class ServidorSmtp
    Implements IDisposable

    ''' <summary>
    ''' Found by letting the system pick a free port, then released so the server process can bind
    ''' it.
    ''' </summary>
    Public ReadOnly Porta As Integer
    Private ReadOnly saida As New Text.StringBuilder
    Private ReadOnly processo As Process

    Public Sub New()
        Dim livre As New TcpListener(IPAddress.Loopback, 0)
        livre.Start()
        Porta = CType(livre.LocalEndpoint, IPEndPoint).Port
        livre.Stop()
        ' The -u flag keeps Python's output unbuffered, so each printed line reaches
        ' OutputDataReceived as soon as it is written.
        processo = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-u -m aiosmtpd -n -l 127.0.0.1:" & Porta) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output lines arrive on another thread, hence the lock shared with Texto.
        AddHandler processo.OutputDataReceived, Sub(s, e)
                                                    SyncLock saida
                                                        saida.AppendLine(e.Data)
                                                    End SyncLock
                                                End Sub
        processo.BeginOutputReadLine()
        ' Waits until the server accepts a connection, trying every 100 ms; past 10 s the
        ' exception filter no longer matches and the SocketException leaves the constructor.
        Dim limite = Now.AddSeconds(10)
        Do
            Try
                Using c As New TcpClient("127.0.0.1", Porta)
                End Using
                Exit Do
            Catch ex As SocketException When Now < limite
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>What the server printed, once the messages sent so far are all out.</summary>
    Public ReadOnly Property Texto As String
        Get
            ' A fixed half-second wait gives the server time to print the last message before the
            ' text is read.
            Threading.Thread.Sleep(500)
            SyncLock saida
                Return saida.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        processo.Kill()
        processo.Dispose()
    End Sub

End Class

''' <summary>
''' An SMTP server of the test's own on 127.0.0.1 that offers AUTH LOGIN without TLS (aiosmtpd does not) and
''' refuses STARTTLS. Usuario is the login it was given, Texto every line it read.
''' </summary>
Public Class ServidorComLogin
    Implements IDisposable

    ''' <summary>
    ''' Written on the serving thread when AUTH LOGIN arrives, and read by the test after the send
    ''' is over.
    ''' </summary>
    Public Usuario As String
    Private ReadOnly linhas As New Text.StringBuilder
    Private ReadOnly escuta As TcpListener

    ''' <summary>
    ''' The caller fixes the port, since the tests expect the program to fall back to 587.
    ''' </summary>
    Public Sub New(porta As Integer)
        escuta = New TcpListener(IPAddress.Loopback, porta)
        ' Started before the thread, so a client that connects at once is queued rather than
        ' refused.
        escuta.Start()
        Dim t As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
        t.Start()
    End Sub

    Public ReadOnly Property Texto As String
        Get
            SyncLock linhas
                Return linhas.ToString()
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Serves one client at a time until Stop makes AcceptTcpClient throw, which ends the thread.
    ''' </summary>
    Private Sub Atender()
        Do
            Dim cliente As TcpClient
            Try
                cliente = escuta.AcceptTcpClient()
            Catch ex As Exception
                Return
            End Try
            Try
                ' AutoFlush sends each reply at once, and CRLF ends each line, as SMTP requires.
                Using r As New StreamReader(cliente.GetStream()), w As New StreamWriter(cliente.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                    w.WriteLine("220 teste")
                    ' dados is True between DATA and the lone dot; every line read, the message
                    ' body included, is recorded.
                    Dim linha = r.ReadLine(), dados = False
                    While linha IsNot Nothing
                        SyncLock linhas
                            linhas.AppendLine(linha)
                        End SyncLock
                        Dim partes = linha.Split(" "c)
                        If dados Then
                            ' Inside DATA only the lone dot ends the message; any other line is
                            ' content and gets no reply.
                            If linha = "." Then w.WriteLine("250 ok") : dados = False
                        ElseIf partes(0).ToUpper() = "EHLO" Then
                            ' The EHLO reply offers AUTH LOGIN and does not offer STARTTLS.
                            w.WriteLine("250-teste") : w.WriteLine("250 AUTH LOGIN")
                        ElseIf linha.ToUpper().StartsWith("AUTH LOGIN") Then
                            ' The user comes on the same line or after the server's prompt.
                            If partes.Length < 3 Then w.WriteLine("334 VXNlcm5hbWU6")
                            ' Either way the user arrives base64-encoded and is decoded as UTF-8.
                            Usuario = Text.Encoding.UTF8.GetString(Convert.FromBase64String(If(partes.Length < 3, r.ReadLine(), partes(2))))
                            ' The password line is read and ignored, and any login is accepted.
                            w.WriteLine("334 UGFzc3dvcmQ6") : r.ReadLine() : w.WriteLine("235 ok")
                        ElseIf linha = "STARTTLS" Then
                            ' STARTTLS is refused, so a client that insists on TLS has to give up
                            ' here.
                            w.WriteLine("454 sem TLS")
                        ElseIf linha = "DATA" Then
                            w.WriteLine("354 dados") : dados = True
                        ElseIf linha = "QUIT" Then
                            ' QUIT ends this session; the loop then waits for the next client.
                            w.WriteLine("221 fim") : Exit While
                        Else
                            ' Every other command, such as MAIL FROM or RCPT TO, is accepted.
                            w.WriteLine("250 ok")
                        End If
                        linha = r.ReadLine()
                    End While
                End Using
            Catch ex As IOException
            Finally
                cliente.Close()
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener also ends the serving thread through the failed accept.
        escuta.Stop()
    End Sub

End Class

Public Class MenusTests
    Implements IDisposable

    Public Sub New()
        NovoBanco()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        FecharPrograma()
    End Sub

    Private Shared Sub GravarEmail(porta As Integer)
        ' Porta goes in as text, as in the test that stores 'smtp' there, and SSL as FALSE.
        Consultar("INSERT INTO Email (OwnerNome, OwnerEmail, Nome, Senha, Servidor, Porta, SSL) VALUES ('Loja', 'loja@exemplo.com.br', 'loja', 'segredo', '127.0.0.1', '" & porta & "', FALSE)")
    End Sub

    Private Shared Sub GravarCliente(nome As String, email As String, nascimento As Date)
        ' The date goes in as yyyy-MM-dd text, and CliFor 'T' makes the row a client.
        Consultar("INSERT INTO Cliente (NomeCliente, Email, NascimentoCliente, CliFor) VALUES ('" & nome & "', '" & email & "', '" & nascimento.ToString("yyyy-MM-dd") & "', 'T')")
    End Sub

    ''' <summary>Clicks a grid cell as the mouse does (the tick boxes of the e-mail forms).</summary>
    Private Shared Sub Clicar(grid As DataGridView, linha As Integer, coluna As Integer)
        ' The cell's rectangle is in grid coordinates, so its centre is where a mouse would press.
        Dim r = grid.GetCellDisplayRectangle(coluna, linha, False)
        Dim m As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        ' Down, click, up: the order in which a real click raises them, which the grid's tick
        ' boxes respond to.
        For Each nome In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            GetType(DataGridView).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {m})
        Next
    End Sub

    ''' <summary>
    ''' frmEmail is already modal while its Load shows the "no server" box, and the answerer may reach it
    ''' first (the box then takes OK): the form is driven once its Load is over and it is shown.
    ''' </summary>
    Private Shared Function DepoisDoAviso(acao As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   ' A message box still open means Load has not returned; the action waits for
                   ' Shown and then runs on a later message, after the form is up.
                   If Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType().Name = "MessageBoxForm") Then
                       AddHandler f.Shown, Sub() f.BeginInvoke(New Action(Sub() acao(f)))
                   Else
                       acao(f)
                   End If
               End Sub
    End Function

    <Fact>
    Public Sub Email_configurar_grava_e_mostra_de_novo()
        Dim frm = AbrirPrograma(New Dialogos())
        Dim configurar = DepoisDoAviso(Sub(f)
                                           Dim e = CType(f, eRecibo.frmEmail)
                                           e.txtEmailOwner.Text = "loja@exemplo.com.br"
                                           e.txtNome.Text = "loja"
                                           e.txtSenha.Text = "segredo"
                                           e.txtServidor.Text = "127.0.0.1"
                                           e.txtPorta.Text = "2525"
                                           e.chkSSL.Checked = False
                                           e.btnOK.PerformClick()
                                       End Sub)
        ' The action is queued twice because the answerer may see the box or frmEmail first:
        ' whichever comes first takes the first copy, a MsgBox turns any answer that is not a
        ' DialogResult into OK, and frmEmail still gets an action.
        Using d As New Dialogos(configurar, configurar)
            frm.emailConfigurar.PerformClick()
            ' The only box is the missing-server notice; saving shows none.
            Assert.Equal("Sem servidor...: Não há Servidor de email cadastrado.", d.Texto)
        End Using
        Assert.Equal(1, Consultar("SELECT COUNT(*) FROM Email"))
        Dim servidor = "", ssl = True
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        ' With a server stored, the form opens with no box
                                                        ' and shows the saved address and port.
                                                        servidor = CType(f, eRecibo.frmEmail).txtServidor.Text & ":" & CType(f, eRecibo.frmEmail).txtPorta.Text
                                                        ssl = CType(f, eRecibo.frmEmail).chkSSL.Checked
                                                        f.Close()
                                                    End Sub))
            frm.emailConfigurar.PerformClick()
            Assert.Equal("", d.Texto)
        End Using
        Assert.Equal("127.0.0.1:2525", servidor)
        Assert.False(ssl)
    End Sub

    <Fact>
    Public Sub Email_configurar_recusa_servidor_ou_porta_vazios()
        GravarEmail(2525)
        ' A server is stored first, so the form opens straight on its values.
        Dim frm = AbrirPrograma(New Dialogos())
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        Dim e = CType(f, eRecibo.frmEmail)
                                                        e.txtServidor.Text = ""
                                                        e.btnOK.PerformClick()
                                                        e.txtServidor.Text = "smtp.exemplo.com.br"
                                                        ' A port of one space counts as empty.
                                                        e.txtPorta.Text = " "
                                                        e.btnOK.PerformClick()
                                                        ' Sair leaves without saving, so the stored row must
                                                        ' be unchanged.
                                                        e.btnSair.PerformClick()
                                                    End Sub))
            frm.emailConfigurar.PerformClick()
            Assert.Equal("Nome do servidor...: Preencher nome do servidor de email." & vbLf & "Porta...: Preencher porta do servidor de email.", d.Texto)
        End Using
        Assert.Equal("127.0.0.1:2525", Consultar("SELECT Servidor || ':' || Porta FROM Email"))
    End Sub

    <Fact>
    Public Sub Email_clientes_marcados_recebem_a_mensagem()
        Using smtp As New ServidorSmtp
            ' The server row points at the test server's free port.
            GravarEmail(smtp.Porta)
            GravarCliente("Ana", "ana@exemplo.com.br", #3/1/1990#)
            GravarCliente("Bruno", "bruno@exemplo.com.br", #4/2/1985#)
            Dim frm = AbrirPrograma(New Dialogos())
            Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                            Dim e = CType(f, eRecibo.frmEmailCliente)
                                                            ' Column 0 holds each client's tick box; both rows
                                                            ' are ticked.
                                                            Clicar(e.dgvCliente, 0, 0)
                                                            Clicar(e.dgvCliente, 1, 0)
                                                            e.txtSubject.Text = "Aviso"
                                                            e.rchMsg.Text = "Loja aberta no sabado."
                                                            e.btnEnviarEmail.PerformClick()
                                                            f.Close()
                                                        End Sub))
                frm.emailCliente.PerformClick()
                ' Each ticked client gives its own Enviados box.
                Assert.Equal(2, d.Mensagens.FindAll(Function(m) m.StartsWith("Enviados...")).Count)
            End Using
            ' Texto waits briefly, so both messages are printed before the checks.
            Dim texto = smtp.Texto
            Assert.Contains("To: ana@exemplo.com.br", texto)
            Assert.Contains("To: bruno@exemplo.com.br", texto)
            Assert.Contains("Subject: Aviso", texto)
            Assert.Contains("Loja aberta no sabado.", texto)
        End Using
    End Sub

    <Fact>
    Public Sub Email_clientes_entra_com_o_usuario_na_porta_padrao_e_SSL_vazio_pede_TLS()
        ' The login is the server row's Nome, not the sender address; a Porta that is no number gives 587.
        Consultar("INSERT INTO Email (OwnerNome, OwnerEmail, Nome, Senha, Servidor, Porta, SSL) VALUES ('Loja', 'loja@exemplo.com.br', 'login-loja', 'segredo', '127.0.0.1', 'smtp', FALSE)")
        GravarCliente("Ana", "ana@exemplo.com.br", #3/1/1990#)
        ' ServidorComLogin listens on 587 only, so the send reaching it proves the fallback port.
        Using smtp As New ServidorComLogin(587)
            Dim frm = AbrirPrograma(New Dialogos())
            Dim enviar = New Action(Of Form)(Sub(f)
                                                 Dim e = CType(f, eRecibo.frmEmailCliente)
                                                 Clicar(e.dgvCliente, 0, 0)
                                                 e.btnEnviarEmail.PerformClick()
                                                 f.Close()
                                             End Sub)
            Using d As New Dialogos(enviar)
                frm.emailCliente.PerformClick()
                Assert.StartsWith("Enviados...", d.Texto)
            End Using
            Assert.Equal("login-loja", smtp.Usuario)
            Assert.Contains("RCPT TO:<ana@exemplo.com.br>", smtp.Texto)
            ' SSL left empty keeps SSL on: the server is asked for STARTTLS and refuses it.
            Consultar("UPDATE Email SET SSL = NULL")
            ' Preencher_dSetEmail is called so that the program's next send sees the change made
            ' straight in the database.
            eRecibo.Module1.Preencher_dSetEmail()
            Using d As New Dialogos(enviar)
                frm.emailCliente.PerformClick()
                ' The refused STARTTLS makes the send fail with the program's error box.
                Assert.StartsWith("Erro...: Erro ao enviar email.", d.Texto)
            End Using
            Assert.Contains("STARTTLS", smtp.Texto)
        End Using
    End Sub

    <Fact>
    Public Sub Email_clientes_sem_endereco_valido_e_pulado()
        Using smtp As New ServidorSmtp
            GravarEmail(smtp.Porta)
            ' An address with no @, which the program skips when sending.
            GravarCliente("Carla", "carla-sem-arroba", #1/20/1979#)
            Dim frm = AbrirPrograma(New Dialogos())
            Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                            Dim e = CType(f, eRecibo.frmEmailCliente)
                                                            Clicar(e.dgvCliente, 0, 0)
                                                            e.btnEnviarEmail.PerformClick()
                                                            f.Close()
                                                        End Sub))
                frm.emailCliente.PerformClick()
                ' Skipping is silent: no box is shown, and the server output shows no message came
                ' in.
                Assert.Equal("", d.Texto)
            End Using
            Assert.DoesNotContain("MESSAGE FOLLOWS", smtp.Texto)
        End Using
    End Sub

    <Fact>
    Public Sub Email_aniversariantes_lista_e_envia_saudacao()
        Using smtp As New ServidorSmtp
            GravarEmail(smtp.Porta)
            ' Ana's birthday is today; 1992 is a leap year, so the date exists even on 29
            ' February.
            GravarCliente("Ana", "ana@exemplo.com.br", New Date(1992, Now.Month, Now.Day))
            ' Bruno falls in this month on another day: the 1st, or the 2nd when today is the 1st.
            GravarCliente("Bruno", "bruno@exemplo.com.br", New Date(1985, Now.Month, If(Now.Day = 1, 2, 1)))
            ' Carla falls on the 10th of the next month; in December, 12 Mod 12 + 1 gives 1.
            GravarCliente("Carla", "carla@exemplo.com.br", New Date(1979, Now.Month Mod 12 + 1, 10))
            Dim frm = AbrirPrograma(New Dialogos())
            Dim hoje = "", mes As New List(Of String), titulos As New List(Of String)
            Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                            Dim a = CType(f, eRecibo.frmAniversario)
                                                            ' Column 1 of the day grid holds the name.
                                                            hoje = CStr(a.dgvAnivDia.Rows(0).Cells(1).Value)
                                                            ' The month grid also has title rows, whose column 0
                                                            ' holds the month title and whose name is empty;
                                                            ' names are filtered below.
                                                            For Each r As DataGridViewRow In a.dgvAnivMes.Rows
                                                                mes.Add(CStr(r.Cells(1).Value))
                                                                titulos.Add(CStr(r.Cells(0).Value))
                                                            Next
                                                            ' Column 4 of Ana's row holds her tick box.
                                                            Clicar(a.dgvAnivMes, mes.IndexOf("Ana"), 4)
                                                            a.txtSubject.Text = "Feliz aniversario"
                                                            a.rchMsg.Text = "Parabens, Ana!"
                                                            a.btnEnviarEmail.PerformClick()
                                                            f.Close()
                                                        End Sub))
                frm.emailAniversariante.PerformClick()
                Assert.StartsWith("Enviados...: Email's enviados!", d.Texto)
            End Using
            Assert.Equal("Ana", hoje)
            Assert.Equal({"Bruno", "Ana", "Carla"}, mes.Where(Function(n) n <> "").ToArray())
            ' In December the next month's block is January of the next year.
            Assert.Contains(eRecibo.Module1.arrNomeMes(Now.AddMonths(1).Month - 1) & "/" & Now.AddMonths(1).Year, titulos)
            Dim texto = smtp.Texto
            Assert.Contains("To: ana@exemplo.com.br", texto)
            Assert.Contains("Subject: Feliz aniversario", texto)
            Assert.Contains("Parabens, Ana!", texto)
        End Using
        ' The login is the server row's Nome, and a Porta that is no number gives 587.
        Consultar("UPDATE Email SET Nome = 'login-loja', Porta = 'smtp'")
        eRecibo.Module1.Preencher_dSetEmail()
        ' The first server is gone; this run uses the non-numeric port and so must reach 587.
        Using smtp As New ServidorComLogin(587)
            Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                            Dim a = CType(f, eRecibo.frmAniversario)
                                                            Clicar(a.dgvAnivMes, (From r As DataGridViewRow In a.dgvAnivMes.Rows Where CStr(r.Cells(1).Value) = "Ana").First().Index, 4)
                                                            a.btnEnviarEmail.PerformClick()
                                                            f.Close()
                                                        End Sub))
                ' frm is out of scope outside the first Using block, so the default instance is
                ' used; it is the same window.
                eRecibo.My.MyProject.Forms.frmMainCad.emailAniversariante.PerformClick()
                Assert.StartsWith("Enviados...: Email's enviados!", d.Texto)
            End Using
            Assert.Equal("login-loja", smtp.Usuario)
        End Using
    End Sub

    <Fact>
    Public Sub Email_aniversariantes_sem_datas_fecha_sozinho()
        ' The only client has no birth date.
        Consultar("INSERT INTO Cliente (NomeCliente, Email, CliFor) VALUES ('Ana', 'ana@exemplo.com.br', 'T')")
        Dim frm = AbrirPrograma(New Dialogos())
        Using d As New Dialogos()
            frm.emailAniversariante.PerformClick()
            Assert.Equal("", d.Texto)
        End Using
        ' The birthday form closes by itself without any box.
        Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) f.Name = "frmAniversario"))
    End Sub

    <Fact>
    Public Sub Serial_atual_em_teste_e_obter_serial_mostra_aviso()
        Dim frm = AbrirPrograma(New Dialogos())
        Dim atual = "", aviso = ""
        ' Two modals in order: frmSerialAtual first, then frmShare from Obter Serial.
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        Dim s = CType(f, eRecibo.frmSerialAtual)
                                                        atual = s.lblVersao.Text & "|" & s.txtSerial.Text & "|" & s.lblValidade.Text
                                                        s.btnOk.PerformClick()
                                                    End Sub),
                                New Action(Of Form)(Sub(f)
                                                        aviso = CType(f, eRecibo.frmShare).lblTexto.Text
                                                        f.Close()
                                                    End Sub))
            frm.mnuSerialAtual.PerformClick()
            frm.mnuObterSerial.PerformClick()
        End Using
        ' Version, serial text and validity, joined with a bar.
        Assert.Equal("v.4 1914|Veja o menu Serial/Obter Serial|em teste...", atual)
        Assert.Contains("Número de instalação: " & eRecibo.Module1.strNumeroInstalacaoCADthor, aviso)
    End Sub

    <Fact>
    Public Sub Serial_entrado_grava_e_encerra_mas_so_vale_se_validado()
        Assert.Equal(0, RodarSeparado("MenusSeparados.GravarSerial"))
        Dim serial = File.ReadAllLines(Path.Combine(PastaSeparada, "serialKey.txt"))(0)
        ' The serial file's first line is the value typed.
        Assert.Equal(eRecibo.Module1.CriptografarString("Loja*00S"), serial)
        ' Copied into this process's folder, so the next start reads it.
        File.WriteAllText(Path.Combine(Pasta, "serialKey.txt"), serial)
        ' Though a serial is stored, the start still shows frmShare, as it does with no serial.
        Dim frm = AbrirPrograma(New Dialogos(New Action(Of Form)(Sub(f)
                                                                     Assert.Equal("frmShare", f.Name)
                                                                     f.Close()
                                                                 End Sub)))
        Dim validade = ""
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        validade = CType(f, eRecibo.frmSerialAtual).lblValidade.Text
                                                        f.Close()
                                                    End Sub))
            frm.mnuSerialAtual.PerformClick()
        End Using
        ' Entered but not validated, the serial leaves the program in test mode.
        Assert.Equal("em teste...", validade)
    End Sub

    <Fact>
    Public Sub Ajuda_mostra_sobre_tutorial_suporte_e_licenca()
        Dim frm = AbrirPrograma(New Dialogos())
        Dim sobre = ""
        ' Only Sobre opens a form; the tutorial, support and licence are MsgBoxes, each answered
        ' OK and kept in Mensagens in click order.
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        sobre = CType(f, eRecibo.frmSobre).lblTexto.Text
                                                        f.Close()
                                                    End Sub))
            frm.mnuSobreX.PerformClick()
            frm.mnuTutorialX.PerformClick()
            frm.mnuObterSuporteX.PerformClick()
            frm.mnuLicencaX.PerformClick()
            Assert.Contains("Versão: v.4 1914", sobre)
            Assert.StartsWith("Tutorial...: 1. Cadastre o cliente", d.Mensagens(0))
            Assert.Contains("Ver e Imprimir", d.Mensagens(0))
            ' The support text joins its lines with vbNewLine.
            Assert.Equal("Obter suporte...: Para obter suporte, informe:" & vbNewLine & "Versão: v.4 1914" & vbNewLine &
                         "Número de instalação: " & eRecibo.Module1.strNumeroInstalacaoCADthor, d.Mensagens(1))
            Assert.StartsWith("Licença de uso...: Com um serial válido para o eRecibo", d.Mensagens(2))
            Assert.Contains("modo de teste", d.Mensagens(2))
        End Using
    End Sub

    <Fact>
    Public Sub Senha_nova_em_branco_com_atual_errada_e_recusada()
        eRecibo.Module1.CriarArquivoSenha5("abc123")
        ' The start asks for the password, which is answered correctly.
        Dim frm = AbrirPrograma(New Dialogos(EntrarSenha("abc123")))
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        Dim s = CType(f, eRecibo.frmSenhaMaster)
                                                        s.txtSenhaAtual.Text = "errada"
                                                        ' A blank new password with a wrong current one is
                                                        ' refused with one box; Cancelar then closes the
                                                        ' form.
                                                        s.btnSalvarNew.PerformClick()
                                                        s.btnCancelarNew.PerformClick()
                                                    End Sub))
            frm.mnuSenhaX.PerformClick()
            Assert.Equal("Erro...: Senha atual não confere.", d.Texto)
        End Using
        ' autor.dll still holds the old password's encoding.
        Assert.Equal(eRecibo.Module1.CodificarStringHex("abc123"), File.ReadAllLines(Path.Combine(Pasta, "autor.dll"))(0))
        FecharPrograma()
        Dim pedida = False
        ' After a restart the password is still asked for; pedida records whether the first modal
        ' is frmSenhaCheck before answering it.
        AbrirPrograma(New Dialogos(New Action(Of Form)(Sub(f)
                                                           pedida = f.Name = "frmSenhaCheck"
                                                           EntrarSenha("abc123")(f)
                                                       End Sub)))
        Assert.True(pedida)
    End Sub

    <Fact>
    Public Sub Senha_nova_em_branco_com_atual_certa_limpa_a_senha()
        Assert.Equal(0, RodarSeparado("MenusSeparados.LimparSenha"))
        ' Clearing leaves autor.dll in place, holding the encoding of strSenhaMaster.
        Assert.Equal(eRecibo.Module1.CodificarStringHex(eRecibo.Module1.strSenhaMaster), File.ReadAllLines(Path.Combine(PastaSeparada, "autor.dll"))(0))
    End Sub

    ''' <summary>
    ''' Friend and Shared, so MenusSeparados can answer the start's password prompt with it.
    ''' </summary>
    Friend Shared Function EntrarSenha(senha As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, eRecibo.frmSenhaCheck).txtSenha.Text = senha
                   CType(f, eRecibo.frmSenhaCheck).btnOk.PerformClick()
               End Sub
    End Function

End Class

''' <summary>Menu jobs that end the program with End, run by RodarSeparado.</summary>
Public Class MenusSeparados

    ''' <summary>
    ''' The serial typed is CriptografarString of a fixed text, the value the calling test compares
    ''' with the file.
    ''' </summary>
    Public Sub GravarSerial()
        NovoBanco()
        Dim frm = AbrirPrograma(New Dialogos())
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        CType(f, eRecibo.frmEntrarSerial).txtSerial.Text = eRecibo.Module1.CriptografarString("Loja*00S")
                                                        CType(f, eRecibo.frmEntrarSerial).btnOk.PerformClick()
                                                    End Sub))
            frm.mnuEntrarSerial.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Stores a password and answers the start with it. It then saves a blank new password with the
    ''' right current one and answers the confirming box with OK.
    ''' </summary>
    Public Sub LimparSenha()
        NovoBanco()
        eRecibo.Module1.CriarArquivoSenha5("abc123")
        Dim frm = AbrirPrograma(New Dialogos(MenusTests.EntrarSenha("abc123")))
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        CType(f, eRecibo.frmSenhaMaster).txtSenhaAtual.Text = "abc123"
                                                        CType(f, eRecibo.frmSenhaMaster).btnSalvarNew.PerformClick()
                                                    End Sub), DialogResult.OK)
            frm.mnuSenhaX.PerformClick()
        End Using
    End Sub

End Class
