Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Starts the SQL Server stand-in on a free port of 127.0.0.1 with a new database file, makes a
''' working folder whose configuration (the one 017 ships) names that server, and starts the
''' dashboard on it the way its Startup does, through Application.Instance.
''' </summary>
Public NotInheritable Class DashboardFixture
    Implements IDisposable

    Private ReadOnly _server As Process
    Private ReadOnly _dbFile As String = Path.Combine(Path.GetTempPath(), "Dashboard-" & Guid.NewGuid().ToString("N") & ".db")
    Public Shared ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), "Dashboard-" & Guid.NewGuid().ToString("N"))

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

        ' Mono's default file watcher misses changes to the command file that the headless export
        ' waits for; its managed watcher sees them (the start command sets the same variable).
        Environment.SetEnvironmentVariable("MONO_MANAGED_WATCHER", "1")
        Dim app As Tordezo.Dashboard.Application = Tordezo.Dashboard.Application.Instance
        Tordezo.Foundation.Instances.Application.LicensingHelper.LoadLicenses(False, False)
        Tordezo.Foundation.Instances.Application.Database.OpenLastDatabase()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tordezo.Foundation.Instances.Application.Database.CloseDatabase()
        _server.Kill()
        _server.WaitForExit()
        File.Delete(_dbFile)
        Directory.Delete(WorkFolder, True)
    End Sub
End Class

''' <summary>
''' The dashboard as its shortcut starts it: the working folder is the one the command line names.
''' </summary>
Public Class DashboardStart
    Inherits Tordezo.Dashboard.Application

    Protected Overrides ReadOnly Property AppFolder() As String
        Get
            Return DashboardFixture.WorkFolder
        End Get
    End Property
End Class
