' Sets up the main registration form at startup and fills its fields when a name is chosen. On
' load, if another copy of the program is already running, it brings that copy's window forward
' and closes itself. Otherwise it restores the window size and position from a config file,
' creating a default file first if none exists. It then either accepts a stored password or asks
' for one, validates the serial, and points the connection at erecibo.fdb beside the program
' before filling the client list and company, logo and email data. IniciarSemBancoDados leaves
' only a restricted set of menus usable when the password or database check fails. The shared
' formLoading flag keeps Resize and the name combo's handler idle while the form fills itself, and
' Option Compare Text makes string comparisons here ignore case.
Option Compare Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Microsoft.Reporting.WinForms
Partial Public Class frmMainCad
    Inherits System.Windows.Forms.Form


#Region "CARREGAR FORMULÁRIO"

    ''' <summary>
    ''' Runs on the form's Load event and is the only load routine here wired to it. The order
    ''' matters: the config file is read before the window is placed, because strMinMax, wSize,
    ''' hSize, xOrigem and yOrigem come from Ler_arrConfig_UpdateVariaveis. The password gate comes
    ''' next and may end in restricted mode. The connection string must be set before the Preencher_
    ''' calls that read data.
    ''' </summary>
    Private Sub frmMainCad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'VERIFICANDO PROCESSOS ABERTOS
        Dim proccurrent As Process
        proccurrent = Process.GetCurrentProcess() ' get the process
        Dim proccurrentId As Integer = proccurrent.Id ' getting the current process ID
        Dim Process_Id As Integer
        Dim myProcess() As Process
        Dim CurrentProcessName As String = proccurrent.ProcessName
        ' The list includes this process too, so a length above one means another copy with the
        ' same process name is running.
        myProcess = Process.GetProcessesByName(CurrentProcessName) 'client

        'VERIFICANDO PROCESSOS ABERTOS
        If myProcess.Length > 1 Then 'ja existe processo aberto
            ' The body exits on its first pass. If entry 0 is this process, the other copy is
            ' taken from entry 1; otherwise entry 0 is used. For example, with ids [500, 812] and
            ' this process 812, Process_Id becomes 500. With three or more copies, only the first
            ' two entries are looked at.
            For i As Integer = 0 To myProcess.Length - 1
                If proccurrentId = myProcess(0).Id Then
                    Process_Id = myProcess(1).Id
                    Exit For
                Else
                    Process_Id = myProcess(0).Id
                    Exit For
                End If
            Next

            Dim id As IntPtr
            Dim myprocess1 As Process = System.Diagnostics.Process.GetProcessById(Process_Id)
            id = myprocess1.MainWindowHandle
            ' Hands the other copy's main window handle to ShowWindow. Closing inside Load then
            ' ends this instance before any config, password or database step runs.
            ShowWindow(id, 9)

            Me.Close()
            Exit Sub
        End If
        ' Set before the window is resized and moved, so the Resize events this raises return
        ' early instead of writing the layout back to the config file.
        formLoading = True

        lblVersao.Text = strVersao

        strPathReport = Replace(Application.StartupPath, "\bin", "", , , CompareMethod.Text) 'para aplicação
        strPathReport = Application.StartupPath 'para constr
        Dim pathconfiginifile As String = Application.StartupPath + "\" + strConfigFile
        Dim fileinfo_configInifile As New FileInfo(pathconfiginifile)
        ' A missing config file is first written with defaults, so ReadAllLines below has a file
        ' to read.
        If fileinfo_configInifile.Exists() = False Then
            WriteConfigFile_Padrao()
        End If

        'Pegando variaveis conforme arquivo config.ini 
        Try
            ' Any read or parse error is swallowed. The layout and other variables then keep
            ' whatever values they held before this call.
            arrConfig = System.IO.File.ReadAllLines(pathconfiginifile)
            Ler_arrConfig_UpdateVariaveis()
        Catch ex As Exception

        End Try

        ' With Option Compare Text, "maximized" also matches. Any other value leaves the window
        ' state and size as the designer set them.
        Select Case strMinMax
            Case "Maximized"
                Me.WindowState = FormWindowState.Maximized
            Case "Normal"
                Me.WindowState = FormWindowState.Normal
                Me.Size = New Size(wSize, hSize)
                ' A coordinate below -20 is reset to 0, so a window saved far off the left or top
                ' edge comes back on screen. For example, -8 is kept, while -300 becomes 0.
                If xOrigem < -20 Then xOrigem = 0
                If yOrigem < -20 Then yOrigem = 0
                Me.Location = New Point(xOrigem, yOrigem)
        End Select

        ' Runs before the password gate, so the record fields are reset on the full path and on
        ' both restricted paths.
        Limpar_NovoCadastro()

        Dim strReadCri As String = LerCriarSenha5()
        ' A stored value equal to strSenhaMaster skips the password dialog and jumps straight to
        ' the serial and database steps. Because of Option Compare Text, this comparison ignores
        ' case.
        If strReadCri = strSenhaMaster Then '================== ENTRADA COMPLETA TOTAL
            '============= CodLibCompleta_1
            GoTo Carregamentos
        End If

        'SEM BancoDADOS ================ SenhaCheck
        Dim wnd As New frmSenhaCheck
        ' ShowDialog blocks until frmSenhaCheck closes. Its outcome is then read from arrSenha,
        ' which needs at least three elements that CInt can convert, or this line throws.
        wnd.ShowDialog()
        Dim intSen_1, intSen_2, intSen_3 As Integer
        intSen_1 = CInt(arrSenha.GetValue(0))
        intSen_2 = CInt(arrSenha.GetValue(1))
        intSen_3 = CInt(arrSenha.GetValue(2))

        ' Only the second value decides: anything other than 1 starts restricted mode with origem
        ' 1 and stops loading here.
        If intSen_2 <> 1 Then '================ SEM BD
            IniciarSemBancoDados(1) '1= TomboSenha   2=SemBD
            formLoading = False
            Exit Sub
        End If


Carregamentos: '======================================================

        Dim boolVeretheredll As Boolean
        ' serialValido is cleared before validation runs, so a True left from earlier does not
        ' carry over unless ValidarSerial_SemLimite sets it again.
        boolVeretheredll = Verificar_ethereDLL()
        serialValido = False

        '=============== VALIDAÇÃO SERIAL SEM LIMITE RECIBOS + LIMITE EQUIPAMENTOS
        ValidarSerial_SemLimite()

        ' shareShow works as a one-shot flag: it is cleared before frmShare opens modally, so the
        ' form appears once each time the flag is raised.
        If shareShow = True Then
            shareShow = False
            frmShare.ShowDialog()
        End If


        lblNomeEmpresa.Text = strNomeEmpresa
        lblVersao.Text = strVersao

        'Atribuindo String de conexao ao banco de dados
        Dim pathbanco As String = Application.StartupPath
        Dim pathbancocompleto As String = Application.StartupPath + "\" + "erecibo.fdb"

        Dim fileinfo_Banco As New FileInfo(pathbancocompleto)
        Dim boolfileBancoExists As Boolean
        boolfileBancoExists = fileinfo_Banco.Exists
        ' This check chooses between full loading and restricted mode with origem 2. StrConexaoFB
        ' repeats the check before it builds the connection string.
        If boolfileBancoExists = True Then
            StrConexaoFB()
        Else
            MsgBox("Sem acesso ao Banco de dados: ausente ou com erro.", MsgBoxStyle.Information, "Sem banco de dados...")
            IniciarSemBancoDados(2) '1= TomboSenha   2=SemBD
            formLoading = False
            Exit Sub
        End If

        ' These calls come after StrConexaoFB, so the connection string is in place before they
        ' read data. The company label is assigned again after Preencher_dSetEmpresa, so any name
        ' it stores in strNomeEmpresa is shown.
        Preencher_cmbNomeCliente()

        Call Preencher_dSetEmpresa()

        lblNomeEmpresa.Text = strNomeEmpresa

        Call Preencher_LogoEmpresa()

        Call Preencher_dSetEmail()

        formLoading = False

    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only if called directly. It follows the same steps as
    ''' frmMainCad_Load, but checks with Verificaretheredll and validates with
    ''' ValidarSerial_NumEquip_SemLimite, whose result is kept in boolValidacao.
    ''' </summary>
    Private Sub frmMainCad_Load_OK_SemLimite_numEquip(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'VERIFICANDO PROCESSOS ABERTOS
        Dim proccurrent As Process
        proccurrent = Process.GetCurrentProcess() ' get the process
        Dim proccurrentId As Integer = proccurrent.Id ' getting the current process ID
        Dim Process_Id As Integer
        Dim myProcess() As Process
        Dim CurrentProcessName As String = proccurrent.ProcessName
        myProcess = Process.GetProcessesByName(CurrentProcessName) 'client

        'VERIFICANDO PROCESSOS ABERTOS
        If myProcess.Length > 1 Then 'ja existe processo aberto
            For i As Integer = 0 To myProcess.Length - 1
                If proccurrentId = myProcess(0).Id Then
                    Process_Id = myProcess(1).Id
                    Exit For
                Else
                    Process_Id = myProcess(0).Id
                    Exit For
                End If
            Next

            Dim id As IntPtr
            Dim myprocess1 As Process = System.Diagnostics.Process.GetProcessById(Process_Id)
            id = myprocess1.MainWindowHandle
            ShowWindow(id, 9)

            Me.Close()
            Exit Sub
        End If
        formLoading = True

        lblVersao.Text = strVersao

        strPathReport = Replace(Application.StartupPath, "\bin", "", , , CompareMethod.Text) 'para aplicação
        strPathReport = Application.StartupPath 'para constr
        Dim pathconfiginifile As String = Application.StartupPath + "\" + strConfigFile
        Dim fileinfo_configInifile As New FileInfo(pathconfiginifile)
        If fileinfo_configInifile.Exists() = False Then
            WriteConfigFile_Padrao()
        End If

        'Pegando variaveis conforme arquivo config.ini 
        Try
            arrConfig = System.IO.File.ReadAllLines(pathconfiginifile)
            Ler_arrConfig_UpdateVariaveis()
        Catch ex As Exception

        End Try

        Select Case strMinMax
            Case "Maximized"
                Me.WindowState = FormWindowState.Maximized
            Case "Normal"
                Me.WindowState = FormWindowState.Normal
                Me.Size = New Size(wSize, hSize)
                If xOrigem < -20 Then xOrigem = 0
                If yOrigem < -20 Then yOrigem = 0
                Me.Location = New Point(xOrigem, yOrigem)
        End Select

        Limpar_NovoCadastro()

        Dim strReadCri As String = LerCriarSenha5()
        If strReadCri = strSenhaMaster Then '================== ENTRADA COMPLETA TOTAL
            '============= CodLibCompleta_1
            GoTo Carregamentos
        End If
        'SEM BancoDADOS ================ SenhaCheck
        Dim wnd As New frmSenhaCheck
        wnd.ShowDialog()
        Dim intSen_1, intSen_2, intSen_3 As Integer
        intSen_1 = CInt(arrSenha.GetValue(0))
        intSen_2 = CInt(arrSenha.GetValue(1))
        intSen_3 = CInt(arrSenha.GetValue(2))

        If intSen_2 <> 1 Then '================ SEM BD
            IniciarSemBancoDados(1) '1= TomboSenha   2=SemBD
            formLoading = False
            Exit Sub
        End If


Carregamentos: '======================================================

        Dim boolVeretheredll, boolValidacao As Boolean
        boolVeretheredll = Verificaretheredll()
        serialValido = False
        ' As in the other routines, serialValido is cleared just before validation, so only this
        ' call can set it for the rest of the load.
        boolValidacao = ValidarSerial_NumEquip_SemLimite()

        If shareShow = True Then
            shareShow = False
            frmShare.ShowDialog()
        End If


        lblNomeEmpresa.Text = strNomeEmpresa
        lblVersao.Text = strVersao


        'Atribuindo String de conexao ao banco de dados
        Dim pathbanco As String = Application.StartupPath
        Dim pathbancocompleto As String = Application.StartupPath + "\" + "erecibo.fdb"

        Dim fileinfo_Banco As New FileInfo(pathbancocompleto)
        Dim boolfileBancoExists As Boolean
        boolfileBancoExists = fileinfo_Banco.Exists
        If boolfileBancoExists = True Then
            StrConexaoFB()
        Else
            MsgBox("Sem acesso ao Banco de dados: ausente ou com erro.", MsgBoxStyle.Information, "Sem banco de dados...")
            IniciarSemBancoDados(2) '1= TomboSenha   2=SemBD
            formLoading = False
            Exit Sub
        End If

        Preencher_cmbNomeCliente()

        Call Preencher_dSetEmpresa()

        lblNomeEmpresa.Text = strNomeEmpresa

        Call Preencher_LogoEmpresa()

        Call Preencher_dSetEmail()

        formLoading = False

    End Sub

    ''' <summary>
    ''' Has no Handles clause and mirrors the other load routines, with an annual serial check in
    ''' their place. After ValidarSerial_CadastroAnual it shows frmShare whenever serialValido is
    ''' False, and warns about expiry when it is True. The database is set up in either case, even
    ''' after a license has expired.
    ''' </summary>
    Private Sub frmMainCad_Load_OK_serialAnual(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim datHoje As Date

        'VERIFICANDO PROCESSOS ABERTOS
        Dim proccurrent As Process
        proccurrent = Process.GetCurrentProcess() ' get the process
        Dim proccurrentId As Integer = proccurrent.Id ' getting the current process ID
        Dim Process_Id As Integer
        Dim myProcess() As Process
        Dim CurrentProcessName As String = proccurrent.ProcessName
        myProcess = Process.GetProcessesByName(CurrentProcessName) 'client

        'VERIFICANDO PROCESSOS ABERTOS
        If myProcess.Length > 1 Then 'ja existe processo aberto
            For i As Integer = 0 To myProcess.Length - 1
                If proccurrentId = myProcess(0).Id Then
                    Process_Id = myProcess(1).Id
                    Exit For
                Else
                    Process_Id = myProcess(0).Id
                    Exit For
                End If
            Next

            Dim id As IntPtr
            Dim myprocess1 As Process = System.Diagnostics.Process.GetProcessById(Process_Id)
            id = myprocess1.MainWindowHandle
            ShowWindow(id, 9)

            Me.Close()
            Exit Sub
        End If
        formLoading = True

        lblVersao.Text = strVersao

        strPathReport = Replace(Application.StartupPath, "\bin", "", , , CompareMethod.Text) 'para aplicação
        strPathReport = Application.StartupPath 'para constr
        Dim pathconfiginifile As String = Application.StartupPath + "\" + strConfigFile
        Dim fileinfo_configInifile As New FileInfo(pathconfiginifile)
        If fileinfo_configInifile.Exists() = False Then
            WriteConfigFile_Padrao()
        End If

        'Pegando variaveis conforme arquivo config.ini 
        Try
            arrConfig = System.IO.File.ReadAllLines(pathconfiginifile)
            Ler_arrConfig_UpdateVariaveis()
        Catch ex As Exception

        End Try

        Select Case strMinMax
            Case "Maximized"
                Me.WindowState = FormWindowState.Maximized
            Case "Normal"
                Me.WindowState = FormWindowState.Normal
                Me.Size = New Size(wSize, hSize)
                If xOrigem < -20 Then xOrigem = 0
                If yOrigem < -20 Then yOrigem = 0
                Me.Location = New Point(xOrigem, yOrigem)
        End Select

        Limpar_NovoCadastro()

        Dim strReadCri As String = LerCriarSenha5()
        If strReadCri = strSenhaMaster Then '================== ENTRADA COMPLETA TOTAL
            '============= CodLibCompleta_1
            GoTo Carregamentos
        End If

        'SEM BancoDADOS ================ SenhaCheck
        Dim wnd As New frmSenhaCheck
        wnd.ShowDialog()
        Dim intSen_1, intSen_2, intSen_3 As Integer
        intSen_1 = CInt(arrSenha.GetValue(0))
        intSen_2 = CInt(arrSenha.GetValue(1))
        intSen_3 = CInt(arrSenha.GetValue(2))

        If intSen_2 <> 1 Then '================ SEM BD
            IniciarSemBancoDados(1) '1= TomboSenha   2=SemBD
            formLoading = False
            Exit Sub
        End If


Carregamentos: '======================================================

        Dim boolVeretheredll As Boolean
        boolVeretheredll = Verificaretheredll()
        serialValido = False
        Dim boolValidacao As Boolean
        boolValidacao = ValidarSerial_CadastroAnual()

        lblNomeEmpresa.Text = strNomeEmpresa
        lblVersao.Text = strVersao

        ' Here frmShare depends on the validation result instead of on the shareShow flag.
        If serialValido = False Then
            frmShare.ShowDialog()
        End If

        ' Converting to a short date string and back removes the time of day, so the comparison
        ' below works on whole dates in the current culture's format.
        datHoje = System.Convert.ToDateTime(Now.ToShortDateString)

        If serialValido = True Then
            ' DateDiff with DayOfYear counts whole days between the dates. For example, an expiry
            ' 10 days ahead gives 10 and shows "expira em 10 dia(s)". The same day gives 0 and
            ' shows the "HOJE" message. More than 15 days shows nothing, and a past date shows the
            ' critical expired message.
            If diaExpira >= datHoje Then
                Dim lngDias As Long = DateDiff(DateInterval.DayOfYear, datHoje, diaExpira)
                If lngDias <= 15 Then
                    If lngDias = 0 Then
                        MsgBox("Sua licença expira HOJE." + vbNewLine + "Veja o menu Serial/Obter Serial para novo período.", MsgBoxStyle.Information, "Validade da licença...")
                    Else
                        MsgBox("Sua licença expira em " + lngDias.ToString + " dia(s)." + vbNewLine + _
                                "Veja o menu Serial/Obter Serial para novo período.", MsgBoxStyle.Information, "Validade da licença...")
                    End If

                End If
            Else
                MsgBox("Sua licença EXPIROU." + vbNewLine + "Veja o menu Serial/Obter Serial para novo período.", MsgBoxStyle.Critical, "Validade da licença...")
            End If
        End If
        'Atribuindo String de conexao ao banco de dados
        Dim pathbanco As String = Application.StartupPath
        Dim pathbancocompleto As String = Application.StartupPath + "\" + "erecibo.fdb"

        Dim fileinfo_Banco As New FileInfo(pathbancocompleto)
        Dim boolfileBancoExists As Boolean
        boolfileBancoExists = fileinfo_Banco.Exists
        If boolfileBancoExists = True Then
            StrConexaoFB()
        Else
            MsgBox("Sem acesso ao Banco de dados: ausente ou com erro.", MsgBoxStyle.Information, "Sem banco de dados...")
            IniciarSemBancoDados(2) '1= TomboSenha   2=SemBD
            formLoading = False
            Exit Sub
        End If

        Preencher_cmbNomeCliente()

        Call Preencher_dSetEmpresa()

        Call Preencher_LogoEmpresa()

        Call Preencher_dSetEmail()

        formLoading = False

    End Sub

    ''' <summary>
    ''' Builds the connection string for a server on localhost, port 3050, pointing at erecibo.fdb
    ''' in the startup folder. The account name and password are read from the app settings on each
    ''' call.
    ''' </summary>
    Private Sub StrConexaoFB()

        'Atribuindo String de conexao ao banco de dados
        Dim pathbanco As String = Application.StartupPath
        Dim pathbancocompleto As String = pathbanco + "\" + "erecibo.fdb"

        Dim fileinfo_Banco As New FileInfo(pathbancocompleto)
        Dim boolfileBancoExists As Boolean
        boolfileBancoExists = fileinfo_Banco.Exists
        If boolfileBancoExists = True Then
            ' No pooling: under Mono, End hung at exit while the pool detached attachments older than 15 s.
            ' The account comes from the settings (App.config, next to the program as eRecibo.exe.config).
            sConnString = "User=" & Configuration.ConfigurationManager.AppSettings("UsuarioBanco") & ";Password=" & Configuration.ConfigurationManager.AppSettings("SenhaBanco") & ";Datasource=localhost;Port=3050;Dialect=3;Charset=NONE;Role=;Connection lifetime=15;Pooling=false;MinPoolSize=0;MaxPoolSize=50;Packet Size=8192;ServerType=1;Database="
            sConnString = sConnString + Application.StartupPath + "/erecibo.fdb"
            ' Only assigns the string to conexaoFB. Opening the connection is left to the methods
            ' that read data.
            conexaoFB.ConnectionString = sConnString
        Else
            MsgBox("Erro... Arquivo do banco de dados ausente.")
            ' A missing file switches to the no-database layout here as well, but formLoading is
            ' not changed by this method.
            IniciarSemBancoDados(2) '1= SenhaCheck;      2=SemBD
        End If

    End Sub

    ''' <summary>
    ''' Locks the form down for restricted use: panels and every toolbar item are disabled, then
    ''' only tstSair and tstSeguranca are re-enabled. With origem 1, the register menu is on with
    ''' its first entry on and its third off, and the database menu is off. With origem 2, the
    ''' register menu is off and the database menu is on with its third entry on. Utilities and help
    ''' end enabled, serial ends disabled, and any other top menu stays disabled.
    ''' </summary>
    Private Sub IniciarSemBancoDados(ByVal origem As Integer) '1= SenhaCheck;      2=SemBD

        'node Desabilita todos os Items ToolStripMain
        pnlLeft.Enabled = False
        pnlCadastro.Enabled = False
        pnlCadastroDown.Enabled = False

        Dim it As ToolStripItem
        For Each it In Me.tstMain.Items
            it.Enabled = False
        Next
        'node Habilita os itens autorizados
        tstMain.Items.Item("tstSair").Enabled = True
        tstMain.Items.Item("tstSeguranca").Enabled = True


        'root Desabilita os Menus
        Dim menu As ToolStripMenuItem
        ' The loop variable is a ToolStripMenuItem, so every top-level item in mainMenuX must be
        ' one, or the implicit cast throws.
        For Each menu In mainMenuX.Items
            ' Each menu is disabled first and re-enabled only if the Select below matches its
            ' name, so unlisted menus end disabled.
            menu.Enabled = False
            'This code will disable the menus.

            Select Case menu.Name
                Case "mnuUtilitarios"
                    menu.Enabled = True

                Case "mnuCadastrarX" 'cadastrar
                    Select Case origem
                        Case 1 '= SenhaCheck
                            menu.Enabled = True
                            menu.DropDownItems.Item(0).Enabled = True
                            menu.DropDownItems.Item(2).Enabled = False

                        Case 2 '= SemBD
                            menu.Enabled = False
                    End Select
                Case "mnuBancoX" 'banco de dados
                    Select Case origem
                        Case 1 '= SenhaCheck
                            menu.Enabled = False
                        Case 2 '= SemBD
                            menu.Enabled = True
                            menu.DropDownItems.Item(2).Enabled = True '= restaurar
                    End Select
                    ' Runs for both origins after the inner Select, so the database menu's first
                    ' entry is always left disabled.
                    menu.DropDownItems.Item(0).Enabled = False

                Case "mnuSerialX" 'serial
                    menu.Enabled = False
                Case "mnuAjudaX" 'ajuda
                    menu.Enabled = True


            End Select
        Next

    End Sub

    ''' <summary>
    ''' Refills cmbNome with column 1 of dSetFornecedor, row by row. This keeps the combo index
    ''' equal to the row index, which cmbNome_SelectedIndexChanged relies on. If the dataset fill
    ''' fails, the old items stay. In every case the method leaves formLoading False, whatever it
    ''' was before the call.
    ''' </summary>
    Private Sub Preencher_cmbNomeFornecedor()
        Dim boolResult As Boolean = Preencher_dSetFornecedor()
        If boolResult = False Then
            formLoading = False
            Exit Sub
        End If
        If cmbNome.Items.Count > 0 Then cmbNome.Items.Clear()
        ' Raised while items are added, so any selection change during the refill is ignored by
        ' cmbNome_SelectedIndexChanged.
        formLoading = True
        Dim i As Integer
        For i = 0 To dSetFornecedor.Tables(0).Rows.Count - 1
            cmbNome.Items.Add(dSetFornecedor.Tables(0).Rows(i).Item(1))
        Next
        formLoading = False
    End Sub

    ''' <summary>
    ''' Same refill as for suppliers, but from dSetCliente. When called during Load, it already sets
    ''' formLoading to False before Load's last steps.
    ''' </summary>
    Private Sub Preencher_cmbNomeCliente()
        Dim boolResult As Boolean = Preencher_dSetCliente()
        If boolResult = False Then
            formLoading = False
            Exit Sub
        End If
        If cmbNome.Items.Count > 0 Then cmbNome.Items.Clear()
        formLoading = True

        Dim i As Integer
        For i = 0 To dSetCliente.Tables(0).Rows.Count - 1
            cmbNome.Items.Add(dSetCliente.Tables(0).Rows(i).Item(1))
        Next
        formLoading = False
    End Sub

#End Region

#Region "REDIMENSIONAR FORMULÁRIO"

    ''' <summary>
    ''' Keeps the left panel at 30% of the right panel's width; for example, a 1000-pixel right
    ''' panel gives a 300-pixel left panel. The grid layout is redone even while loading. The window
    ''' state is recorded and the config written only after loading ends.
    ''' </summary>
    Private Sub frmMainCad_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        pnlLeft.Width = CInt(0.3 * pnlRight.Width)

        If dgvRecibo.Rows.Count > 0 Then
            ConfigurarGridRecibo()
        End If

        If formLoading = True Then
            Exit Sub
        End If


        Select Case Me.WindowState
            Case FormWindowState.Maximized
                strMinMax = "Maximized"

            ' A minimized window leaves strMinMax at its last value, so the config written below
            ' still holds Maximized or Normal.
            Case FormWindowState.Minimized

            Case FormWindowState.Normal
                strMinMax = "Normal"

        End Select

        Write_configTXT()

        'Altera layout modificado
        pnlLeft.Width = CInt(0.3 * pnlRight.Width)

    End Sub

#End Region

#Region "SELEÇÃO COMBO NOME"

    Private Sub txtNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNome.Click, txtComentario.Click, txtEmail.Click, txtTelefone.Click, txtEndereco.Click, txtCidade.Click

    End Sub

    Private Sub txtAniversario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAniversario.Click, txtCep.Click, txtCpf.Click, _
            txtDiaInicial.Click, txtDiaFinal.Click, txtAniversario.Enter, txtCep.Enter, txtCpf.Enter, txtDiaInicial.Enter, txtDiaFinal.Enter
        ' Moves the caret to the start of the mask, so typing begins at the first position
        ' whatever spot was clicked. Enter does the same for a box reached by Enter or Tab (Mono keeps the caret there).
        DirectCast(sender, MaskedTextBox).SelectionStart = 0
    End Sub

    Private Sub cmbNome_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbNome.MouseDown
        cmbNomeClique = True
    End Sub

    ''' <summary>
    ''' Does nothing while formLoading is set, so refilling the combo never loads a record by
    ''' accident.
    ''' </summary>
    Private Sub cmbNome_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNome.SelectedIndexChanged
        If formLoading = True Then
            Exit Sub
        End If
        Dim indexCmbNome As Integer = cmbNome.SelectedIndex
        ' The index is -1 when nothing is selected, for example after Items.Clear.
        If indexCmbNome < 0 Then Exit Sub

        btnExcluirCadMax.Enabled = True
        btnImprimir.Enabled = True
        btnReciboPorPeriodo.Enabled = True
        lblNovoCadastro.Visible = True
        novoCadastro = False
        pnlCadastro.BackColor = Color.DarkBlue

        ' The radio buttons choose the dataset, and column 0 of the selected row becomes
        ' intIdCliente. If neither button is checked, the fields and id stay as they were, but the
        ' receipt grid is still refreshed.
        If rdCliente.Checked = True Then
            'Preenche cadastro com dados  ******************** "C L I E N T E S"
            intIdCliente = CInt(dSetCliente.Tables(0).Rows(indexCmbNome).Item(0))
            PreencherCadastro(indexCmbNome, dSetCliente)
        ElseIf rdFornecedor.Checked = True Then '*************** "F O R N E C E D O R E S"
            '***************************************
            intIdCliente = CInt(dSetFornecedor.Tables(0).Rows(indexCmbNome).Item(0))
            PreencherCadastro(indexCmbNome, dSetFornecedor)
        End If

        ' Runs after intIdCliente is updated, so the grid is refreshed for the record just chosen.
        Preencher_dgvRecibo()
        btnSalvarCadMax.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies one dataset row into the edit fields by column position: 1 name, 2 address, 3 city, 4
    ''' state, 5 postal code, 6 phone, 7 registration date, 8 birthday, 9 comment, 10 email, 11 CPF
    ''' or CNPJ, and 12 photo bytes. Any change to the query's column order must be matched here. It
    ''' also sets strNomeCliente and strCpfCliente.
    ''' </summary>
    Private Sub PreencherCadastro(ByVal indexCmbNome As Integer, ByVal dSetCF As DataSet) 'dSetCF

        novoCadastro = False

        lblNovoCadastro.Visible = False

        txtDiaInicial.Text = ""
        txtDiaFinal.Text = ""

        btnExcluirCadMax.Enabled = True
        btnNovoCadMax.Enabled = True
        btnSalvarCadMax.Enabled = False

        If dSetCF.Tables(0).Rows(indexCmbNome).Item(1) IsNot Nothing Then
            txtNome.Text = dSetCF.Tables(0).Rows(indexCmbNome).Item(1).ToString
        Else : txtNome.Text = "" : End If
        txtNome.Text = Trim(txtNome.Text)
        strNomeCliente = Trim(txtNome.Text)

        ' A database null comes back as DBNull.Value, whose ToString is an empty string, so a null
        ' column clears its box.
        txtEndereco.Text = Trim(dSetCF.Tables(0).Rows(indexCmbNome).Item(2).ToString)
        txtCidade.Text = Trim(dSetCF.Tables(0).Rows(indexCmbNome).Item(3).ToString)
        cmbUF.Text = dSetCF.Tables(0).Rows(indexCmbNome).Item(4).ToString
        txtCep.Text = dSetCF.Tables(0).Rows(indexCmbNome).Item(5).ToString

        txtTelefone.Text = Trim(dSetCF.Tables(0).Rows(indexCmbNome).Item(6).ToString)

        ' "01/01/1000" reads the same whether the culture puts day or month first. The parsed
        ' value is always shown as day/month/year.
        Dim datLida As Date = System.Convert.ToDateTime("01/01/1000")
        DateTime.TryParse(dSetCF.Tables(0).Rows(indexCmbNome).Item(7).ToString, datLida)
        txtDiaCadastro.Text = Format(datLida, "dd/MM/yyyy")
        datLida = System.Convert.ToDateTime("01/01/1000")
        DateTime.TryParse(dSetCF.Tables(0).Rows(indexCmbNome).Item(8).ToString, datLida)
        ' A null birthday fails TryParse, which leaves Date.MinValue, not 01/01/1000.
        If datLida <= System.Convert.ToDateTime("01/01/1000") Then
            txtAniversario.Text = ""
        Else
            txtAniversario.Text = Format(datLida, "dd/MM/yyyy")
        End If

        txtComentario.Text = Trim(dSetCF.Tables(0).Rows(indexCmbNome).Item(9).ToString)
        txtEmail.Text = Trim(dSetCF.Tables(0).Rows(indexCmbNome).Item(10).ToString)

        Dim strCpfCnpj As String

        If dSetCF.Tables(0).Rows(indexCmbNome).Item(11) IsNot Nothing Then
            strCpfCnpj = Trim(dSetCF.Tables(0).Rows(indexCmbNome).Item(11).ToString)
            ' More than 14 characters after trimming selects the CNPJ mask; 14 or fewer select the
            ' CPF mask. The mask is set before the text: under Mono, setting Mask clears the text.
            If strCpfCnpj.Length > 14 Then '######## CNPJ 
                ' For example, an 18-character value selects the CNPJ mask, while an 11-character
                ' value selects the CPF mask.
                rdCnpj.Checked = True
                txtCpf.Mask = "00,000,000/0000-00"
                txtCpf.Text = strCpfCnpj
            Else '##############################    CPF
                rdCPF.Checked = True
                txtCpf.Mask = "000,000,000-00"
                txtCpf.Text = strCpfCnpj
            End If
        Else
            ' Here the text is cleared before the mask is set, so the box ends empty under the CPF
            ' mask.
            rdCPF.Checked = True
            txtCpf.Text = String.Empty
            txtCpf.Mask = "000,000,000-00"
        End If
        ' Read back from the masked box, so strCpfCliente holds the text as the mask leaves it,
        ' not the raw column value.
        strCpfCliente = Trim(txtCpf.Text)

        ' The old picture is cleared first, so a record with no photo does not keep the previous
        ' record's image.
        ApagarImagem(picFoto)
        strPathFoto = String.Empty

        Dim arrFoto As Byte()
        If dSetCF.Tables(0).Rows(indexCmbNome).Item(12) Is Nothing Or dSetCF.Tables(0).Rows(indexCmbNome).Item(12) Is DBNull.Value Then
            strPathFoto = String.Empty
            arrFoto = Nothing
        Else
            arrFoto = CType(dSetCF.Tables(0).Rows(indexCmbNome).Item(12), Byte())
        End If

        ' When there are no photo bytes, or no stream can be made, the method stops here and the
        ' picture box stays empty.
        Dim stream As MemoryStream = ConvertBytesToMemoryStream(arrFoto)

        If stream Is Nothing Then
            Exit Sub
        End If

        ' The stream is left open because an image loaded with FromStream needs its stream for as
        ' long as the image is in use.
        picFoto.Image = Image.FromStream(stream)
        picFoto.SizeMode = PictureBoxSizeMode.StretchImage

    End Sub

#End Region

End Class
