<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAniversario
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAniversario))
        Me.dgvAnivDia = New System.Windows.Forms.DataGridView()
        Me.titulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.telefone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.endEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblHoje = New System.Windows.Forms.Label()
        Me.lblMesAno = New System.Windows.Forms.Label()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnEnviarEmail = New System.Windows.Forms.Button()
        Me.pnlRch2 = New System.Windows.Forms.Panel()
        Me.rchMsg = New System.Windows.Forms.RichTextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlGrid = New System.Windows.Forms.Panel()
        Me.dgvAnivMes = New System.Windows.Forms.DataGridView()
        Me.tituloM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomeM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diaM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.telefoneM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.emailM = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.endEmailM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvAnivDia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.pnlRch2.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.dgvAnivMes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvAnivDia
        '
        Me.dgvAnivDia.AllowUserToAddRows = False
        Me.dgvAnivDia.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvAnivDia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvAnivDia.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvAnivDia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAnivDia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.titulo, Me.nome, Me.dia, Me.telefone, Me.email, Me.endEmail})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAnivDia.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvAnivDia.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvAnivDia.Location = New System.Drawing.Point(0, 0)
        Me.dgvAnivDia.MultiSelect = False
        Me.dgvAnivDia.Name = "dgvAnivDia"
        Me.dgvAnivDia.RowHeadersVisible = False
        Me.dgvAnivDia.RowTemplate.Height = 26
        Me.dgvAnivDia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvAnivDia.Size = New System.Drawing.Size(794, 111)
        Me.dgvAnivDia.TabIndex = 10
        '
        'titulo
        '
        Me.titulo.HeaderText = ""
        Me.titulo.Name = "titulo"
        Me.titulo.ReadOnly = True
        '
        'nome
        '
        Me.nome.HeaderText = ""
        Me.nome.Name = "nome"
        Me.nome.ReadOnly = True
        '
        'dia
        '
        Me.dia.HeaderText = ""
        Me.dia.Name = "dia"
        Me.dia.ReadOnly = True
        '
        'telefone
        '
        Me.telefone.HeaderText = ""
        Me.telefone.Name = "telefone"
        Me.telefone.ReadOnly = True
        '
        'email
        '
        Me.email.HeaderText = ""
        Me.email.Name = "email"
        Me.email.ReadOnly = True
        '
        'endEmail
        '
        Me.endEmail.HeaderText = ""
        Me.endEmail.Name = "endEmail"
        '
        'lblHoje
        '
        Me.lblHoje.AutoSize = True
        Me.lblHoje.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHoje.ForeColor = System.Drawing.Color.Maroon
        Me.lblHoje.Location = New System.Drawing.Point(189, 11)
        Me.lblHoje.Name = "lblHoje"
        Me.lblHoje.Size = New System.Drawing.Size(61, 20)
        Me.lblHoje.TabIndex = 9
        Me.lblHoje.Text = "Hoje..."
        Me.lblHoje.Visible = False
        '
        'lblMesAno
        '
        Me.lblMesAno.AutoSize = True
        Me.lblMesAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMesAno.Location = New System.Drawing.Point(245, 20)
        Me.lblMesAno.Name = "lblMesAno"
        Me.lblMesAno.Size = New System.Drawing.Size(90, 24)
        Me.lblMesAno.TabIndex = 8
        Me.lblMesAno.Text = "mes/ano"
        '
        'lblModelo
        '
        Me.lblModelo.AutoSize = True
        Me.lblModelo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModelo.Location = New System.Drawing.Point(318, 8)
        Me.lblModelo.Name = "lblModelo"
        Me.lblModelo.Size = New System.Drawing.Size(85, 20)
        Me.lblModelo.TabIndex = 3
        Me.lblModelo.Text = "lblModelo"
        Me.lblModelo.Visible = False
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Silver
        Me.pnlTop.Controls.Add(Me.btnEnviarEmail)
        Me.pnlTop.Controls.Add(Me.lblMesAno)
        Me.pnlTop.Controls.Add(Me.lblHoje)
        Me.pnlTop.Controls.Add(Me.lblModelo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(10, 10)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(794, 64)
        Me.pnlTop.TabIndex = 12
        '
        'btnEnviarEmail
        '
        Me.btnEnviarEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnviarEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnviarEmail.Location = New System.Drawing.Point(626, 13)
        Me.btnEnviarEmail.Name = "btnEnviarEmail"
        Me.btnEnviarEmail.Size = New System.Drawing.Size(111, 36)
        Me.btnEnviarEmail.TabIndex = 10
        Me.btnEnviarEmail.Text = "&Enviar eMail"
        Me.btnEnviarEmail.UseVisualStyleBackColor = True
        Me.btnEnviarEmail.Visible = False
        '
        'pnlRch2
        '
        Me.pnlRch2.BackColor = System.Drawing.Color.White
        Me.pnlRch2.Controls.Add(Me.rchMsg)
        Me.pnlRch2.Controls.Add(Me.txtSubject)
        Me.pnlRch2.Controls.Add(Me.Label1)
        Me.pnlRch2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRch2.Location = New System.Drawing.Point(10, 392)
        Me.pnlRch2.Name = "pnlRch2"
        Me.pnlRch2.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlRch2.Size = New System.Drawing.Size(794, 125)
        Me.pnlRch2.TabIndex = 13
        '
        'rchMsg
        '
        Me.rchMsg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rchMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchMsg.Location = New System.Drawing.Point(10, 45)
        Me.rchMsg.Name = "rchMsg"
        Me.rchMsg.Size = New System.Drawing.Size(774, 70)
        Me.rchMsg.TabIndex = 13
        Me.rchMsg.Text = "Escrever Mensagem aqui..."
        '
        'txtSubject
        '
        Me.txtSubject.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtSubject.Location = New System.Drawing.Point(10, 25)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(774, 20)
        Me.txtSubject.TabIndex = 12
        Me.txtSubject.Text = "Escrever aqui o título do email(subject)..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(762, 15)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "PARA ENVIAR EMAIL:  1.configure o Servidor de email(menu eMail/Configurar)  2.esc" & _
            "reva sua mensagem    3.marque os aniversariantes   4. clique EnviarEmail"
        '
        'pnlGrid
        '
        Me.pnlGrid.BackColor = System.Drawing.Color.White
        Me.pnlGrid.Controls.Add(Me.dgvAnivMes)
        Me.pnlGrid.Controls.Add(Me.dgvAnivDia)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(10, 74)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(794, 318)
        Me.pnlGrid.TabIndex = 14
        '
        'dgvAnivMes
        '
        Me.dgvAnivMes.AllowUserToAddRows = False
        Me.dgvAnivMes.AllowUserToDeleteRows = False
        Me.dgvAnivMes.AllowUserToResizeRows = False
        Me.dgvAnivMes.BackgroundColor = System.Drawing.Color.LightGray
        Me.dgvAnivMes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvAnivMes.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvAnivMes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAnivMes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tituloM, Me.nomeM, Me.diaM, Me.telefoneM, Me.emailM, Me.endEmailM})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAnivMes.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvAnivMes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAnivMes.Location = New System.Drawing.Point(0, 111)
        Me.dgvAnivMes.MultiSelect = False
        Me.dgvAnivMes.Name = "dgvAnivMes"
        Me.dgvAnivMes.RowHeadersVisible = False
        Me.dgvAnivMes.RowTemplate.Height = 26
        Me.dgvAnivMes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvAnivMes.Size = New System.Drawing.Size(794, 207)
        Me.dgvAnivMes.TabIndex = 11
        '
        'tituloM
        '
        Me.tituloM.HeaderText = ""
        Me.tituloM.Name = "tituloM"
        Me.tituloM.ReadOnly = True
        '
        'nomeM
        '
        Me.nomeM.HeaderText = ""
        Me.nomeM.Name = "nomeM"
        Me.nomeM.ReadOnly = True
        '
        'diaM
        '
        Me.diaM.HeaderText = ""
        Me.diaM.Name = "diaM"
        Me.diaM.ReadOnly = True
        '
        'telefoneM
        '
        Me.telefoneM.HeaderText = ""
        Me.telefoneM.Name = "telefoneM"
        Me.telefoneM.ReadOnly = True
        '
        'emailM
        '
        Me.emailM.HeaderText = ""
        Me.emailM.Name = "emailM"
        '
        'endEmailM
        '
        Me.endEmailM.HeaderText = ""
        Me.endEmailM.Name = "endEmailM"
        '
        'frmAniversario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(814, 527)
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.pnlRch2)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 10)
        Me.Name = "frmAniversario"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "e-Recibo  *  emissão e controle de recibos e cadastros"
        CType(Me.dgvAnivDia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlRch2.ResumeLayout(False)
        Me.pnlRch2.PerformLayout()
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.dgvAnivMes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblModelo As System.Windows.Forms.Label
    Friend WithEvents lblMesAno As System.Windows.Forms.Label
    Friend WithEvents lblHoje As System.Windows.Forms.Label
    Friend WithEvents dgvAnivDia As System.Windows.Forms.DataGridView
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRch2 As System.Windows.Forms.Panel
    Friend WithEvents btnEnviarEmail As System.Windows.Forms.Button
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents titulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents telefone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents email As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents endEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvAnivMes As System.Windows.Forms.DataGridView
    Friend WithEvents tituloM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nomeM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents diaM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents telefoneM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents emailM As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents endEmailM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents rchMsg As System.Windows.Forms.RichTextBox
End Class
