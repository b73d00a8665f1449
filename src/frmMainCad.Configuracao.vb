Option Compare Text

Imports System.IO

Partial Public Class frmMainCad
    Inherits System.Windows.Forms.Form

#Region "CONFIGURAÇÃO ereConfig.txt"

    ''' <summary>
    ''' ereConfig.txt holds one value a line: strMinMax, xOrigem, yOrigem, wSize, hSize. The defaults are
    ''' Module1's initial values, still in place when Load finds no file.
    ''' </summary>
    Private Sub WriteConfigFile_Padrao()
        Write_configTXT()
    End Sub

    Private Sub Ler_arrConfig_UpdateVariaveis()
        ' A short or damaged file keeps the values read so far and the defaults for the rest.
        strMinMax = Trim(arrConfig(0))
        Integer.TryParse(arrConfig(1), xOrigem)
        Integer.TryParse(arrConfig(2), yOrigem)
        Integer.TryParse(arrConfig(3), wSize)
        Integer.TryParse(arrConfig(4), hSize)
    End Sub

    Private Sub Write_configTXT()
        Dim pathconfiginifile As String = Application.StartupPath + "\" + strConfigFile
        Try
            File.WriteAllLines(pathconfiginifile, New String() {strMinMax, xOrigem.ToString, yOrigem.ToString, wSize.ToString, hSize.ToString})
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "EMPRESA E RECIBOS"

    Private Sub Preencher_LogoEmpresa()
        picLogo.Image = Nothing
        If dSetEmpresa.Tables.Count = 0 OrElse dSetEmpresa.Tables(0).Rows.Count = 0 Then
            Exit Sub
        End If
        Dim arrLogo As Byte() = Nothing
        If dSetEmpresa.Tables(0).Rows(0).Item(6) IsNot DBNull.Value Then
            arrLogo = CType(dSetEmpresa.Tables(0).Rows(0).Item(6), Byte())
        End If
        Dim stream As MemoryStream = ConvertBytesToMemoryStream(arrLogo)
        If stream Is Nothing Then
            Exit Sub
        End If
        picLogo.Image = Image.FromStream(stream)
        picLogo.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub

    ''' <summary>
    ''' Public: frmRecibo calls it after saving or deleting a receipt of the selected client.
    ''' </summary>
    Public Sub Preencher_dgvRecibo()
        Preencher_dSetRecibo(intIdCliente)
        dgvRecibo.DataSource = Nothing
        If dSetRecibo.Tables.Count = 0 Then
            Exit Sub
        End If
        dgvRecibo.DataSource = dSetRecibo.Tables(0)
        dgvRecibo.ClearSelection()
        ConfigurarGridRecibo()
    End Sub

    ''' <summary>
    ''' Columns of Recibo by position: 0 IdRecibo, 1 IdCliente, 2 NumRecibo, 3 DiaRecibo, 4 ValorRecibo,
    ''' 5 RecPag, 6 TextoRecibo, 7 Local.
    ''' </summary>
    Private Sub ConfigurarGridRecibo()
        IncluirColunasBinarias(dgvRecibo)
        If dgvRecibo.Columns.Count < 8 Then
            Exit Sub
        End If
        dgvRecibo.Columns(0).Visible = False
        dgvRecibo.Columns(1).Visible = False
        dgvRecibo.Columns(6).Visible = False

        With dgvRecibo.Columns(2)
            .HeaderText = "No.RECIBO"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dgvRecibo.Columns(3)
            .HeaderText = "DIA"
            .DefaultCellStyle.Format = "dd/MM/yyyy"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dgvRecibo.Columns(4)
            .HeaderText = "VALOR"
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With dgvRecibo.Columns(5)
            .HeaderText = "TIPO"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dgvRecibo.Columns(7)
            .HeaderText = "LOCAL"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
    End Sub

#End Region

End Class
