<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecibo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecibo))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRecebiDe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rchRecibo = New System.Windows.Forms.RichTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtDia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmitente = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLocal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.grRecibo = New System.Windows.Forms.GroupBox()
        Me.rdAvulso = New System.Windows.Forms.RadioButton()
        Me.rdPagamento = New System.Windows.Forms.RadioButton()
        Me.rdVenda = New System.Windows.Forms.RadioButton()
        Me.btnImpFiscal = New System.Windows.Forms.Button()
        Me.btnImpNormal = New System.Windows.Forms.Button()
        Me.PrintDocumentRecibo = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialogRecibo = New System.Windows.Forms.PrintDialog()
        Me.btnSalvarRecibo = New System.Windows.Forms.Button()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.lblNumRecibo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.txtDesconto = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.grRecibo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtRecebiDe)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(28, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(533, 57)
        Me.Panel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(191, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "o valor abaixo discriminado referente a:"
        '
        'txtRecebiDe
        '
        Me.txtRecebiDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecebiDe.Location = New System.Drawing.Point(78, 7)
        Me.txtRecebiDe.MaxLength = 100
        Me.txtRecebiDe.Name = "txtRecebiDe"
        Me.txtRecebiDe.ReadOnly = True
        Me.txtRecebiDe.Size = New System.Drawing.Size(328, 21)
        Me.txtRecebiDe.TabIndex = 4
        Me.txtRecebiDe.Text = "txtRecebiDe"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Recebi de "
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rchRecibo)
        Me.Panel2.Location = New System.Drawing.Point(26, 183)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel2.Size = New System.Drawing.Size(535, 188)
        Me.Panel2.TabIndex = 1
        '
        'rchRecibo
        '
        Me.rchRecibo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rchRecibo.Location = New System.Drawing.Point(2, 2)
        Me.rchRecibo.Name = "rchRecibo"
        Me.rchRecibo.Size = New System.Drawing.Size(531, 184)
        Me.rchRecibo.TabIndex = 0
        Me.rchRecibo.Text = ""
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtValor)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Location = New System.Drawing.Point(377, 387)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(184, 104)
        Me.Panel3.TabIndex = 1
        '
        'txtValor
        '
        Me.txtValor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValor.Location = New System.Drawing.Point(18, 42)
        Me.txtValor.MaxLength = 30
        Me.txtValor.Name = "txtValor"
        Me.txtValor.Size = New System.Drawing.Size(149, 29)
        Me.txtValor.TabIndex = 14
        Me.txtValor.Text = "0,00"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValor.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(80, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Valor do recibo:"
        '
        'lblSubTotal
        '
        Me.lblSubTotal.Location = New System.Drawing.Point(485, 504)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(82, 13)
        Me.lblSubTotal.TabIndex = 6
        Me.lblSubTotal.Text = "lblSubTotal"
        Me.lblSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSubTotal.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtDia)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.txtEmitente)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.txtLocal)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Location = New System.Drawing.Point(25, 387)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(347, 104)
        Me.Panel4.TabIndex = 1
        '
        'txtDia
        '
        Me.txtDia.Location = New System.Drawing.Point(67, 66)
        Me.txtDia.MaxLength = 10
        Me.txtDia.Name = "txtDia"
        Me.txtDia.Size = New System.Drawing.Size(276, 20)
        Me.txtDia.TabIndex = 10
        Me.txtDia.Text = "txtDia"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Data..:"
        '
        'txtEmitente
        '
        Me.txtEmitente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmitente.Location = New System.Drawing.Point(66, 10)
        Me.txtEmitente.MaxLength = 50
        Me.txtEmitente.Name = "txtEmitente"
        Me.txtEmitente.ReadOnly = True
        Me.txtEmitente.Size = New System.Drawing.Size(276, 21)
        Me.txtEmitente.TabIndex = 8
        Me.txtEmitente.Text = "txtEmitente"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Emitente:"
        '
        'txtLocal
        '
        Me.txtLocal.Location = New System.Drawing.Point(67, 37)
        Me.txtLocal.MaxLength = 50
        Me.txtLocal.Name = "txtLocal"
        Me.txtLocal.Size = New System.Drawing.Size(276, 20)
        Me.txtLocal.TabIndex = 6
        Me.txtLocal.Text = "txtLocal"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Local..:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(43, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Texto do recibo:"
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(578, 47)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(113, 33)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Text = "&Sair"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'grRecibo
        '
        Me.grRecibo.BackColor = System.Drawing.Color.Silver
        Me.grRecibo.Controls.Add(Me.rdAvulso)
        Me.grRecibo.Controls.Add(Me.rdPagamento)
        Me.grRecibo.Controls.Add(Me.rdVenda)
        Me.grRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grRecibo.ForeColor = System.Drawing.Color.DarkBlue
        Me.grRecibo.Location = New System.Drawing.Point(28, 47)
        Me.grRecibo.Name = "grRecibo"
        Me.grRecibo.Size = New System.Drawing.Size(533, 42)
        Me.grRecibo.TabIndex = 8
        Me.grRecibo.TabStop = False
        Me.grRecibo.Text = "Recibo de"
        '
        'rdAvulso
        '
        Me.rdAvulso.AutoSize = True
        Me.rdAvulso.Location = New System.Drawing.Point(369, 18)
        Me.rdAvulso.Name = "rdAvulso"
        Me.rdAvulso.Size = New System.Drawing.Size(118, 17)
        Me.rdAvulso.TabIndex = 2
        Me.rdAvulso.Text = "Recibo AVULSO"
        Me.rdAvulso.UseVisualStyleBackColor = True
        '
        'rdPagamento
        '
        Me.rdPagamento.AutoSize = True
        Me.rdPagamento.Location = New System.Drawing.Point(182, 18)
        Me.rdPagamento.Name = "rdPagamento"
        Me.rdPagamento.Size = New System.Drawing.Size(102, 17)
        Me.rdPagamento.TabIndex = 1
        Me.rdPagamento.Text = "PAGAMENTO"
        Me.rdPagamento.UseVisualStyleBackColor = True
        '
        'rdVenda
        '
        Me.rdVenda.AutoSize = True
        Me.rdVenda.Checked = True
        Me.rdVenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdVenda.Location = New System.Drawing.Point(18, 18)
        Me.rdVenda.Name = "rdVenda"
        Me.rdVenda.Size = New System.Drawing.Size(67, 17)
        Me.rdVenda.TabIndex = 0
        Me.rdVenda.TabStop = True
        Me.rdVenda.Text = "VENDA"
        Me.rdVenda.UseVisualStyleBackColor = True
        '
        'btnImpFiscal
        '
        Me.btnImpFiscal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpFiscal.Location = New System.Drawing.Point(605, 111)
        Me.btnImpFiscal.Name = "btnImpFiscal"
        Me.btnImpFiscal.Size = New System.Drawing.Size(103, 39)
        Me.btnImpFiscal.TabIndex = 13
        Me.btnImpFiscal.Text = "Impressão - Tipo &Fiscal"
        Me.btnImpFiscal.UseVisualStyleBackColor = True
        Me.btnImpFiscal.Visible = False
        '
        'btnImpNormal
        '
        Me.btnImpNormal.Enabled = False
        Me.btnImpNormal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImpNormal.Location = New System.Drawing.Point(578, 185)
        Me.btnImpNormal.Name = "btnImpNormal"
        Me.btnImpNormal.Size = New System.Drawing.Size(113, 40)
        Me.btnImpNormal.TabIndex = 12
        Me.btnImpNormal.Text = "&Ver e Imprimir"
        Me.btnImpNormal.UseVisualStyleBackColor = True
        '
        'PrintDocumentRecibo
        '
        '
        'PrintDialogRecibo
        '
        Me.PrintDialogRecibo.UseEXDialog = True
        '
        'btnSalvarRecibo
        '
        Me.btnSalvarRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarRecibo.Location = New System.Drawing.Point(578, 250)
        Me.btnSalvarRecibo.Name = "btnSalvarRecibo"
        Me.btnSalvarRecibo.Size = New System.Drawing.Size(113, 38)
        Me.btnSalvarRecibo.TabIndex = 14
        Me.btnSalvarRecibo.Text = "Salvar &Recibo"
        Me.btnSalvarRecibo.UseVisualStyleBackColor = True
        '
        'lblCliente
        '
        Me.lblCliente.AutoSize = True
        Me.lblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCliente.ForeColor = System.Drawing.Color.Maroon
        Me.lblCliente.Location = New System.Drawing.Point(290, 15)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(75, 17)
        Me.lblCliente.TabIndex = 15
        Me.lblCliente.Text = "lblCliente"
        '
        'lblNumRecibo
        '
        Me.lblNumRecibo.AutoSize = True
        Me.lblNumRecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumRecibo.ForeColor = System.Drawing.Color.Maroon
        Me.lblNumRecibo.Location = New System.Drawing.Point(118, 12)
        Me.lblNumRecibo.Name = "lblNumRecibo"
        Me.lblNumRecibo.Size = New System.Drawing.Size(119, 20)
        Me.lblNumRecibo.TabIndex = 16
        Me.lblNumRecibo.Text = "lblNumRecibo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(235, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Cliente:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(34, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 17)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Recibo no."
        '
        'btnNovo
        '
        Me.btnNovo.Enabled = False
        Me.btnNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovo.Location = New System.Drawing.Point(578, 387)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(113, 33)
        Me.btnNovo.TabIndex = 19
        Me.btnNovo.Text = "&Novo Recibo"
        Me.btnNovo.UseVisualStyleBackColor = True
        '
        'btnExcluir
        '
        Me.btnExcluir.Enabled = False
        Me.btnExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.Location = New System.Drawing.Point(578, 441)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(113, 33)
        Me.btnExcluir.TabIndex = 20
        Me.btnExcluir.Text = "&Excluir Recibo"
        Me.btnExcluir.UseVisualStyleBackColor = True
        '
        'txtDesconto
        '
        Me.txtDesconto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDesconto.Location = New System.Drawing.Point(408, 497)
        Me.txtDesconto.MaxLength = 30
        Me.txtDesconto.Name = "txtDesconto"
        Me.txtDesconto.Size = New System.Drawing.Size(71, 20)
        Me.txtDesconto.TabIndex = 15
        Me.txtDesconto.Text = "0,00"
        Me.txtDesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDesconto.Visible = False
        Me.txtDesconto.WordWrap = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(312, 500)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "txtDesconto"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(573, 500)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(82, 13)
        Me.lblTotal.TabIndex = 22
        Me.lblTotal.Text = "lblTotal"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotal.Visible = False
        '
        'frmRecibo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(716, 521)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDesconto)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNumRecibo)
        Me.Controls.Add(Me.lblCliente)
        Me.Controls.Add(Me.btnSalvarRecibo)
        Me.Controls.Add(Me.btnImpFiscal)
        Me.Controls.Add(Me.lblSubTotal)
        Me.Controls.Add(Me.btnImpNormal)
        Me.Controls.Add(Me.grRecibo)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRecibo"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "e-Recibo  *  emissão e controle de recibos e cadastros"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.grRecibo.ResumeLayout(False)
        Me.grRecibo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRecebiDe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDia As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmitente As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLocal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents grRecibo As System.Windows.Forms.GroupBox
    Friend WithEvents rdPagamento As System.Windows.Forms.RadioButton
    Friend WithEvents rdVenda As System.Windows.Forms.RadioButton
    Friend WithEvents btnImpFiscal As System.Windows.Forms.Button
    Friend WithEvents btnImpNormal As System.Windows.Forms.Button
    Friend WithEvents PrintDocumentRecibo As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialogRecibo As System.Windows.Forms.PrintDialog
    Friend WithEvents rchRecibo As System.Windows.Forms.RichTextBox
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents rdAvulso As System.Windows.Forms.RadioButton
    Friend WithEvents btnSalvarRecibo As System.Windows.Forms.Button

    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents lblNumRecibo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents txtDesconto As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
End Class
