' Fills a read-only dialog at load from shared Module1 values (version, serial, owner, role,
' validity) plus the machine name, and OK just closes it. Text comparison makes the "S", "C",
' "eRecibo" and "Teste" checks case-insensitive.
Option Compare Text

Public Class frmSerialAtual

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub frmSerialAtual_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.lblVersao.Text = Module1.strVersao
        Me.txtSerial.Text = Module1.strNumeroSerial
        Dim strComputador As String = String.Empty
        ' A failure reading the machine name blanks the label instead of stopping the load.
        Try
            strComputador = My.Computer.Name
            Me.lblServer.Text = strComputador
        Catch ex As Exception
            Me.lblServer.Text = String.Empty
        End Try
        Me.txtSerial.Text = Module1.strNumeroSerial
        Me.lblOwner.Text = Module1.strNomeEmpresa
        If Module1.strServidorCliente = "S" Then
            Me.lblServidor.Visible = True
            Me.lblServCliente.Visible = False
        ElseIf Module1.strServidorCliente = "C" Then
            Me.lblServidor.Visible = False
            Me.lblServCliente.Visible = True
        Else
            Me.lblServidor.Visible = False
            Me.lblServCliente.Visible = False
        End If
        If Module1.strPrograma = "eRecibo" Then
            Me.lblValidade.Text = "Sem limite de tempo..."
        ElseIf Module1.strPrograma = "Teste" Then
            Me.lblValidade.Text = "em teste..."
        Else
            Me.lblVencimento.Visible = False
        End If
    End Sub
End Class
