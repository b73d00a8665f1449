Imports System.Reflection
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Isql

''' <summary>
''' What every test shares: the program's files in its StartupPath (a new erecibo.fdb made from
''' src/erecibo.sql, no password, serial or window settings) and the main window as the program opens it.
''' </summary>
Public Module Auxiliar

    ''' <summary>The program's StartupPath: under dotnet test, the folder of the test host.</summary>
    Public ReadOnly Pasta As String = Application.StartupPath

    ''' <summary>Without pooling: a pooled embedded attachment left open makes the next new database fail.</summary>
    Private Function Conexao(Optional pastaBanco As String = Nothing) As String
        Return "User=SYSDBA;Password=masterkey;ServerType=1;Pooling=false;Database=" & Path.Combine(If(pastaBanco, Pasta), "erecibo.fdb")
    End Function

    Public Sub NovoBanco()
        FbConnection.ClearAllPools()
        For Each nome In {"erecibo.fdb", "autor.dll", "serialKey.txt", "ereConfig.txt"}
            File.Delete(Path.Combine(Pasta, nome))
        Next
        FbConnection.CreateDatabase(Conexao)
        Dim script As New FbScript(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "erecibo.sql")))
        script.Parse()
        Using c As New FbConnection(Conexao)
            Dim lote As New FbBatchExecution(c)
            lote.AppendSqlStatements(script)
            lote.Execute()
        End Using
    End Sub

    ''' <summary>Runs a query on the test database (or the one in pastaBanco) and returns the first column of the first row.</summary>
    Public Function Consultar(sql As String, Optional pastaBanco As String = Nothing) As Object
        Using c As New FbConnection(Conexao(pastaBanco))
            c.Open()
            Return New FbCommand(sql, c).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Opens the program's main window (the default instance, as My.Application does) and answers the
    ''' dialogs of its start with d, which is then stopped (its Mensagens stay); returns it loaded.
    ''' </summary>
    Public Function AbrirPrograma(d As Dialogos) As eRecibo.frmMainCad
        Dim frm = eRecibo.My.MyProject.Forms.frmMainCad
        frm.Show()
        d.Esperar()
        d.Dispose()
        Return frm
    End Function

    ''' <summary>Answer for a file dialog (Mono's): types the path as the file name and clicks Save or Open.</summary>
    Public Function EscolherArquivo(caminho As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = caminho
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    Public Sub FecharPrograma()
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
            f.Dispose()
        Next
        Application.DoEvents()
        eRecibo.My.MyProject.Forms.frmMainCad = Nothing
        eRecibo.Module1.arrSenha = New Integer(2) {}
    End Sub

End Module

''' <summary>
''' Answers, in order, the modal windows that the program opens while a test runs: a DialogResult answers a
''' MsgBox, an Action(Of Form) drives any other modal form. Past the given answers a MsgBox gets OK and a form
''' is closed. Mensagens holds the text of every MsgBox answered.
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Public ReadOnly Mensagens As New List(Of String)
    Private ReadOnly respostas As New Queue(Of Object)
    Private ReadOnly vistos As New HashSet(Of Form)
    Private WithEvents relogio As New Timer With {.Interval = 50}

    Public Sub New(ParamArray respostas() As Object)
        For Each r In respostas
            Me.respostas.Enqueue(r)
        Next
        relogio.Start()
    End Sub

    Public ReadOnly Property Texto As String
        Get
            Return String.Join(vbLf, Mensagens)
        End Get
    End Property

    ''' <summary>Lets the message loop run until every given answer is used (at most 10 s).</summary>
    Public Sub Esperar()
        Dim limite = Now.AddSeconds(10)
        While respostas.Count > 0 AndAlso Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Application.DoEvents()
    End Sub

    Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse vistos.Contains(f) Then Continue For
            vistos.Add(f)
            Dim resposta As Object = If(respostas.Count > 0, respostas.Dequeue(), Nothing)
            If f.GetType().Name = "MessageBoxForm" Then
                Mensagens.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.BeginInvoke(New Action(Sub() f.DialogResult = If(TypeOf resposta Is DialogResult, CType(resposta, DialogResult), DialogResult.OK)))
            ElseIf TypeOf resposta Is Action(Of Form) Then
                f.BeginInvoke(New Action(Sub() CType(resposta, Action(Of Form))(f)))
            Else
                f.BeginInvoke(New Action(Sub() f.Close()))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        relogio.Stop()
        relogio.Dispose()
    End Sub

End Class
