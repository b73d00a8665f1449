<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSenhaMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSenhaMaster))
        Me.btnSalvarInicial = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.pnlNovaTxt = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSenhaAtual = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNovaSenha = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlInicialTxt = New System.Windows.Forms.Panel()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlMsgInicial = New System.Windows.Forms.Panel()
        Me.btnCancelarNew = New System.Windows.Forms.Button()
        Me.pnlInicial = New System.Windows.Forms.Panel()
        Me.btnCancelarInicial = New System.Windows.Forms.Button()
        Me.btnSalvarNew = New System.Windows.Forms.Button()
        Me.pnlNova = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlNovaTxt.SuspendLayout()
        Me.pnlInicialTxt.SuspendLayout()
        Me.pnlMsgInicial.SuspendLayout()
        Me.pnlInicial.SuspendLayout()
        Me.pnlNova.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSalvarInicial
        '
        Me.btnSalvarInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarInicial.Location = New System.Drawing.Point(343, 26)
        Me.btnSalvarInicial.Name = "btnSalvarInicial"
        Me.btnSalvarInicial.Size = New System.Drawing.Size(83, 28)
        Me.btnSalvarInicial.TabIndex = 1
        Me.btnSalvarInicial.Text = "Salvar"
        Me.btnSalvarInicial.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSenha.Location = New System.Drawing.Point(8, 37)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(81, 15)
        Me.lblSenha.TabIndex = 3
        Me.lblSenha.Text = "Senha inicial:"
        '
        'pnlNovaTxt
        '
        Me.pnlNovaTxt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlNovaTxt.Controls.Add(Me.Label9)
        Me.pnlNovaTxt.Controls.Add(Me.Label12)
        Me.pnlNovaTxt.Controls.Add(Me.txtSenhaAtual)
        Me.pnlNovaTxt.Controls.Add(Me.Label10)
        Me.pnlNovaTxt.Controls.Add(Me.txtNovaSenha)
        Me.pnlNovaTxt.Location = New System.Drawing.Point(12, 28)
        Me.pnlNovaTxt.Name = "pnlNovaTxt"
        Me.pnlNovaTxt.Size = New System.Drawing.Size(311, 162)
        Me.pnlNovaTxt.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label9.Location = New System.Drawing.Point(90, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Caracteres e/ou números."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Nova senha:"
        '
        'txtSenhaAtual
        '
        Me.txtSenhaAtual.BackColor = System.Drawing.Color.White
        Me.txtSenhaAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenhaAtual.Location = New System.Drawing.Point(91, 41)
        Me.txtSenhaAtual.MaxLength = 15
        Me.txtSenhaAtual.Name = "txtSenhaAtual"
        Me.txtSenhaAtual.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenhaAtual.Size = New System.Drawing.Size(199, 22)
        Me.txtSenhaAtual.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 15)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Senha Atual..:"
        '
        'txtNovaSenha
        '
        Me.txtNovaSenha.BackColor = System.Drawing.Color.White
        Me.txtNovaSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNovaSenha.Location = New System.Drawing.Point(91, 101)
        Me.txtNovaSenha.MaxLength = 15
        Me.txtNovaSenha.Name = "txtNovaSenha"
        Me.txtNovaSenha.Size = New System.Drawing.Size(199, 22)
        Me.txtNovaSenha.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label1.Location = New System.Drawing.Point(90, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Caracteres e/ou números."
        '
        'pnlInicialTxt
        '
        Me.pnlInicialTxt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlInicialTxt.Controls.Add(Me.Label1)
        Me.pnlInicialTxt.Controls.Add(Me.txtSenha)
        Me.pnlInicialTxt.Controls.Add(Me.lblSenha)
        Me.pnlInicialTxt.Location = New System.Drawing.Point(12, 25)
        Me.pnlInicialTxt.Name = "pnlInicialTxt"
        Me.pnlInicialTxt.Size = New System.Drawing.Size(311, 73)
        Me.pnlInicialTxt.TabIndex = 9
        '
        'txtSenha
        '
        Me.txtSenha.BackColor = System.Drawing.Color.White
        Me.txtSenha.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenha.Location = New System.Drawing.Point(91, 33)
        Me.txtSenha.MaxLength = 15
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(199, 22)
        Me.txtSenha.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DarkRed
        Me.Label6.Location = New System.Drawing.Point(37, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(177, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Entrada de Senha inicial"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(279, 56)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Com a inclusão de senha, o usuário só terá acesso ao programa com a entrada desta" & _
    " senha."
        '
        'pnlMsgInicial
        '
        Me.pnlMsgInicial.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMsgInicial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMsgInicial.Controls.Add(Me.Label6)
        Me.pnlMsgInicial.Controls.Add(Me.Label7)
        Me.pnlMsgInicial.Location = New System.Drawing.Point(12, 104)
        Me.pnlMsgInicial.Name = "pnlMsgInicial"
        Me.pnlMsgInicial.Size = New System.Drawing.Size(311, 103)
        Me.pnlMsgInicial.TabIndex = 11
        '
        'btnCancelarNew
        '
        Me.btnCancelarNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelarNew.Location = New System.Drawing.Point(343, 155)
        Me.btnCancelarNew.Name = "btnCancelarNew"
        Me.btnCancelarNew.Size = New System.Drawing.Size(83, 28)
        Me.btnCancelarNew.TabIndex = 10
        Me.btnCancelarNew.Text = "Cancelar"
        Me.btnCancelarNew.UseVisualStyleBackColor = True
        '
        'pnlInicial
        '
        Me.pnlInicial.BackColor = System.Drawing.Color.White
        Me.pnlInicial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlInicial.Controls.Add(Me.pnlMsgInicial)
        Me.pnlInicial.Controls.Add(Me.pnlInicialTxt)
        Me.pnlInicial.Controls.Add(Me.btnCancelarInicial)
        Me.pnlInicial.Controls.Add(Me.btnSalvarInicial)
        Me.pnlInicial.Location = New System.Drawing.Point(78, 80)
        Me.pnlInicial.Name = "pnlInicial"
        Me.pnlInicial.Size = New System.Drawing.Size(441, 224)
        Me.pnlInicial.TabIndex = 18
        Me.pnlInicial.Tag = "65; 78"
        '
        'btnCancelarInicial
        '
        Me.btnCancelarInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelarInicial.Location = New System.Drawing.Point(343, 62)
        Me.btnCancelarInicial.Name = "btnCancelarInicial"
        Me.btnCancelarInicial.Size = New System.Drawing.Size(83, 28)
        Me.btnCancelarInicial.TabIndex = 10
        Me.btnCancelarInicial.Text = "Cancelar"
        Me.btnCancelarInicial.UseVisualStyleBackColor = True
        '
        'btnSalvarNew
        '
        Me.btnSalvarNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarNew.Location = New System.Drawing.Point(343, 115)
        Me.btnSalvarNew.Name = "btnSalvarNew"
        Me.btnSalvarNew.Size = New System.Drawing.Size(83, 28)
        Me.btnSalvarNew.TabIndex = 1
        Me.btnSalvarNew.Text = "Salvar"
        Me.btnSalvarNew.UseVisualStyleBackColor = True
        '
        'pnlNova
        '
        Me.pnlNova.BackColor = System.Drawing.Color.White
        Me.pnlNova.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlNova.Controls.Add(Me.pnlNovaTxt)
        Me.pnlNova.Controls.Add(Me.btnCancelarNew)
        Me.pnlNova.Controls.Add(Me.btnSalvarNew)
        Me.pnlNova.Location = New System.Drawing.Point(50, 85)
        Me.pnlNova.Name = "pnlNova"
        Me.pnlNova.Size = New System.Drawing.Size(441, 224)
        Me.pnlNova.TabIndex = 16
        Me.pnlNova.Tag = "location 47; 95"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(129, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 18)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Editar e alterar Senha"
        '
        'frmSenhaMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(542, 352)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pnlInicial)
        Me.Controls.Add(Me.pnlNova)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSenhaMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Recibo  *  emissão e controle de recibos e cadastros"
        Me.pnlNovaTxt.ResumeLayout(False)
        Me.pnlNovaTxt.PerformLayout()
        Me.pnlInicialTxt.ResumeLayout(False)
        Me.pnlInicialTxt.PerformLayout()
        Me.pnlMsgInicial.ResumeLayout(False)
        Me.pnlMsgInicial.PerformLayout()
        Me.pnlInicial.ResumeLayout(False)
        Me.pnlNova.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSalvarInicial As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents pnlNovaTxt As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaAtual As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNovaSenha As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlInicialTxt As System.Windows.Forms.Panel
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlMsgInicial As System.Windows.Forms.Panel
    Friend WithEvents btnCancelarNew As System.Windows.Forms.Button
    Friend WithEvents pnlInicial As System.Windows.Forms.Panel
    Friend WithEvents btnCancelarInicial As System.Windows.Forms.Button
    Friend WithEvents btnSalvarNew As System.Windows.Forms.Button
    Friend WithEvents pnlNova As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
