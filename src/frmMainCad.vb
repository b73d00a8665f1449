' Part of a Windows Forms form with fields for text boxes, masked date boxes, radio buttons,
' picture boxes, buttons, menu items and a data grid, plus a loading flag and a user32 window
' call. The constructor builds the controls, and Dispose releases the component container before
' the base form cleans up. Option Compare Text makes string comparisons in this file ignore case.
Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainCad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the non-visual components that need disposal; Dispose releases them, and it stays
    ''' Nothing if no such component is created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls are declared WithEvents so that methods can handle their events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnExcluirCadMax As System.Windows.Forms.Button
    Friend WithEvents btnNovoCadMax As System.Windows.Forms.Button
    Friend WithEvents btnSalvarCadMax As System.Windows.Forms.Button
    Friend WithEvents txtDiaCadastro As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtComentario As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents btnSelFoto As System.Windows.Forms.Button
    Friend WithEvents rdCnpj As System.Windows.Forms.RadioButton
    Friend WithEvents lblVersao As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtPadrao As System.Windows.Forms.TextBox
    Friend WithEvents pnlCadastroDown As System.Windows.Forms.Panel
    Friend WithEvents pnlMain2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNomeEmpresa As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dgvRecibo As System.Windows.Forms.DataGridView
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnReciboPorPeriodo As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlRecRight As System.Windows.Forms.Panel
    Friend WithEvents pnlRecLeft As System.Windows.Forms.Panel
    ''' <summary>
    ''' The two masked boxes take the start and end of a date range, next to the receipt grid and
    ''' the by-period button.
    ''' </summary>
    Friend WithEvents txtDiaFinal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDiaInicial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents pnlEdown As System.Windows.Forms.Panel
    Friend WithEvents pnlEup As System.Windows.Forms.Panel
    Friend WithEvents rdFornecedor As System.Windows.Forms.RadioButton
    Friend WithEvents rdCliente As System.Windows.Forms.RadioButton
    Friend WithEvents mnuEmail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents emailCliente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents emailAniversariante As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents emailConfigurar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Starts True on every new instance and is public, so any code holding the form can read or
    ''' change it.
    ''' </summary>
    Public formLoading As Boolean = True

    ''' <summary>
    ''' Calls the Win32 ShowWindow function, which changes a window's show state by handle; the
    ''' return value tells whether the window was visible before the call.
    ''' </summary>
    Private Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal CmdShow As Integer) As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because every control field is Nothing until it creates
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' Managed components are released only when disposing is True, meaning an explicit
            ' Dispose call rather than finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
