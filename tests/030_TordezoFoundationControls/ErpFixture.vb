' The ERP's part for the tests of the Visual Basic parts it loads (030, 023): the SQL Server
' stand-in on a free port of 127.0.0.1 with a new database, a working folder whose configuration
' (the one 017 ships) names it, and the framework started and the company opened on it, as
' ErpHost does.
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public NotInheritable Class ErpFixture
    Implements IDisposable

    Private ReadOnly _server As Process
    Private ReadOnly _dbFile As String = Path.Combine(Path.GetTempPath(), "Tordezo-" & Guid.NewGuid().ToString("N") & ".db")
    Public ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), "Tordezo-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Application As RalleRix.CApplication

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServer.exe")
        _server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port & " """ & _dbFile & """") With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            Try
                Using New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
        Directory.CreateDirectory(WorkFolder)
        Dim config As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Work", "Config.xml"))
        File.WriteAllText(Path.Combine(WorkFolder, "Config.xml"), config.Replace("127.0.0.1,14330", "127.0.0.1," & port))

        Application = New RalleRix.CAppObject().Application
        Application.InitFramework()
        Application.LoadConfig(WorkFolder)
        If Not Application.Database.OpenLastDatabase() Then
            Throw New InvalidOperationException("The test company could not be opened.")
        End If
    End Sub

    Public Function Scalar(ByVal sql As String) As Object
        Return Application.Database.Connection.ExecuteScalar(sql, Nothing)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Application.Database.CloseDatabase()
        _server.Kill()
        _server.WaitForExit()
        File.Delete(_dbFile)
        Directory.Delete(WorkFolder, True)
    End Sub
End Class
