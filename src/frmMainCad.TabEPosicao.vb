' Replaces Tab-key focus order on the form with a fixed chain through the name, CPF, save and
' period-receipt controls, where Tab on a button clicks it. It also records window position and
' size into shared fields before calling Write_configTXT.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Drawing.Printing


Partial Public Class frmMainCad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returning True marks Tab as handled, so default traversal is skipped; forward reaches the
    ''' base only when none of the listed controls has focus.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        If cmbNome.Focused = True Then
            txtNome.Focus()
            Return True
        ElseIf txtCpf.Focused = True Then
            ' With the save button disabled, Tab from txtCpf wraps back to txtNome.
            If btnSalvarCadMax.Enabled = True Then
                btnSalvarCadMax.Focus()
                Return True
            Else
                txtNome.Focus()
                Return True
            End If
        ElseIf btnSalvarCadMax.Focused = True Then
            btnSalvarCadMax.PerformClick()
            Return True
        ElseIf txtDiaInicial.Focused = True Then
            txtDiaFinal.Focus()
            Return True
        ElseIf txtDiaFinal.Focused = True Then
            btnReciboPorPeriodo.Focus()
            Return True
        ElseIf btnReciboPorPeriodo.Focused = True Then
            btnReciboPorPeriodo.PerformClick()
            Return True
        Else
            Return MyBase.ProcessTabKey(forward)
        End If
    End Function


    Private Sub frmMainCad_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing, Me.ResizeEnd
        ' Runs on both closing and ResizeEnd; minimized or maximized bounds are never recorded.
        If Me.WindowState = FormWindowState.Normal Then
            strMinMax = "Normal"
            xOrigem = Me.Location.X
            yOrigem = Me.Location.Y
            wSize = Me.Size.Width
            hSize = Me.Size.Height
            Write_configTXT()
        End If
    End Sub


End Class
