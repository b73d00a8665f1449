Partial Class frmMainCad
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainCad))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mainMenuX = New System.Windows.Forms.MenuStrip()
        Me.mnuUtilitarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCalculadoraX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCalendarioX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSerialX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObterSerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSerialAtual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEntrarSerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBancoX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopiarDadosX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRestaurarDadosX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCadastrarX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSenhaX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCadEmpresaX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.emailConfigurar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.emailAniversariante = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.emailCliente = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAjudaX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTutorialX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuObterSuporteX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLicencaX = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSobreX = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSeguranca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstBackup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstPesquisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstRelatorios = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstRecibo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSair = New System.Windows.Forms.ToolStripButton()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblNomeEmpresa = New System.Windows.Forms.Label()
        Me.lblVersao = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlCadastroDown = New System.Windows.Forms.Panel()
        Me.pnlRecRight = New System.Windows.Forms.Panel()
        Me.dgvRecibo = New System.Windows.Forms.DataGridView()
        Me.pnlRecLeft = New System.Windows.Forms.Panel()
        Me.txtDiaFinal = New System.Windows.Forms.MaskedTextBox()
        Me.txtDiaInicial = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnReciboPorPeriodo = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pnlCadastro = New System.Windows.Forms.Panel()
        Me.pnlCadastroUp = New System.Windows.Forms.Panel()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.txtPadrao = New System.Windows.Forms.TextBox()
        Me.btnSelFoto = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdCnpj = New System.Windows.Forms.RadioButton()
        Me.rdCPF = New System.Windows.Forms.RadioButton()
        Me.txtAniversario = New System.Windows.Forms.MaskedTextBox()
        Me.cmbUF = New System.Windows.Forms.ComboBox()
        Me.txtCep = New System.Windows.Forms.MaskedTextBox()
        Me.txtCpf = New System.Windows.Forms.MaskedTextBox()
        Me.lblNovoCadastro = New System.Windows.Forms.Label()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnExcluirCadMax = New System.Windows.Forms.Button()
        Me.btnNovoCadMax = New System.Windows.Forms.Button()
        Me.btnSalvarCadMax = New System.Windows.Forms.Button()
        Me.txtDiaCadastro = New System.Windows.Forms.TextBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.pnlEdown = New System.Windows.Forms.Panel()
        Me.cmbNome = New System.Windows.Forms.ComboBox()
        Me.pnlEup = New System.Windows.Forms.Panel()
        Me.rdFornecedor = New System.Windows.Forms.RadioButton()
        Me.rdCliente = New System.Windows.Forms.RadioButton()
        Me.pnlMain2 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mainMenuX.SuspendLayout()
        Me.tstMain.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlCadastroDown.SuspendLayout()
        Me.pnlRecRight.SuspendLayout()
        CType(Me.dgvRecibo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRecLeft.SuspendLayout()
        Me.pnlCadastro.SuspendLayout()
        Me.pnlCadastroUp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLeft.SuspendLayout()
        Me.pnlEdown.SuspendLayout()
        Me.pnlEup.SuspendLayout()
        Me.pnlMain2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenuX
        '
        Me.mainMenuX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.mainMenuX.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUtilitarios, Me.mnuSerialX, Me.mnuBancoX, Me.mnuCadastrarX, Me.mnuEmail, Me.mnuAjudaX})
        Me.mainMenuX.Location = New System.Drawing.Point(10, 10)
        Me.mainMenuX.Name = "mainMenuX"
        Me.mainMenuX.Size = New System.Drawing.Size(934, 24)
        Me.mainMenuX.TabIndex = 92
        Me.mainMenuX.Text = "MenuStrip1"
        '
        'mnuUtilitarios
        '
        Me.mnuUtilitarios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalculadoraX, Me.ToolStripSeparator8, Me.mnuCalendarioX})
        Me.mnuUtilitarios.Name = "mnuUtilitarios"
        Me.mnuUtilitarios.Size = New System.Drawing.Size(69, 20)
        Me.mnuUtilitarios.Text = "&Utilitários"
        '
        'mnuCalculadoraX
        '
        Me.mnuCalculadoraX.Name = "mnuCalculadoraX"
        Me.mnuCalculadoraX.Size = New System.Drawing.Size(137, 22)
        Me.mnuCalculadoraX.Text = "Calculadora"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(134, 6)
        '
        'mnuCalendarioX
        '
        Me.mnuCalendarioX.Name = "mnuCalendarioX"
        Me.mnuCalendarioX.Size = New System.Drawing.Size(137, 22)
        Me.mnuCalendarioX.Text = "Calendario"
        '
        'mnuSerialX
        '
        Me.mnuSerialX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuObterSerial, Me.ToolStripSeparator11, Me.mnuSerialAtual, Me.ToolStripMenuItem2, Me.mnuEntrarSerial})
        Me.mnuSerialX.Name = "mnuSerialX"
        Me.mnuSerialX.Size = New System.Drawing.Size(47, 20)
        Me.mnuSerialX.Text = "Se&rial"
        '
        'mnuObterSerial
        '
        Me.mnuObterSerial.Name = "mnuObterSerial"
        Me.mnuObterSerial.Size = New System.Drawing.Size(162, 22)
        Me.mnuObterSerial.Text = "Obter Serial"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(159, 6)
        '
        'mnuSerialAtual
        '
        Me.mnuSerialAtual.Name = "mnuSerialAtual"
        Me.mnuSerialAtual.Size = New System.Drawing.Size(162, 22)
        Me.mnuSerialAtual.Text = "Serial Atual"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(159, 6)
        '
        'mnuEntrarSerial
        '
        Me.mnuEntrarSerial.Name = "mnuEntrarSerial"
        Me.mnuEntrarSerial.Size = New System.Drawing.Size(162, 22)
        Me.mnuEntrarSerial.Text = "Entrada do Serial"
        '
        'mnuBancoX
        '
        Me.mnuBancoX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopiarDadosX, Me.ToolStripSeparator10, Me.mnuRestaurarDadosX})
        Me.mnuBancoX.Name = "mnuBancoX"
        Me.mnuBancoX.Size = New System.Drawing.Size(104, 20)
        Me.mnuBancoX.Text = "&Banco de Dados"
        '
        'mnuCopiarDadosX
        '
        Me.mnuCopiarDadosX.Name = "mnuCopiarDadosX"
        Me.mnuCopiarDadosX.Size = New System.Drawing.Size(211, 22)
        Me.mnuCopiarDadosX.Text = "Copiar Banco de Dados"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(208, 6)
        '
        'mnuRestaurarDadosX
        '
        Me.mnuRestaurarDadosX.Name = "mnuRestaurarDadosX"
        Me.mnuRestaurarDadosX.Size = New System.Drawing.Size(211, 22)
        Me.mnuRestaurarDadosX.Text = "Restaurar Banco de Dados"
        '
        'mnuCadastrarX
        '
        Me.mnuCadastrarX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSenhaX, Me.ToolStripSeparator9, Me.mnuCadEmpresaX, Me.ToolStripSeparator5})
        Me.mnuCadastrarX.Name = "mnuCadastrarX"
        Me.mnuCadastrarX.Size = New System.Drawing.Size(69, 20)
        Me.mnuCadastrarX.Text = "&Cadastrar"
        '
        'mnuSenhaX
        '
        Me.mnuSenhaX.Name = "mnuSenhaX"
        Me.mnuSenhaX.Size = New System.Drawing.Size(163, 22)
        Me.mnuSenhaX.Text = "Senha de Acesso"
        Me.mnuSenhaX.ToolTipText = "Senha de acesso ao programa."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(160, 6)
        '
        'mnuCadEmpresaX
        '
        Me.mnuCadEmpresaX.Name = "mnuCadEmpresaX"
        Me.mnuCadEmpresaX.Size = New System.Drawing.Size(163, 22)
        Me.mnuCadEmpresaX.Text = "Empresa/usuário"
        Me.mnuCadEmpresaX.ToolTipText = "Empresa ou o usuário proprietário da licença."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(160, 6)
        '
        'mnuEmail
        '
        Me.mnuEmail.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.emailConfigurar, Me.ToolStripSeparator16, Me.emailAniversariante, Me.ToolStripSeparator13, Me.emailCliente, Me.ToolStripSeparator17})
        Me.mnuEmail.Name = "mnuEmail"
        Me.mnuEmail.Size = New System.Drawing.Size(48, 20)
        Me.mnuEmail.Text = "&Email"
        '
        'emailConfigurar
        '
        Me.emailConfigurar.Name = "emailConfigurar"
        Me.emailConfigurar.Size = New System.Drawing.Size(154, 22)
        Me.emailConfigurar.Text = "Configurar"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(151, 6)
        '
        'emailAniversariante
        '
        Me.emailAniversariante.Name = "emailAniversariante"
        Me.emailAniversariante.Size = New System.Drawing.Size(154, 22)
        Me.emailAniversariante.Text = "Aniversariantes"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(151, 6)
        '
        'emailCliente
        '
        Me.emailCliente.Name = "emailCliente"
        Me.emailCliente.Size = New System.Drawing.Size(154, 22)
        Me.emailCliente.Text = "Clientes"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(151, 6)
        '
        'mnuAjudaX
        '
        Me.mnuAjudaX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTutorialX, Me.ToolStripSeparator12, Me.mnuObterSuporteX, Me.ToolStripMenuItem3, Me.mnuLicencaX, Me.ToolStripMenuItem4, Me.mnuSobreX})
        Me.mnuAjudaX.Name = "mnuAjudaX"
        Me.mnuAjudaX.Size = New System.Drawing.Size(50, 20)
        Me.mnuAjudaX.Text = "&Ajuda"
        '
        'mnuTutorialX
        '
        Me.mnuTutorialX.Name = "mnuTutorialX"
        Me.mnuTutorialX.Size = New System.Drawing.Size(153, 22)
        Me.mnuTutorialX.Text = "Tutorial"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(150, 6)
        '
        'mnuObterSuporteX
        '
        Me.mnuObterSuporteX.Name = "mnuObterSuporteX"
        Me.mnuObterSuporteX.Size = New System.Drawing.Size(153, 22)
        Me.mnuObterSuporteX.Text = "Obter Suporte"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(150, 6)
        '
        'mnuLicencaX
        '
        Me.mnuLicencaX.Name = "mnuLicencaX"
        Me.mnuLicencaX.Size = New System.Drawing.Size(153, 22)
        Me.mnuLicencaX.Text = "Licença de Uso"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(150, 6)
        '
        'mnuSobreX
        '
        Me.mnuSobreX.Name = "mnuSobreX"
        Me.mnuSobreX.Size = New System.Drawing.Size(153, 22)
        Me.mnuSobreX.Text = "Sobre"
        '
        'tstMain
        '
        Me.tstMain.BackColor = System.Drawing.Color.LightGray
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.tstSeguranca, Me.ToolStripSeparator15, Me.tstBackup, Me.ToolStripSeparator3, Me.tstPesquisar, Me.ToolStripSeparator2, Me.tstRelatorios, Me.ToolStripSeparator4, Me.ToolStripSeparator6, Me.tstRecibo, Me.ToolStripSeparator7, Me.ToolStripSeparator14, Me.tstSair})
        Me.tstMain.Location = New System.Drawing.Point(10, 34)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(934, 38)
        Me.tstMain.TabIndex = 93
        Me.tstMain.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tstSeguranca
        '
        Me.tstSeguranca.Image = CType(resources.GetObject("tstSeguranca.Image"), System.Drawing.Image)
        Me.tstSeguranca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSeguranca.Name = "tstSeguranca"
        Me.tstSeguranca.Size = New System.Drawing.Size(124, 35)
        Me.tstSeguranca.Text = "Segurança dos Dados"
        Me.tstSeguranca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstSeguranca.ToolTipText = "Informação sobre Segurança de seus Dados"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 38)
        '
        'tstBackup
        '
        Me.tstBackup.Image = CType(resources.GetObject("tstBackup.Image"), System.Drawing.Image)
        Me.tstBackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstBackup.Name = "tstBackup"
        Me.tstBackup.Size = New System.Drawing.Size(56, 35)
        Me.tstBackup.Text = " Backup "
        Me.tstBackup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstBackup.ToolTipText = "Cópia do banco de dados."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'tstPesquisar
        '
        Me.tstPesquisar.Image = CType(resources.GetObject("tstPesquisar.Image"), System.Drawing.Image)
        Me.tstPesquisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstPesquisar.Name = "tstPesquisar"
        Me.tstPesquisar.Size = New System.Drawing.Size(61, 35)
        Me.tstPesquisar.Text = "Pesquisar"
        Me.tstPesquisar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstPesquisar.ToolTipText = "Pesquisar textos, nomes, valores..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'tstRelatorios
        '
        Me.tstRelatorios.Image = CType(resources.GetObject("tstRelatorios.Image"), System.Drawing.Image)
        Me.tstRelatorios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRelatorios.Name = "tstRelatorios"
        Me.tstRelatorios.Size = New System.Drawing.Size(63, 35)
        Me.tstRelatorios.Text = "Relatórios"
        Me.tstRelatorios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstRelatorios.ToolTipText = "Relatórios diversos de clientes."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 38)
        '
        'tstRecibo
        '
        Me.tstRecibo.Image = CType(resources.GetObject("tstRecibo.Image"), System.Drawing.Image)
        Me.tstRecibo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRecibo.Name = "tstRecibo"
        Me.tstRecibo.Size = New System.Drawing.Size(53, 35)
        Me.tstRecibo.Text = " Recibo "
        Me.tstRecibo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstRecibo.ToolTipText = "Cria um recibo para um  cliente cadastrado."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 38)
        '
        'tstSair
        '
        Me.tstSair.Image = CType(resources.GetObject("tstSair.Image"), System.Drawing.Image)
        Me.tstSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSair.Name = "tstSair"
        Me.tstSair.Size = New System.Drawing.Size(42, 35)
        Me.tstSair.Text = "  Sair  "
        Me.tstSair.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstSair.ToolTipText = "Encerra o programa."
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Gray
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.lblNomeEmpresa)
        Me.pnlMain.Controls.Add(Me.lblVersao)
        Me.pnlMain.Controls.Add(Me.picLogo)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(10, 72)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(20)
        Me.pnlMain.Size = New System.Drawing.Size(934, 57)
        Me.pnlMain.TabIndex = 94
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(739, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "eRecibo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNomeEmpresa
        '
        Me.lblNomeEmpresa.AutoSize = True
        Me.lblNomeEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeEmpresa.ForeColor = System.Drawing.Color.White
        Me.lblNomeEmpresa.Location = New System.Drawing.Point(130, 22)
        Me.lblNomeEmpresa.Name = "lblNomeEmpresa"
        Me.lblNomeEmpresa.Size = New System.Drawing.Size(221, 17)
        Me.lblNomeEmpresa.TabIndex = 85
        Me.lblNomeEmpresa.Text = "Nome da empresa ou usuário"
        '
        'lblVersao
        '
        Me.lblVersao.AutoSize = True
        Me.lblVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersao.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblVersao.Location = New System.Drawing.Point(799, 24)
        Me.lblVersao.Name = "lblVersao"
        Me.lblVersao.Size = New System.Drawing.Size(59, 13)
        Me.lblVersao.TabIndex = 93
        Me.lblVersao.Text = "lblVersao"
        Me.lblVersao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Location = New System.Drawing.Point(69, 3)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(50, 50)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 73
        Me.picLogo.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLogo, "Logo da empresa.")
        '
        'pnlRight
        '
        Me.pnlRight.AutoScroll = True
        Me.pnlRight.BackColor = System.Drawing.Color.DarkGray
        Me.pnlRight.Controls.Add(Me.pnlCadastroDown)
        Me.pnlRight.Controls.Add(Me.pnlCadastro)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(216, 10)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlRight.Size = New System.Drawing.Size(708, 523)
        Me.pnlRight.TabIndex = 89
        '
        'pnlCadastroDown
        '
        Me.pnlCadastroDown.AutoScroll = True
        Me.pnlCadastroDown.BackColor = System.Drawing.Color.DarkGray
        Me.pnlCadastroDown.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCadastroDown.Controls.Add(Me.pnlRecRight)
        Me.pnlCadastroDown.Controls.Add(Me.pnlRecLeft)
        Me.pnlCadastroDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCadastroDown.Location = New System.Drawing.Point(5, 349)
        Me.pnlCadastroDown.Name = "pnlCadastroDown"
        Me.pnlCadastroDown.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlCadastroDown.Size = New System.Drawing.Size(698, 169)
        Me.pnlCadastroDown.TabIndex = 88
        '
        'pnlRecRight
        '
        Me.pnlRecRight.BackColor = System.Drawing.Color.LightGray
        Me.pnlRecRight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRecRight.Controls.Add(Me.dgvRecibo)
        Me.pnlRecRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRecRight.Location = New System.Drawing.Point(224, 10)
        Me.pnlRecRight.Name = "pnlRecRight"
        Me.pnlRecRight.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlRecRight.Size = New System.Drawing.Size(460, 145)
        Me.pnlRecRight.TabIndex = 114
        '
        'dgvRecibo
        '
        Me.dgvRecibo.AllowUserToAddRows = False
        Me.dgvRecibo.AllowUserToDeleteRows = False
        Me.dgvRecibo.AllowUserToResizeColumns = False
        Me.dgvRecibo.AllowUserToResizeRows = False
        Me.dgvRecibo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.dgvRecibo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvRecibo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = " "
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRecibo.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRecibo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRecibo.Location = New System.Drawing.Point(5, 5)
        Me.dgvRecibo.MultiSelect = False
        Me.dgvRecibo.Name = "dgvRecibo"
        Me.dgvRecibo.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRecibo.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRecibo.RowHeadersVisible = False
        Me.dgvRecibo.RowHeadersWidth = 21
        DataGridViewCellStyle3.NullValue = " "
        Me.dgvRecibo.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvRecibo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRecibo.Size = New System.Drawing.Size(446, 131)
        Me.dgvRecibo.TabIndex = 111
        Me.dgvRecibo.Tag = "461"
        '
        'pnlRecLeft
        '
        Me.pnlRecLeft.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlRecLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRecLeft.Controls.Add(Me.txtDiaFinal)
        Me.pnlRecLeft.Controls.Add(Me.txtDiaInicial)
        Me.pnlRecLeft.Controls.Add(Me.Label14)
        Me.pnlRecLeft.Controls.Add(Me.Label11)
        Me.pnlRecLeft.Controls.Add(Me.btnReciboPorPeriodo)
        Me.pnlRecLeft.Controls.Add(Me.Label13)
        Me.pnlRecLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlRecLeft.Location = New System.Drawing.Point(10, 10)
        Me.pnlRecLeft.Name = "pnlRecLeft"
        Me.pnlRecLeft.Size = New System.Drawing.Size(214, 145)
        Me.pnlRecLeft.TabIndex = 113
        '
        'txtDiaFinal
        '
        Me.txtDiaFinal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDiaFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaFinal.Location = New System.Drawing.Point(83, 71)
        Me.txtDiaFinal.Mask = "00/00/0000"
        Me.txtDiaFinal.Name = "txtDiaFinal"
        Me.txtDiaFinal.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDiaFinal.Size = New System.Drawing.Size(105, 23)
        Me.txtDiaFinal.TabIndex = 13
        Me.txtDiaFinal.ValidatingType = GetType(Date)
        '
        'txtDiaInicial
        '
        Me.txtDiaInicial.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDiaInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaInicial.Location = New System.Drawing.Point(83, 34)
        Me.txtDiaInicial.Mask = "00/00/0000"
        Me.txtDiaInicial.Name = "txtDiaInicial"
        Me.txtDiaInicial.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDiaInicial.Size = New System.Drawing.Size(105, 23)
        Me.txtDiaInicial.TabIndex = 12
        Me.txtDiaInicial.ValidatingType = GetType(Date)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 15)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Listar Recibos no período:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Dia Inicial..:"
        '
        'btnReciboPorPeriodo
        '
        Me.btnReciboPorPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReciboPorPeriodo.Location = New System.Drawing.Point(83, 107)
        Me.btnReciboPorPeriodo.Name = "btnReciboPorPeriodo"
        Me.btnReciboPorPeriodo.Size = New System.Drawing.Size(105, 24)
        Me.btnReciboPorPeriodo.TabIndex = 7
        Me.btnReciboPorPeriodo.Text = "&Listar"
        Me.btnReciboPorPeriodo.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 15)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Dia Final..:"
        '
        'pnlCadastro
        '
        Me.pnlCadastro.AutoScroll = True
        Me.pnlCadastro.BackColor = System.Drawing.Color.Maroon
        Me.pnlCadastro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCadastro.Controls.Add(Me.pnlCadastroUp)
        Me.pnlCadastro.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCadastro.ForeColor = System.Drawing.Color.Black
        Me.pnlCadastro.Location = New System.Drawing.Point(5, 5)
        Me.pnlCadastro.Name = "pnlCadastro"
        Me.pnlCadastro.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlCadastro.Size = New System.Drawing.Size(698, 344)
        Me.pnlCadastro.TabIndex = 87
        '
        'pnlCadastroUp
        '
        Me.pnlCadastroUp.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCadastroUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCadastroUp.Controls.Add(Me.btnImprimir)
        Me.pnlCadastroUp.Controls.Add(Me.txtPadrao)
        Me.pnlCadastroUp.Controls.Add(Me.btnSelFoto)
        Me.pnlCadastroUp.Controls.Add(Me.GroupBox2)
        Me.pnlCadastroUp.Controls.Add(Me.txtAniversario)
        Me.pnlCadastroUp.Controls.Add(Me.cmbUF)
        Me.pnlCadastroUp.Controls.Add(Me.txtCep)
        Me.pnlCadastroUp.Controls.Add(Me.txtCpf)
        Me.pnlCadastroUp.Controls.Add(Me.lblNovoCadastro)
        Me.pnlCadastroUp.Controls.Add(Me.picFoto)
        Me.pnlCadastroUp.Controls.Add(Me.Label9)
        Me.pnlCadastroUp.Controls.Add(Me.Label10)
        Me.pnlCadastroUp.Controls.Add(Me.Label2)
        Me.pnlCadastroUp.Controls.Add(Me.Label6)
        Me.pnlCadastroUp.Controls.Add(Me.Label7)
        Me.pnlCadastroUp.Controls.Add(Me.Label8)
        Me.pnlCadastroUp.Controls.Add(Me.Label12)
        Me.pnlCadastroUp.Controls.Add(Me.Label4)
        Me.pnlCadastroUp.Controls.Add(Me.Label3)
        Me.pnlCadastroUp.Controls.Add(Me.Label5)
        Me.pnlCadastroUp.Controls.Add(Me.btnExcluirCadMax)
        Me.pnlCadastroUp.Controls.Add(Me.btnNovoCadMax)
        Me.pnlCadastroUp.Controls.Add(Me.btnSalvarCadMax)
        Me.pnlCadastroUp.Controls.Add(Me.txtDiaCadastro)
        Me.pnlCadastroUp.Controls.Add(Me.txtNome)
        Me.pnlCadastroUp.Controls.Add(Me.txtComentario)
        Me.pnlCadastroUp.Controls.Add(Me.txtEmail)
        Me.pnlCadastroUp.Controls.Add(Me.txtTelefone)
        Me.pnlCadastroUp.Controls.Add(Me.txtEndereco)
        Me.pnlCadastroUp.Controls.Add(Me.txtCidade)
        Me.pnlCadastroUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCadastroUp.Location = New System.Drawing.Point(5, 5)
        Me.pnlCadastroUp.Name = "pnlCadastroUp"
        Me.pnlCadastroUp.Size = New System.Drawing.Size(684, 330)
        Me.pnlCadastroUp.TabIndex = 5
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.Transparent
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.Location = New System.Drawing.Point(26, 281)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(80, 28)
        Me.btnImprimir.TabIndex = 95
        Me.btnImprimir.Text = "&Imprimir"
        Me.ToolTip1.SetToolTip(Me.btnImprimir, "Imprimir dados do cliente selecionado.")
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'txtPadrao
        '
        Me.txtPadrao.Location = New System.Drawing.Point(534, 30)
        Me.txtPadrao.Multiline = True
        Me.txtPadrao.Name = "txtPadrao"
        Me.txtPadrao.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPadrao.Size = New System.Drawing.Size(97, 24)
        Me.txtPadrao.TabIndex = 94
        Me.txtPadrao.Text = resources.GetString("txtPadrao.Text")
        Me.txtPadrao.Visible = False
        '
        'btnSelFoto
        '
        Me.btnSelFoto.BackColor = System.Drawing.Color.Transparent
        Me.btnSelFoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelFoto.Location = New System.Drawing.Point(557, 271)
        Me.btnSelFoto.Name = "btnSelFoto"
        Me.btnSelFoto.Size = New System.Drawing.Size(99, 37)
        Me.btnSelFoto.TabIndex = 92
        Me.btnSelFoto.Text = "Selecionar Imagem"
        Me.ToolTip1.SetToolTip(Me.btnSelFoto, "Selecionar uma imagem do cliente.")
        Me.btnSelFoto.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdCnpj)
        Me.GroupBox2.Controls.Add(Me.rdCPF)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(204, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Size = New System.Drawing.Size(131, 32)
        Me.GroupBox2.TabIndex = 91
        Me.GroupBox2.TabStop = False
        '
        'rdCnpj
        '
        Me.rdCnpj.AutoSize = True
        Me.rdCnpj.ForeColor = System.Drawing.Color.Blue
        Me.rdCnpj.Location = New System.Drawing.Point(64, 10)
        Me.rdCnpj.Name = "rdCnpj"
        Me.rdCnpj.Size = New System.Drawing.Size(52, 17)
        Me.rdCnpj.TabIndex = 1
        Me.rdCnpj.Text = "CNPJ"
        Me.rdCnpj.UseVisualStyleBackColor = True
        '
        'rdCPF
        '
        Me.rdCPF.AutoSize = True
        Me.rdCPF.Checked = True
        Me.rdCPF.ForeColor = System.Drawing.Color.Blue
        Me.rdCPF.Location = New System.Drawing.Point(4, 10)
        Me.rdCPF.Name = "rdCPF"
        Me.rdCPF.Size = New System.Drawing.Size(45, 17)
        Me.rdCPF.TabIndex = 0
        Me.rdCPF.TabStop = True
        Me.rdCPF.Text = "CPF"
        Me.rdCPF.UseVisualStyleBackColor = True
        '
        'txtAniversario
        '
        Me.txtAniversario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAniversario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAniversario.Location = New System.Drawing.Point(88, 244)
        Me.txtAniversario.Mask = "00/00/0000"
        Me.txtAniversario.Name = "txtAniversario"
        Me.txtAniversario.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtAniversario.Size = New System.Drawing.Size(95, 19)
        Me.txtAniversario.TabIndex = 38
        Me.txtAniversario.ValidatingType = GetType(Date)
        '
        'cmbUF
        '
        Me.cmbUF.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbUF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbUF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbUF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUF.FormattingEnabled = True
        Me.cmbUF.Items.AddRange(New Object() {"AC", "AL", "AM", "AP", "BA", "CE", "ES", "GO", "MA", "MG", "MS", "MT", "PA", "PE", "PB", "PI", "PR", "RJ", "RN", "RO", "RR", "RS", "SC", "SE", "SP", "TO"})
        Me.cmbUF.Location = New System.Drawing.Point(334, 130)
        Me.cmbUF.MaxDropDownItems = 12
        Me.cmbUF.Name = "cmbUF"
        Me.cmbUF.Size = New System.Drawing.Size(45, 21)
        Me.cmbUF.TabIndex = 34
        '
        'txtCep
        '
        Me.txtCep.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCep.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCep.Location = New System.Drawing.Point(422, 130)
        Me.txtCep.Mask = "00000-000"
        Me.txtCep.Name = "txtCep"
        Me.txtCep.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtCep.Size = New System.Drawing.Size(106, 19)
        Me.txtCep.TabIndex = 35
        '
        'txtCpf
        '
        Me.txtCpf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCpf.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpf.Location = New System.Drawing.Point(341, 244)
        Me.txtCpf.Mask = "000,000,000-00"
        Me.txtCpf.Name = "txtCpf"
        Me.txtCpf.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtCpf.Size = New System.Drawing.Size(186, 19)
        Me.txtCpf.TabIndex = 39
        Me.txtCpf.Text = "11122233344"
        '
        'lblNovoCadastro
        '
        Me.lblNovoCadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNovoCadastro.ForeColor = System.Drawing.Color.Maroon
        Me.lblNovoCadastro.Location = New System.Drawing.Point(87, 11)
        Me.lblNovoCadastro.Name = "lblNovoCadastro"
        Me.lblNovoCadastro.Size = New System.Drawing.Size(187, 16)
        Me.lblNovoCadastro.TabIndex = 84
        Me.lblNovoCadastro.Text = "Entrada de novo cadastro"
        '
        'picFoto
        '
        Me.picFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFoto.Location = New System.Drawing.Point(540, 95)
        Me.picFoto.Name = "picFoto"
        Me.picFoto.Size = New System.Drawing.Size(130, 160)
        Me.picFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFoto.TabIndex = 71
        Me.picFoto.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(310, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 15)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Data do cadastro:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(384, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 16)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "Cep"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(23, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Email"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(23, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "Comentário"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(23, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "Aniversário"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(306, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 16)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "UF"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(23, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "Telefone"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(23, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Endereço"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(23, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Cidade"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(23, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Nome"
        '
        'btnExcluirCadMax
        '
        Me.btnExcluirCadMax.BackColor = System.Drawing.Color.Transparent
        Me.btnExcluirCadMax.Enabled = False
        Me.btnExcluirCadMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluirCadMax.Location = New System.Drawing.Point(183, 281)
        Me.btnExcluirCadMax.Name = "btnExcluirCadMax"
        Me.btnExcluirCadMax.Size = New System.Drawing.Size(80, 28)
        Me.btnExcluirCadMax.TabIndex = 59
        Me.btnExcluirCadMax.Text = "E&xcluir "
        Me.ToolTip1.SetToolTip(Me.btnExcluirCadMax, "Excluir cliente selecionado.")
        Me.btnExcluirCadMax.UseVisualStyleBackColor = False
        '
        'btnNovoCadMax
        '
        Me.btnNovoCadMax.BackColor = System.Drawing.Color.Transparent
        Me.btnNovoCadMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovoCadMax.Location = New System.Drawing.Point(305, 281)
        Me.btnNovoCadMax.Name = "btnNovoCadMax"
        Me.btnNovoCadMax.Size = New System.Drawing.Size(80, 28)
        Me.btnNovoCadMax.TabIndex = 58
        Me.btnNovoCadMax.Text = "&Novo "
        Me.ToolTip1.SetToolTip(Me.btnNovoCadMax, "Cadastrar novo cliente.")
        Me.btnNovoCadMax.UseVisualStyleBackColor = False
        '
        'btnSalvarCadMax
        '
        Me.btnSalvarCadMax.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvarCadMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarCadMax.Location = New System.Drawing.Point(429, 281)
        Me.btnSalvarCadMax.Name = "btnSalvarCadMax"
        Me.btnSalvarCadMax.Size = New System.Drawing.Size(80, 28)
        Me.btnSalvarCadMax.TabIndex = 40
        Me.btnSalvarCadMax.Text = "&Salvar "
        Me.ToolTip1.SetToolTip(Me.btnSalvarCadMax, "Gravar dados do cliente.")
        Me.btnSalvarCadMax.UseVisualStyleBackColor = False
        '
        'txtDiaCadastro
        '
        Me.txtDiaCadastro.BackColor = System.Drawing.Color.Gainsboro
        Me.txtDiaCadastro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDiaCadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaCadastro.Location = New System.Drawing.Point(416, 8)
        Me.txtDiaCadastro.MaxLength = 10
        Me.txtDiaCadastro.Name = "txtDiaCadastro"
        Me.txtDiaCadastro.ReadOnly = True
        Me.txtDiaCadastro.Size = New System.Drawing.Size(112, 19)
        Me.txtDiaCadastro.TabIndex = 41
        Me.txtDiaCadastro.TabStop = False
        Me.txtDiaCadastro.Text = "txtDiaCadastro"
        '
        'txtNome
        '
        Me.txtNome.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(88, 40)
        Me.txtNome.MaxLength = 45
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(440, 19)
        Me.txtNome.TabIndex = 30
        Me.txtNome.Text = "txtNome"
        '
        'txtComentario
        '
        Me.txtComentario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtComentario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario.Location = New System.Drawing.Point(88, 190)
        Me.txtComentario.MaxLength = 255
        Me.txtComentario.Multiline = True
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComentario.Size = New System.Drawing.Size(440, 40)
        Me.txtComentario.TabIndex = 37
        Me.txtComentario.Text = "txtComentario"
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(88, 160)
        Me.txtEmail.MaxLength = 45
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(440, 19)
        Me.txtEmail.TabIndex = 36
        Me.txtEmail.Text = "txtEmail"
        '
        'txtTelefone
        '
        Me.txtTelefone.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTelefone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelefone.Location = New System.Drawing.Point(88, 70)
        Me.txtTelefone.MaxLength = 35
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(440, 19)
        Me.txtTelefone.TabIndex = 31
        Me.txtTelefone.Text = "txtTelefone"
        '
        'txtEndereco
        '
        Me.txtEndereco.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndereco.Location = New System.Drawing.Point(88, 100)
        Me.txtEndereco.MaxLength = 45
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.Size = New System.Drawing.Size(440, 19)
        Me.txtEndereco.TabIndex = 32
        Me.txtEndereco.Text = "txtEndereco"
        '
        'txtCidade
        '
        Me.txtCidade.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCidade.Location = New System.Drawing.Point(88, 130)
        Me.txtCidade.MaxLength = 45
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(215, 19)
        Me.txtCidade.TabIndex = 33
        Me.txtCidade.Text = "txtCidade"
        '
        'pnlLeft
        '
        Me.pnlLeft.AutoScroll = True
        Me.pnlLeft.BackColor = System.Drawing.Color.DarkGray
        Me.pnlLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlLeft.Controls.Add(Me.pnlEdown)
        Me.pnlLeft.Controls.Add(Me.pnlEup)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(10, 10)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlLeft.Size = New System.Drawing.Size(206, 523)
        Me.pnlLeft.TabIndex = 88
        '
        'pnlEdown
        '
        Me.pnlEdown.Controls.Add(Me.cmbNome)
        Me.pnlEdown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEdown.Location = New System.Drawing.Point(5, 44)
        Me.pnlEdown.Name = "pnlEdown"
        Me.pnlEdown.Size = New System.Drawing.Size(192, 470)
        Me.pnlEdown.TabIndex = 3
        '
        'cmbNome
        '
        Me.cmbNome.BackColor = System.Drawing.Color.Gainsboro
        Me.cmbNome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbNome.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNome.ForeColor = System.Drawing.Color.Black
        Me.cmbNome.Location = New System.Drawing.Point(0, 0)
        Me.cmbNome.Name = "cmbNome"
        Me.cmbNome.Size = New System.Drawing.Size(192, 470)
        Me.cmbNome.TabIndex = 1
        Me.cmbNome.Text = "Selecionar..."
        '
        'pnlEup
        '
        Me.pnlEup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEup.Controls.Add(Me.rdFornecedor)
        Me.pnlEup.Controls.Add(Me.rdCliente)
        Me.pnlEup.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEup.Location = New System.Drawing.Point(5, 5)
        Me.pnlEup.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlEup.Name = "pnlEup"
        Me.pnlEup.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlEup.Size = New System.Drawing.Size(192, 39)
        Me.pnlEup.TabIndex = 2
        '
        'rdFornecedor
        '
        Me.rdFornecedor.AutoSize = True
        Me.rdFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdFornecedor.ForeColor = System.Drawing.Color.Blue
        Me.rdFornecedor.Location = New System.Drawing.Point(83, 6)
        Me.rdFornecedor.Name = "rdFornecedor"
        Me.rdFornecedor.Size = New System.Drawing.Size(114, 21)
        Me.rdFornecedor.TabIndex = 2
        Me.rdFornecedor.Text = "Fornecedores"
        Me.rdFornecedor.UseVisualStyleBackColor = True
        '
        'rdCliente
        '
        Me.rdCliente.AutoSize = True
        Me.rdCliente.Checked = True
        Me.rdCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdCliente.ForeColor = System.Drawing.Color.Blue
        Me.rdCliente.Location = New System.Drawing.Point(5, 6)
        Me.rdCliente.Name = "rdCliente"
        Me.rdCliente.Size = New System.Drawing.Size(76, 21)
        Me.rdCliente.TabIndex = 1
        Me.rdCliente.TabStop = True
        Me.rdCliente.Text = "Clientes"
        Me.rdCliente.UseVisualStyleBackColor = True
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.DimGray
        Me.pnlMain2.Controls.Add(Me.pnlRight)
        Me.pnlMain2.Controls.Add(Me.pnlLeft)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain2.Location = New System.Drawing.Point(10, 129)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMain2.Size = New System.Drawing.Size(934, 543)
        Me.pnlMain2.TabIndex = 95
        '
        'frmMainCad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(954, 682)
        Me.Controls.Add(Me.pnlMain2)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.tstMain)
        Me.Controls.Add(Me.mainMenuX)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(970, 720)
        Me.Name = "frmMainCad"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "e-Recibo  *  emissão e controle de recibos e cadastros"
        Me.mainMenuX.ResumeLayout(False)
        Me.mainMenuX.PerformLayout()
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlCadastroDown.ResumeLayout(False)
        Me.pnlRecRight.ResumeLayout(False)
        CType(Me.dgvRecibo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRecLeft.ResumeLayout(False)
        Me.pnlRecLeft.PerformLayout()
        Me.pnlCadastro.ResumeLayout(False)
        Me.pnlCadastroUp.ResumeLayout(False)
        Me.pnlCadastroUp.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlEdown.ResumeLayout(False)
        Me.pnlEup.ResumeLayout(False)
        Me.pnlEup.PerformLayout()
        Me.pnlMain2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
