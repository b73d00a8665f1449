<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPesquisar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPesquisar))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.dgvPesquisar = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDica = New System.Windows.Forms.Label()
        Me.pnlUp = New System.Windows.Forms.Panel()
        Me.grPesquisar = New System.Windows.Forms.GroupBox()
        Me.rbComentario = New System.Windows.Forms.RadioButton()
        Me.rbEndereco = New System.Windows.Forms.RadioButton()
        Me.rbNome = New System.Windows.Forms.RadioButton()
        Me.btnListar = New System.Windows.Forms.Button()
        Me.btnPesquisar = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtTexto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.pnlDown = New System.Windows.Forms.Panel()
        CType(Me.dgvPesquisar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUp.SuspendLayout()
        Me.grPesquisar.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlDown.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = CType(resources.GetObject("btnSair.Image"), System.Drawing.Image)
        Me.btnSair.Location = New System.Drawing.Point(591, 14)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(109, 32)
        Me.btnSair.TabIndex = 101
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'dgvPesquisar
        '
        Me.dgvPesquisar.AllowUserToAddRows = False
        Me.dgvPesquisar.AllowUserToResizeRows = False
        Me.dgvPesquisar.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvPesquisar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPesquisar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = " "
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPesquisar.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPesquisar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPesquisar.Location = New System.Drawing.Point(10, 0)
        Me.dgvPesquisar.MultiSelect = False
        Me.dgvPesquisar.Name = "dgvPesquisar"
        Me.dgvPesquisar.RowHeadersWidth = 21
        DataGridViewCellStyle2.NullValue = " "
        Me.dgvPesquisar.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPesquisar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPesquisar.Size = New System.Drawing.Size(764, 240)
        Me.dgvPesquisar.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(52, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(446, 15)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "Pesquisar texto e/ou números em todos os clientes e fornecedores..."
        '
        'lblDica
        '
        Me.lblDica.AutoSize = True
        Me.lblDica.ForeColor = System.Drawing.Color.White
        Me.lblDica.Location = New System.Drawing.Point(379, 256)
        Me.lblDica.Name = "lblDica"
        Me.lblDica.Size = New System.Drawing.Size(381, 13)
        Me.lblDica.TabIndex = 116
        Me.lblDica.Text = "Clique no cabeçalho da coluna para ordená-la. Clique novamente para inverter."
        '
        'pnlUp
        '
        Me.pnlUp.Controls.Add(Me.grPesquisar)
        Me.pnlUp.Controls.Add(Me.btnListar)
        Me.pnlUp.Controls.Add(Me.btnPesquisar)
        Me.pnlUp.Controls.Add(Me.Panel8)
        Me.pnlUp.Controls.Add(Me.lblTitulo)
        Me.pnlUp.Controls.Add(Me.lblDica)
        Me.pnlUp.Controls.Add(Me.btnSair)
        Me.pnlUp.Controls.Add(Me.Label2)
        Me.pnlUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUp.Location = New System.Drawing.Point(0, 0)
        Me.pnlUp.Name = "pnlUp"
        Me.pnlUp.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlUp.Size = New System.Drawing.Size(784, 279)
        Me.pnlUp.TabIndex = 117
        '
        'grPesquisar
        '
        Me.grPesquisar.BackColor = System.Drawing.Color.Silver
        Me.grPesquisar.Controls.Add(Me.rbComentario)
        Me.grPesquisar.Controls.Add(Me.rbEndereco)
        Me.grPesquisar.Controls.Add(Me.rbNome)
        Me.grPesquisar.Location = New System.Drawing.Point(44, 61)
        Me.grPesquisar.Name = "grPesquisar"
        Me.grPesquisar.Size = New System.Drawing.Size(228, 123)
        Me.grPesquisar.TabIndex = 122
        Me.grPesquisar.TabStop = False
        Me.grPesquisar.Text = "Pesquisar nos "
        '
        'rbComentario
        '
        Me.rbComentario.AutoSize = True
        Me.rbComentario.Location = New System.Drawing.Point(21, 92)
        Me.rbComentario.Name = "rbComentario"
        Me.rbComentario.Size = New System.Drawing.Size(83, 17)
        Me.rbComentario.TabIndex = 123
        Me.rbComentario.Text = "Comentários"
        Me.rbComentario.UseVisualStyleBackColor = True
        '
        'rbEndereco
        '
        Me.rbEndereco.AutoSize = True
        Me.rbEndereco.Location = New System.Drawing.Point(21, 59)
        Me.rbEndereco.Name = "rbEndereco"
        Me.rbEndereco.Size = New System.Drawing.Size(76, 17)
        Me.rbEndereco.TabIndex = 123
        Me.rbEndereco.Text = "Endereços"
        Me.rbEndereco.UseVisualStyleBackColor = True
        '
        'rbNome
        '
        Me.rbNome.AutoSize = True
        Me.rbNome.Checked = True
        Me.rbNome.Location = New System.Drawing.Point(21, 28)
        Me.rbNome.Name = "rbNome"
        Me.rbNome.Size = New System.Drawing.Size(190, 17)
        Me.rbNome.TabIndex = 123
        Me.rbNome.TabStop = True
        Me.rbNome.Text = "Nomes de Clientes e Fornecedores"
        Me.rbNome.UseVisualStyleBackColor = True
        '
        'btnListar
        '
        Me.btnListar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListar.Location = New System.Drawing.Point(591, 152)
        Me.btnListar.Name = "btnListar"
        Me.btnListar.Size = New System.Drawing.Size(109, 32)
        Me.btnListar.TabIndex = 121
        Me.btnListar.Text = "Listar Todos"
        Me.btnListar.UseVisualStyleBackColor = True
        '
        'btnPesquisar
        '
        Me.btnPesquisar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPesquisar.Location = New System.Drawing.Point(310, 152)
        Me.btnPesquisar.Name = "btnPesquisar"
        Me.btnPesquisar.Size = New System.Drawing.Size(109, 32)
        Me.btnPesquisar.TabIndex = 120
        Me.btnPesquisar.Text = "Pesquisar"
        Me.btnPesquisar.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.txtTexto)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(298, 60)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(410, 72)
        Me.Panel8.TabIndex = 119
        '
        'txtTexto
        '
        Me.txtTexto.Location = New System.Drawing.Point(10, 36)
        Me.txtTexto.MaxLength = 50
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.Size = New System.Drawing.Size(390, 20)
        Me.txtTexto.TabIndex = 100
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(161, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(12, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(346, 13)
        Me.Label9.TabIndex = 98
        Me.Label9.Text = "Digite o texto a pesquisar. Para outras pesquisas use  a listagem abaixo."
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.White
        Me.lblTitulo.Location = New System.Drawing.Point(28, 253)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(185, 17)
        Me.lblTitulo.TabIndex = 117
        Me.lblTitulo.Text = "Clientes e Fornecedores"
        '
        'pnlDown
        '
        Me.pnlDown.Controls.Add(Me.dgvPesquisar)
        Me.pnlDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDown.Location = New System.Drawing.Point(0, 279)
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Padding = New System.Windows.Forms.Padding(10, 0, 10, 10)
        Me.pnlDown.Size = New System.Drawing.Size(784, 250)
        Me.pnlDown.TabIndex = 118
        '
        'frmPesquisar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(784, 529)
        Me.Controls.Add(Me.pnlDown)
        Me.Controls.Add(Me.pnlUp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 567)
        Me.Name = "frmPesquisar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Recibo  *  emissão e controle de recibos e cadastros"
        CType(Me.dgvPesquisar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUp.ResumeLayout(False)
        Me.pnlUp.PerformLayout()
        Me.grPesquisar.ResumeLayout(False)
        Me.grPesquisar.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlDown.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents dgvPesquisar As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblDica As System.Windows.Forms.Label
    Friend WithEvents pnlUp As System.Windows.Forms.Panel
    Friend WithEvents pnlDown As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grPesquisar As System.Windows.Forms.GroupBox
    Friend WithEvents btnListar As System.Windows.Forms.Button
    Friend WithEvents btnPesquisar As System.Windows.Forms.Button
    Friend WithEvents rbComentario As System.Windows.Forms.RadioButton
    Friend WithEvents rbEndereco As System.Windows.Forms.RadioButton
    Friend WithEvents rbNome As System.Windows.Forms.RadioButton
End Class
