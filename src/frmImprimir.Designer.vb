<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImprimir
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImprimir))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.tstSelecionados = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstUmCliente = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSair = New System.Windows.Forms.ToolStripButton()
        Me.dGridImprimir = New System.Windows.Forms.DataGridView()
        Me.pnlUp = New System.Windows.Forms.Panel()
        Me.grCliFor = New System.Windows.Forms.GroupBox()
        Me.rbFornecedor = New System.Windows.Forms.RadioButton()
        Me.rbCliente = New System.Windows.Forms.RadioButton()
        Me.chk11 = New System.Windows.Forms.CheckBox()
        Me.chk9 = New System.Windows.Forms.CheckBox()
        Me.chk7 = New System.Windows.Forms.CheckBox()
        Me.chk8 = New System.Windows.Forms.CheckBox()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.chk10 = New System.Windows.Forms.CheckBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.chkTudo = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlDown = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tstMain.SuspendLayout()
        CType(Me.dGridImprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUp.SuspendLayout()
        Me.grCliFor.SuspendLayout()
        Me.pnlDown.SuspendLayout()
        Me.SuspendLayout()
        '
        'tstMain
        '
        Me.tstMain.BackColor = System.Drawing.Color.LightGray
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstSelecionados, Me.ToolStripSeparator1, Me.tstUmCliente, Me.ToolStripSeparator2, Me.tstSair})
        Me.tstMain.Location = New System.Drawing.Point(0, 0)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(752, 38)
        Me.tstMain.TabIndex = 0
        Me.tstMain.Text = "ToolStrip1"
        '
        'tstSelecionados
        '
        Me.tstSelecionados.Image = CType(resources.GetObject("tstSelecionados.Image"), System.Drawing.Image)
        Me.tstSelecionados.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSelecionados.Name = "tstSelecionados"
        Me.tstSelecionados.Size = New System.Drawing.Size(129, 35)
        Me.tstSelecionados.Text = "&Imprimir Selecionados"
        Me.tstSelecionados.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstSelecionados.ToolTipText = "Imprime todos os selecionados: o nome e os campos marcados."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tstUmCliente
        '
        Me.tstUmCliente.Image = CType(resources.GetObject("tstUmCliente.Image"), System.Drawing.Image)
        Me.tstUmCliente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstUmCliente.Name = "tstUmCliente"
        Me.tstUmCliente.Size = New System.Drawing.Size(91, 35)
        Me.tstUmCliente.Text = "  Imprimir &Um  "
        Me.tstUmCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstUmCliente.ToolTipText = "Imprime o primeiro selecionado na listagem."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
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
        'dGridImprimir
        '
        Me.dGridImprimir.AllowUserToAddRows = False
        Me.dGridImprimir.AllowUserToResizeRows = False
        Me.dGridImprimir.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dGridImprimir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dGridImprimir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = " "
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dGridImprimir.DefaultCellStyle = DataGridViewCellStyle1
        Me.dGridImprimir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dGridImprimir.Location = New System.Drawing.Point(5, 5)
        Me.dGridImprimir.Name = "dGridImprimir"
        Me.dGridImprimir.RowHeadersWidth = 21
        DataGridViewCellStyle2.NullValue = " "
        Me.dGridImprimir.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dGridImprimir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dGridImprimir.Size = New System.Drawing.Size(742, 255)
        Me.dGridImprimir.TabIndex = 108
        '
        'pnlUp
        '
        Me.pnlUp.BackColor = System.Drawing.Color.DimGray
        Me.pnlUp.Controls.Add(Me.grCliFor)
        Me.pnlUp.Controls.Add(Me.chk11)
        Me.pnlUp.Controls.Add(Me.chk9)
        Me.pnlUp.Controls.Add(Me.chk7)
        Me.pnlUp.Controls.Add(Me.chk8)
        Me.pnlUp.Controls.Add(Me.chk5)
        Me.pnlUp.Controls.Add(Me.chk10)
        Me.pnlUp.Controls.Add(Me.chk3)
        Me.pnlUp.Controls.Add(Me.chk6)
        Me.pnlUp.Controls.Add(Me.chk2)
        Me.pnlUp.Controls.Add(Me.chkTudo)
        Me.pnlUp.Controls.Add(Me.Label1)
        Me.pnlUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUp.Location = New System.Drawing.Point(0, 38)
        Me.pnlUp.Name = "pnlUp"
        Me.pnlUp.Size = New System.Drawing.Size(752, 102)
        Me.pnlUp.TabIndex = 109
        '
        'grCliFor
        '
        Me.grCliFor.BackColor = System.Drawing.Color.DarkGray
        Me.grCliFor.Controls.Add(Me.rbFornecedor)
        Me.grCliFor.Controls.Add(Me.rbCliente)
        Me.grCliFor.Location = New System.Drawing.Point(12, 9)
        Me.grCliFor.Name = "grCliFor"
        Me.grCliFor.Size = New System.Drawing.Size(123, 74)
        Me.grCliFor.TabIndex = 109
        Me.grCliFor.TabStop = False
        '
        'rbFornecedor
        '
        Me.rbFornecedor.AutoSize = True
        Me.rbFornecedor.Location = New System.Drawing.Point(10, 44)
        Me.rbFornecedor.Name = "rbFornecedor"
        Me.rbFornecedor.Size = New System.Drawing.Size(90, 17)
        Me.rbFornecedor.TabIndex = 110
        Me.rbFornecedor.Text = "Fornecedores"
        Me.rbFornecedor.UseVisualStyleBackColor = True
        '
        'rbCliente
        '
        Me.rbCliente.AutoSize = True
        Me.rbCliente.Checked = True
        Me.rbCliente.Location = New System.Drawing.Point(10, 17)
        Me.rbCliente.Name = "rbCliente"
        Me.rbCliente.Size = New System.Drawing.Size(62, 17)
        Me.rbCliente.TabIndex = 109
        Me.rbCliente.TabStop = True
        Me.rbCliente.Text = "Clientes"
        Me.rbCliente.UseVisualStyleBackColor = True
        '
        'chk11
        '
        Me.chk11.AutoSize = True
        Me.chk11.ForeColor = System.Drawing.Color.White
        Me.chk11.Location = New System.Drawing.Point(391, 52)
        Me.chk11.Name = "chk11"
        Me.chk11.Size = New System.Drawing.Size(78, 17)
        Me.chk11.TabIndex = 12
        Me.chk11.Text = "CPF/CNPJ"
        Me.chk11.UseVisualStyleBackColor = True
        '
        'chk9
        '
        Me.chk9.AutoSize = True
        Me.chk9.ForeColor = System.Drawing.Color.White
        Me.chk9.Location = New System.Drawing.Point(591, 13)
        Me.chk9.Name = "chk9"
        Me.chk9.Size = New System.Drawing.Size(79, 17)
        Me.chk9.TabIndex = 11
        Me.chk9.Text = "Comentário"
        Me.chk9.UseVisualStyleBackColor = True
        '
        'chk7
        '
        Me.chk7.AutoSize = True
        Me.chk7.ForeColor = System.Drawing.Color.White
        Me.chk7.Location = New System.Drawing.Point(591, 52)
        Me.chk7.Name = "chk7"
        Me.chk7.Size = New System.Drawing.Size(101, 17)
        Me.chk7.TabIndex = 10
        Me.chk7.Text = "Dia do cadastro"
        Me.chk7.UseVisualStyleBackColor = True
        '
        'chk8
        '
        Me.chk8.AutoSize = True
        Me.chk8.ForeColor = System.Drawing.Color.White
        Me.chk8.Location = New System.Drawing.Point(391, 13)
        Me.chk8.Name = "chk8"
        Me.chk8.Size = New System.Drawing.Size(78, 17)
        Me.chk8.TabIndex = 8
        Me.chk8.Text = "Aniversário"
        Me.chk8.UseVisualStyleBackColor = True
        '
        'chk5
        '
        Me.chk5.AutoSize = True
        Me.chk5.ForeColor = System.Drawing.Color.White
        Me.chk5.Location = New System.Drawing.Point(500, 13)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(47, 17)
        Me.chk5.TabIndex = 7
        Me.chk5.Text = "CEP"
        Me.chk5.UseVisualStyleBackColor = True
        '
        'chk10
        '
        Me.chk10.AutoSize = True
        Me.chk10.ForeColor = System.Drawing.Color.White
        Me.chk10.Location = New System.Drawing.Point(500, 52)
        Me.chk10.Name = "chk10"
        Me.chk10.Size = New System.Drawing.Size(51, 17)
        Me.chk10.TabIndex = 6
        Me.chk10.Text = "Email"
        Me.chk10.UseVisualStyleBackColor = True
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Checked = True
        Me.chk3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3.ForeColor = System.Drawing.Color.White
        Me.chk3.Location = New System.Drawing.Point(272, 52)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(95, 17)
        Me.chk3.TabIndex = 5
        Me.chk3.Text = "Cidade-Estado"
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk6
        '
        Me.chk6.AutoSize = True
        Me.chk6.Checked = True
        Me.chk6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk6.ForeColor = System.Drawing.Color.White
        Me.chk6.Location = New System.Drawing.Point(272, 13)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(68, 17)
        Me.chk6.TabIndex = 4
        Me.chk6.Text = "Telefone"
        Me.chk6.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Checked = True
        Me.chk2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk2.ForeColor = System.Drawing.Color.White
        Me.chk2.Location = New System.Drawing.Point(158, 52)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(72, 17)
        Me.chk2.TabIndex = 3
        Me.chk2.Text = "Endereço"
        Me.chk2.UseVisualStyleBackColor = True
        '
        'chkTudo
        '
        Me.chkTudo.AutoSize = True
        Me.chkTudo.ForeColor = System.Drawing.Color.White
        Me.chkTudo.Location = New System.Drawing.Point(158, 13)
        Me.chkTudo.Name = "chkTudo"
        Me.chkTudo.Size = New System.Drawing.Size(105, 17)
        Me.chkTudo.TabIndex = 2
        Me.chkTudo.Text = "Selecionar todos"
        Me.chkTudo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(259, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Clique no cabeçalho para ordenar a coluna."
        '
        'pnlDown
        '
        Me.pnlDown.BackColor = System.Drawing.Color.Gray
        Me.pnlDown.Controls.Add(Me.dGridImprimir)
        Me.pnlDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDown.Location = New System.Drawing.Point(0, 140)
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlDown.Size = New System.Drawing.Size(752, 265)
        Me.pnlDown.TabIndex = 110
        '
        'frmImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 405)
        Me.Controls.Add(Me.pnlDown)
        Me.Controls.Add(Me.pnlUp)
        Me.Controls.Add(Me.tstMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImprimir"
        Me.Text = "e-Recibo  *  emissão e controle de recibos e cadastros"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        CType(Me.dGridImprimir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUp.ResumeLayout(False)
        Me.pnlUp.PerformLayout()
        Me.grCliFor.ResumeLayout(False)
        Me.grCliFor.PerformLayout()
        Me.pnlDown.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tstMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tstSelecionados As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstUmCliente As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents dGridImprimir As System.Windows.Forms.DataGridView
    Friend WithEvents pnlUp As System.Windows.Forms.Panel
    Friend WithEvents pnlDown As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkTudo As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk9 As System.Windows.Forms.CheckBox
    Friend WithEvents grCliFor As System.Windows.Forms.GroupBox
    Friend WithEvents rbFornecedor As System.Windows.Forms.RadioButton
    Friend WithEvents rbCliente As System.Windows.Forms.RadioButton
End Class
