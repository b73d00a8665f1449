<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelatorio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelatorio))
        Me.rpvRelatorio = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.dgvRecibo = New System.Windows.Forms.DataGridView()
        Me.pnlReciboPeriodo = New System.Windows.Forms.Panel()
        Me.txtDiaFinal = New System.Windows.Forms.MaskedTextBox()
        Me.txtDiaInicial = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnReciboPorPeriodo = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.tstCliente = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstRecibo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlRecibo = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlDown = New System.Windows.Forms.Panel()
        CType(Me.dgvRecibo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlReciboPeriodo.SuspendLayout()
        Me.tstMain.SuspendLayout()
        Me.pnlRecibo.SuspendLayout()
        Me.pnlDown.SuspendLayout()
        Me.SuspendLayout()
        '
        'rpvRelatorio
        '
        Me.rpvRelatorio.AutoScroll = True
        Me.rpvRelatorio.AutoSize = True
        Me.rpvRelatorio.Location = New System.Drawing.Point(24, 32)
        Me.rpvRelatorio.Name = "rpvRelatorio"
        Me.rpvRelatorio.Size = New System.Drawing.Size(223, 62)
        Me.rpvRelatorio.TabIndex = 0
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
        Me.dgvRecibo.Location = New System.Drawing.Point(289, 46)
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
        Me.dgvRecibo.Size = New System.Drawing.Size(207, 48)
        Me.dgvRecibo.TabIndex = 112
        Me.dgvRecibo.Tag = "461"
        '
        'pnlReciboPeriodo
        '
        Me.pnlReciboPeriodo.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlReciboPeriodo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlReciboPeriodo.Controls.Add(Me.txtDiaFinal)
        Me.pnlReciboPeriodo.Controls.Add(Me.txtDiaInicial)
        Me.pnlReciboPeriodo.Controls.Add(Me.Label14)
        Me.pnlReciboPeriodo.Controls.Add(Me.Label11)
        Me.pnlReciboPeriodo.Controls.Add(Me.btnReciboPorPeriodo)
        Me.pnlReciboPeriodo.Controls.Add(Me.Label13)
        Me.pnlReciboPeriodo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlReciboPeriodo.Location = New System.Drawing.Point(0, 0)
        Me.pnlReciboPeriodo.Name = "pnlReciboPeriodo"
        Me.pnlReciboPeriodo.Size = New System.Drawing.Size(722, 87)
        Me.pnlReciboPeriodo.TabIndex = 114
        '
        'txtDiaFinal
        '
        Me.txtDiaFinal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDiaFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaFinal.Location = New System.Drawing.Point(94, 47)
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
        Me.txtDiaInicial.Location = New System.Drawing.Point(94, 10)
        Me.txtDiaInicial.Mask = "00/00/0000"
        Me.txtDiaInicial.Name = "txtDiaInicial"
        Me.txtDiaInicial.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDiaInicial.Size = New System.Drawing.Size(105, 23)
        Me.txtDiaInicial.TabIndex = 12
        Me.txtDiaInicial.ValidatingType = GetType(Date)
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(236, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(221, 37)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Selecione o período." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ou deixe em branco para listar tudo."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(23, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Dia Inicial..:"
        '
        'btnReciboPorPeriodo
        '
        Me.btnReciboPorPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReciboPorPeriodo.Location = New System.Drawing.Point(258, 44)
        Me.btnReciboPorPeriodo.Name = "btnReciboPorPeriodo"
        Me.btnReciboPorPeriodo.Size = New System.Drawing.Size(153, 28)
        Me.btnReciboPorPeriodo.TabIndex = 7
        Me.btnReciboPorPeriodo.Text = "&Listar Recibos"
        Me.btnReciboPorPeriodo.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(27, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 15)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Dia Final..:"
        '
        'tstMain
        '
        Me.tstMain.BackColor = System.Drawing.Color.LightGray
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstCliente, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.tstRecibo, Me.ToolStripSeparator3, Me.ToolStripSeparator5, Me.tstSair, Me.ToolStripSeparator4})
        Me.tstMain.Location = New System.Drawing.Point(5, 5)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(722, 38)
        Me.tstMain.TabIndex = 4
        Me.tstMain.Text = "ToolStrip1"
        '
        'tstCliente
        '
        Me.tstCliente.Image = CType(resources.GetObject("tstCliente.Image"), System.Drawing.Image)
        Me.tstCliente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstCliente.Name = "tstCliente"
        Me.tstCliente.Size = New System.Drawing.Size(147, 35)
        Me.tstCliente.Text = "   &Clientes /Fornecedores  "
        Me.tstCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstCliente.ToolTipText = "  Lista os Clientes e Fornecedores  "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'tstRecibo
        '
        Me.tstRecibo.Image = CType(resources.GetObject("tstRecibo.Image"), System.Drawing.Image)
        Me.tstRecibo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRecibo.Name = "tstRecibo"
        Me.tstRecibo.Size = New System.Drawing.Size(70, 35)
        Me.tstRecibo.Text = "   &Recibos   "
        Me.tstRecibo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstRecibo.ToolTipText = "Lista os recibos - todos ou por período."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 38)
        '
        'tstSair
        '
        Me.tstSair.Image = CType(resources.GetObject("tstSair.Image"), System.Drawing.Image)
        Me.tstSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSair.Name = "tstSair"
        Me.tstSair.Size = New System.Drawing.Size(54, 35)
        Me.tstSair.Text = "    &Sair    "
        Me.tstSair.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'pnlRecibo
        '
        Me.pnlRecibo.BackColor = System.Drawing.Color.Silver
        Me.pnlRecibo.Controls.Add(Me.Label1)
        Me.pnlRecibo.Controls.Add(Me.Label2)
        Me.pnlRecibo.Controls.Add(Me.pnlReciboPeriodo)
        Me.pnlRecibo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRecibo.Location = New System.Drawing.Point(5, 43)
        Me.pnlRecibo.Name = "pnlRecibo"
        Me.pnlRecibo.Size = New System.Drawing.Size(722, 135)
        Me.pnlRecibo.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 15)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Selecione uma linha para ver o Recibo."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(439, 15)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "Clique no cabeçalho da coluna para ordená-la. Clique novamente para inverter."
        '
        'pnlDown
        '
        Me.pnlDown.BackColor = System.Drawing.Color.DarkGray
        Me.pnlDown.Controls.Add(Me.rpvRelatorio)
        Me.pnlDown.Controls.Add(Me.dgvRecibo)
        Me.pnlDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDown.Location = New System.Drawing.Point(5, 178)
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Size = New System.Drawing.Size(722, 273)
        Me.pnlDown.TabIndex = 113
        '
        'frmRelatorio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(732, 456)
        Me.Controls.Add(Me.pnlDown)
        Me.Controls.Add(Me.pnlRecibo)
        Me.Controls.Add(Me.tstMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRelatorio"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Recibo  *  emissão e controle de recibos e cadastros"
        CType(Me.dgvRecibo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlReciboPeriodo.ResumeLayout(False)
        Me.pnlReciboPeriodo.PerformLayout()
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.pnlRecibo.ResumeLayout(False)
        Me.pnlRecibo.PerformLayout()
        Me.pnlDown.ResumeLayout(False)
        Me.pnlDown.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rpvRelatorio As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents dgvRecibo As System.Windows.Forms.DataGridView
    Friend WithEvents pnlReciboPeriodo As System.Windows.Forms.Panel
    Friend WithEvents txtDiaFinal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDiaInicial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnReciboPorPeriodo As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tstMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tstCliente As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstRecibo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlRecibo As System.Windows.Forms.Panel
    Friend WithEvents pnlDown As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
