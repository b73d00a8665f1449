Imports System.Reflection

''' <summary>
''' Where a job ends the program with End (as written: password, serial, restore), the test runs that part in
''' a process of its own: this exe, given "Class.Method", runs that method there. Its StartupPath is the test
''' output folder (PastaSeparada). Exit code 0 means End was reached; 1, that the method returned.
''' </summary>
Public Module Separado

    Public ReadOnly PastaSeparada As String = AppDomain.CurrentDomain.BaseDirectory

    Public Function Main(args() As String) As Integer
        Dim partes = args(0).Split("."c)
        Dim tipo = GetType(Separado).Assembly.GetTypes().First(Function(t) t.Name = partes(0))
        tipo.GetMethod(partes(1)).Invoke(Activator.CreateInstance(tipo), Nothing)
        Return 1
    End Function

    Public Function RodarSeparado(cenario As String) As Integer
        Dim exe = Path.Combine(PastaSeparada, "eRecibo.Tests.exe")
        Using p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & cenario) With {.UseShellExecute = False})
            If Not p.WaitForExit(60000) Then p.Kill()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

End Module
