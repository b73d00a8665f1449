' Shows the clients from the shared dSetCliente data set in a checkbox grid and sends each ticked
' address a plain-text message through the SMTP account in the first row of dSetEmail. Load fills
' the grid through Preencher_dgvCliente, which ends by calling ConfigurarGridCliente. Resizing
' calls ConfigurarGridCliente again so column widths keep following the grid. Ticking or unticking
' a checkbox turns the send button on or off. Sending calls EnviarEmail once for each ticked row
' whose address passes Module1.IsValidEmail. Option Compare Text makes every = string comparison
' below case-insensitive.
Option Compare Text

Imports FirebirdSql.Data.FirebirdClient
Imports Microsoft.Reporting.WinForms
Imports System
Imports System.ComponentModel
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail

Public Class frmEmailCliente
    Private Sub frmEmailCliente_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' A missing table or an empty first table shows the same notice and returns before the grid is
    ''' filled, so the grid stays empty.
    ''' </summary>
    Private Sub frmEmailCliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If dSetCliente.Tables.Count > 0 Then
            If dSetCliente.Tables(0).Rows.Count > 0 Then
            Else
                MsgBox("Não há clientes cadastrados.", MsgBoxStyle.Information, "Sem clientes...")
                Return
            End If
        Else
            MsgBox("Não há clientes cadastrados.", MsgBoxStyle.Information, "Sem clientes...")

            Return
        End If

        Preencher_dgvCliente()


    End Sub

    ''' <summary>
    ''' Copies each row of the first client table into a grid row, keeping rw equal to r. It returns
    ''' False when there is no data; otherwise no value is assigned, so it returns the default
    ''' False.
    ''' </summary>
    Private Function Preencher_dgvCliente() As Boolean
        If dSetCliente.Tables.Count <= 0 Then Return False
        If dSetCliente.Tables(0).Rows.Count <= 0 Then Return False

        Dim rw As Integer
        rw = 0

        ' This first row is filled by the first table row; each later table row adds its own.
        dgvCliente.Rows.Add()
        ' The checkbox is given an unticked value and then left editable, so every row starts
        ' unticked.
        dgvCliente.Rows(rw).Cells(0).ReadOnly = True
        dgvCliente.Rows(rw).Cells(0).Value = False
        dgvCliente.Rows(rw).Cells(0).ReadOnly = False

        ' StyGrid refers to the grid's own DefaultCellStyle, so these settings change the grid
        ' directly; clearing StyGrid afterwards only drops the local reference.
        Dim StyGrid As DataGridViewCellStyle = dgvCliente.DefaultCellStyle
        StyGrid.Font = New Font("", 10, FontStyle.Regular)
        StyGrid.ForeColor = Color.Black
        StyGrid = Nothing

        For r = 0 To dSetCliente.Tables(0).Rows.Count - 1

            If r > 0 Then dgvCliente.Rows.Add()
            dgvCliente.Rows(rw).Cells(0).ReadOnly = False
            ' Grid columns 1 to 7 take table fields 0 to 4, 6 and 10 in that order; fields 5, 7 to
            ' 9, 11 and 12 are not shown.
            dgvCliente.Rows(rw).Cells(1).Value = dSetCliente.Tables(0).Rows(r).Item(0).ToString
            dgvCliente.Rows(rw).Cells(1).ReadOnly = True
            dgvCliente.Rows(rw).Cells(2).Value = dSetCliente.Tables(0).Rows(r).Item(1).ToString
            dgvCliente.Rows(rw).Cells(2).ReadOnly = True
            dgvCliente.Rows(rw).Cells(3).Value = dSetCliente.Tables(0).Rows(r).Item(2).ToString
            dgvCliente.Rows(rw).Cells(3).ReadOnly = True
            dgvCliente.Rows(rw).Cells(4).Value = dSetCliente.Tables(0).Rows(r).Item(3).ToString
            dgvCliente.Rows(rw).Cells(4).ReadOnly = True
            dgvCliente.Rows(rw).Cells(5).Value = dSetCliente.Tables(0).Rows(r).Item(4).ToString
            dgvCliente.Rows(rw).Cells(5).ReadOnly = True
            dgvCliente.Rows(rw).Cells(6).Value = dSetCliente.Tables(0).Rows(r).Item(6).ToString
            dgvCliente.Rows(rw).Cells(6).ReadOnly = True
            dgvCliente.Rows(rw).Cells(7).Value = dSetCliente.Tables(0).Rows(r).Item(10).ToString
            dgvCliente.Rows(rw).Cells(7).ReadOnly = True

            Dim strTipo As String = ""
            strTipo = dSetCliente.Tables(0).Rows(r).Item(13).ToString
            ' Because of Option Compare Text, both "T" and "t" give an empty cell; any other
            ' value, including an empty or null field, gives "Fornecedor".
            If strTipo = "T" Then
                dgvCliente.Rows(rw).Cells(8).Value = String.Empty
            Else
                dgvCliente.Rows(rw).Cells(8).Value = "Fornecedor"
            End If

            dgvCliente.Rows(rw).Cells(8).ReadOnly = True

            rw += 1
        Next

        ConfigurarGridCliente()
        dgvCliente.ClearSelection()
    End Function
    ''' <summary>
    ''' Widths are fractions of the grid's current width. The visible columns add up to 1.0: 0.05 +
    ''' 0.2 + 0.2 + 0.15 + 0.05 + 0.15 + 0.2. On an 800-pixel grid, Nome gets 160 and UF gets 40.
    ''' With no rows the method returns before any of this runs.
    ''' </summary>
    Public Sub ConfigurarGridCliente()
        If dgvCliente.Rows.Count <= 0 Then Return
        With dgvCliente
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        End With

        With dgvCliente.Columns(0)
            .Width = CInt(0.05 * dgvCliente.Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        ' Column 1 holds table field 0. It stays hidden but is still filled for every row.
        dgvCliente.Columns(1).Visible = False

        With dgvCliente.Columns(2)
            .HeaderText = "Nome"
            .Width = CInt(0.2 * dgvCliente.Width)
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        With dgvCliente.Columns(3)
            .HeaderText = "Endereço"
            .Width = CInt(0.2 * dgvCliente.Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        With dgvCliente.Columns(4)
            .HeaderText = "Cidade"
            .Width = CInt(0.15 * dgvCliente.Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        With dgvCliente.Columns(5)
            .HeaderText = "UF"
            .Width = CInt(0.05 * dgvCliente.Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With dgvCliente.Columns(6)
            .HeaderText = "Telefone"
            .Width = CInt(0.15 * dgvCliente.Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        With dgvCliente.Columns(7)
            .HeaderText = "Email"
            .Width = CInt(0.2 * dgvCliente.Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With

        With dgvCliente.Columns(8)
            .HeaderText = "Cliente/Fornec"
            .Width = CInt(0.1 * dgvCliente.Width)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' The client/supplier column gets a width and header but is hidden, so its 0.1 share
            ' is not counted in the visible total.
            .Visible = False
        End With


        ' Automatic sorting applies to every column, including the checkbox column and the hidden
        ' columns.
        For c = 0 To dgvCliente.Columns.Count - 1
            dgvCliente.Columns(c).SortMode = DataGridViewColumnSortMode.Automatic
        Next

    End Sub

    Private Sub frmEmailCliente_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ConfigurarGridCliente()
    End Sub

    ''' <summary>
    ''' Keeps btnEnviarEmail enabled only while at least one ticked row has a non-blank email.
    ''' </summary>
    Private Sub dgvCliente_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCliente.CellContentClick
        Dim strEmail As String = String.Empty

        ' A header click has RowIndex -1, so reading the row throws. The empty Catch leaves
        ' strEmail as "".
        Try
            strEmail = Trim(dgvCliente.Rows(e.RowIndex).Cells(7).EditedFormattedValue.ToString)
        Catch ex As Exception
        End Try

        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then

            ' EditedFormattedValue gives the checkbox state the user just clicked to, before it is
            ' committed to Value.
            If Convert.ToBoolean(dgvCliente.Rows(e.RowIndex).Cells(0).EditedFormattedValue) Then
                If strEmail.Length > 0 Then
                    ' A row with a blank email gets its tick committed but leaves the button as it
                    ' was.
                    dgvCliente.Rows(e.RowIndex).Cells(0).Value = True
                    btnEnviarEmail.Enabled = True
                End If
            Else
                ' After an untick, the button is switched off and then re-enabled only if another
                ' ticked row has a non-blank email. The row just unticked reads False, so it is
                ' skipped.
                btnEnviarEmail.Enabled = False
                For x = 0 To dgvCliente.Rows.Count - 1
                    If Convert.ToBoolean(dgvCliente.Rows(x).Cells(0).EditedFormattedValue) Then
                        strEmail = String.Empty

                        Try
                            strEmail = Trim(dgvCliente.Rows(x).Cells(7).EditedFormattedValue.ToString)
                        Catch ex As Exception
                        End Try

                        If strEmail.Length > 0 Then
                            btnEnviarEmail.Enabled = True
                            Exit For
                        End If

                    End If

                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every step before the loop either returns or leaves the button enabled. Ticked rows are then
    ''' sent one at a time, top to bottom.
    ''' </summary>
    Private Sub btnEnviarEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnviarEmail.Click

        Dim res As MsgBoxResult
        Dim estaValido As Boolean

        If dSetEmail.Tables.Count > 0 Then
            If dSetEmail.Tables(0).Rows.Count > 0 Then
            Else
                MsgBox("Não há Servidor de email cadastrado." & vbNewLine & _
                "Use o menu eMail/Configurar.", MsgBoxStyle.Information, "Sem servidor...")
                Return
            End If
        Else
            MsgBox("Não há Servidor de email cadastrado." & vbNewLine & _
            "Use o menu eMail/Configurar.", MsgBoxStyle.Information, "Sem servidor...")
            Return
        End If

        ' Only the local network state is checked here; internet access itself is not tested.
        If My.Computer.Network.IsAvailable = False Then
            res = MsgBox("Não foi detectada conexão com a Internet." & vbNewLine & _
            "Verifique por favor.", MsgBoxStyle.Information, "Sem conexão...")
            Return
        End If

        If dgvCliente.Rows.Count <= 0 And dgvCliente.Rows.Count <= 0 Then
            btnEnviarEmail.Enabled = False
            Return
        End If

        Dim stremail As String = String.Empty
        Dim stremailCiente As String = String.Empty

        If dgvCliente.Rows.Count <= 0 Then
            Return
        End If

        btnEnviarEmail.Enabled = True

        For i = 0 To dgvCliente.Rows.Count - 1
            If Convert.ToBoolean(dgvCliente.Rows(i).Cells(0).EditedFormattedValue) Then
                Try
                    ' Value is read here rather than the trimmed EditedFormattedValue. A null
                    ' Value throws and is replaced by "", which is then passed to IsValidEmail.
                    stremailCiente = dgvCliente.Rows(i).Cells(7).Value.ToString
                Catch ex As Exception
                    stremailCiente = ""
                End Try

                ' Addresses that fail validation are skipped without any notice to the user.
                estaValido = Module1.IsValidEmail(stremailCiente)

                If estaValido Then
                    Me.EnviarEmail(stremailCiente)
                Else

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sends one message to emailCliente using fields 1 to 7 of the first mail-settings row, and
    ''' shows a success or error box for each call. Three ticked rows therefore produce three boxes.
    ''' </summary>
    Private Function EnviarEmail(ByVal emailCliente As String) As Boolean
        Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Dim strUsuario As String = String.Empty
        Dim strEmailFrom As String = String.Empty
        Dim strnome As String = String.Empty
        Dim strsenha As String = String.Empty
        Dim strsmtp As String = String.Empty
        Dim strporta As String = String.Empty

        ' A DBNull field passes this check and converts to "".
        If dSetEmail.Tables(0).Rows(0).Item(1) IsNot Nothing Then
            strnome = dSetEmail.Tables(0).Rows(0).Item(1).ToString
        End If
        If dSetEmail.Tables(0).Rows(0).Item(2) IsNot Nothing Then
            strEmailFrom = dSetEmail.Tables(0).Rows(0).Item(2).ToString
        End If
        If dSetEmail.Tables(0).Rows(0).Item(3) IsNot Nothing Then
            strUsuario = dSetEmail.Tables(0).Rows(0).Item(3).ToString
        End If
        If dSetEmail.Tables(0).Rows(0).Item(4) IsNot Nothing Then
            strsenha = dSetEmail.Tables(0).Rows(0).Item(4).ToString
        End If
        If dSetEmail.Tables(0).Rows(0).Item(5) IsNot Nothing Then
            strsmtp = dSetEmail.Tables(0).Rows(0).Item(5).ToString
        End If
        If dSetEmail.Tables(0).Rows(0).Item(6) IsNot Nothing Then
            strporta = dSetEmail.Tables(0).Rows(0).Item(6).ToString
        End If

        Dim Client As New Net.Mail.SmtpClient()

        Dim Message As New Net.Mail.MailMessage()

        Try

            Client.Credentials = New System.Net.NetworkCredential(strUsuario, strsenha)
            Client.Host = strsmtp

            Dim porta As Integer = 587

            ' TryParse sets porta to 0 when parsing fails, so 587 is assigned again. For example,
            ' "465" gives 465, while "" or "abc" gives 587.
            If Not Integer.TryParse(strporta, porta) Then porta = 587

            Client.Port = porta
            Client.EnableSsl = True


            ' SSL stays on unless field 7 holds a value; Convert.ToBoolean accepts values such as
            ' True, "False" or a number, where 0 means off.
            If Not IsDBNull(dSetEmail.Tables(0).Rows(0).Item(7)) Then
                Client.EnableSsl = Convert.ToBoolean(dSetEmail.Tables(0).Rows(0).Item(7))
            End If

            Message.From = New MailAddress(strEmailFrom)
            Message.To.Add(emailCliente)
            Message.Subject = Trim(txtSubject.Text)
            Message.Body = rchMsg.Text
            ' Send blocks the UI thread until the server replies or throws, and the wait cursor
            ' shows during that time.
            Client.Send(Message)

            MsgBox("Email's enviados!" & vbNewLine & _
            "Verifique as mensagens no seu email para assegurar-se que todos foram endereçados corretamente.", MsgBoxStyle.Information, "Enviados...")
            Cursor.Current = Windows.Forms.Cursors.Default
        Catch ex As Exception
            ' Any exception, such as a bad From address, a failed login or an unreachable host, is
            ' reported here and not passed to btnEnviarEmail_Click, so the loop moves on to the
            ' next row.
            MsgBox("Erro ao enviar email." & vbNewLine & ex.Message, MsgBoxStyle.Information, "Erro...")
            Cursor.Current = Windows.Forms.Cursors.Default
        End Try
        ' These calls run after both the success and the error path, so the message and client are
        ' always released.
        Message.Dispose()
        Client.Dispose()

    End Function

End Class
