<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailCliente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmailCliente))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnEnviarEmail = New System.Windows.Forms.Button()
        Me.pnlMsg = New System.Windows.Forms.Panel()
        Me.rchMsg = New System.Windows.Forms.RichTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.lblInstrucoes = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvCliente = New System.Windows.Forms.DataGridView()
        Me.Enviar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Endereco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Telefone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CliFor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTop.SuspendLayout()
        Me.pnlMsg.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.DarkGray
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(10, 10)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlTop.Size = New System.Drawing.Size(783, 24)
        Me.pnlTop.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(39, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(381, 13)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Clique no cabeçalho da coluna para ordená-la. Clique novamente para inverter."
        '
        'btnEnviarEmail
        '
        Me.btnEnviarEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnviarEmail.Enabled = False
        Me.btnEnviarEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnviarEmail.Location = New System.Drawing.Point(22, 28)
        Me.btnEnviarEmail.Name = "btnEnviarEmail"
        Me.btnEnviarEmail.Size = New System.Drawing.Size(124, 36)
        Me.btnEnviarEmail.TabIndex = 11
        Me.btnEnviarEmail.Text = "&Enviar Email"
        Me.btnEnviarEmail.UseVisualStyleBackColor = True
        '
        'pnlMsg
        '
        Me.pnlMsg.BackColor = System.Drawing.Color.Silver
        Me.pnlMsg.Controls.Add(Me.rchMsg)
        Me.pnlMsg.Controls.Add(Me.Panel2)
        Me.pnlMsg.Controls.Add(Me.txtSubject)
        Me.pnlMsg.Controls.Add(Me.lblInstrucoes)
        Me.pnlMsg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMsg.Location = New System.Drawing.Point(10, 330)
        Me.pnlMsg.Name = "pnlMsg"
        Me.pnlMsg.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlMsg.Size = New System.Drawing.Size(783, 139)
        Me.pnlMsg.TabIndex = 2
        '
        'rchMsg
        '
        Me.rchMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchMsg.Location = New System.Drawing.Point(5, 40)
        Me.rchMsg.Name = "rchMsg"
        Me.rchMsg.Size = New System.Drawing.Size(606, 94)
        Me.rchMsg.TabIndex = 15
        Me.rchMsg.Text = "Escrever texto do email aqui..."
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnEnviarEmail)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(611, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(167, 94)
        Me.Panel2.TabIndex = 14
        '
        'txtSubject
        '
        Me.txtSubject.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtSubject.Location = New System.Drawing.Point(5, 20)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(773, 20)
        Me.txtSubject.TabIndex = 13
        Me.txtSubject.Text = "Escrever título do email aqui (subject)..."
        '
        'lblInstrucoes
        '
        Me.lblInstrucoes.AutoSize = True
        Me.lblInstrucoes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInstrucoes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInstrucoes.ForeColor = System.Drawing.Color.Maroon
        Me.lblInstrucoes.Location = New System.Drawing.Point(5, 5)
        Me.lblInstrucoes.Name = "lblInstrucoes"
        Me.lblInstrucoes.Size = New System.Drawing.Size(727, 15)
        Me.lblInstrucoes.TabIndex = 11
        Me.lblInstrucoes.Text = "PARA ENVIAR EMAIL:  1.configure o Servidor de email(menu Email/Configurar)  2.esc" & _
            "reva sua mensagem    3.marque os clientes   4. clique EnviarEmail"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.dgvCliente)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(10, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(783, 296)
        Me.Panel1.TabIndex = 3
        '
        'dgvCliente
        '
        Me.dgvCliente.AllowUserToAddRows = False
        Me.dgvCliente.AllowUserToDeleteRows = False
        Me.dgvCliente.AllowUserToResizeRows = False
        Me.dgvCliente.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvCliente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvCliente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCliente.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Enviar, Me.Id, Me.Nome, Me.Endereco, Me.Cidade, Me.Estado, Me.Telefone, Me.Email, Me.CliFor})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCliente.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCliente.Location = New System.Drawing.Point(0, 0)
        Me.dgvCliente.MultiSelect = False
        Me.dgvCliente.Name = "dgvCliente"
        Me.dgvCliente.RowHeadersVisible = False
        Me.dgvCliente.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCliente.Size = New System.Drawing.Size(783, 296)
        Me.dgvCliente.TabIndex = 12
        '
        'Enviar
        '
        Me.Enviar.HeaderText = ""
        Me.Enviar.Name = "Enviar"
        '
        'Id
        '
        Me.Id.HeaderText = ""
        Me.Id.Name = "Id"
        '
        'Nome
        '
        Me.Nome.HeaderText = ""
        Me.Nome.Name = "Nome"
        '
        'Endereco
        '
        Me.Endereco.HeaderText = ""
        Me.Endereco.Name = "Endereco"
        '
        'Cidade
        '
        Me.Cidade.HeaderText = ""
        Me.Cidade.Name = "Cidade"
        '
        'Estado
        '
        Me.Estado.HeaderText = ""
        Me.Estado.Name = "Estado"
        '
        'Telefone
        '
        Me.Telefone.HeaderText = ""
        Me.Telefone.Name = "Telefone"
        '
        'Email
        '
        Me.Email.HeaderText = ""
        Me.Email.Name = "Email"
        '
        'CliFor
        '
        Me.CliFor.HeaderText = ""
        Me.CliFor.Name = "CliFor"
        '
        'frmEmailCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(803, 479)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmailCliente"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "e-Recibo  *  emissão e controle de recibos e cadastros"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnEnviarEmail As System.Windows.Forms.Button
    Friend WithEvents pnlMsg As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblInstrucoes As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvCliente As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents rchMsg As System.Windows.Forms.RichTextBox
    Friend WithEvents Enviar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Endereco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cidade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Estado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Telefone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CliFor As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
