Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Starts the SQL Server stand-in on a free port of 127.0.0.1 with a new database file, and
''' makes a working folder whose configuration (the one 017 ships) names that server. The test
''' projects of the parts that start through 017 link this file.
''' </summary>
Public NotInheritable Class StandInServer
    Implements IDisposable

    Private ReadOnly _server As Process
    Private ReadOnly _dbFile As String = Path.Combine(Path.GetTempPath(), "Tordezo-" & Guid.NewGuid().ToString("N") & ".db")
    Public ReadOnly WorkFolder As String
    ''' <summary>The configuration written in the working folder.</summary>
    Public ReadOnly Config As String
    Public ReadOnly ConnectionString As String

    Public Sub New(Optional ByVal workFolder As String = Nothing)
        Me.WorkFolder = If(workFolder, Path.Combine(Path.GetTempPath(), "Tordezo-" & Guid.NewGuid().ToString("N")))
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
        ConnectionString = "Data Source=127.0.0.1," & port & ";Initial Catalog=Tordezo;User ID=sa;Password=Tordezo;Pooling=false"

        Directory.CreateDirectory(Me.WorkFolder)
        Config = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Work", "Config.xml")).Replace("127.0.0.1,14330", "127.0.0.1," & port)
        File.WriteAllText(Path.Combine(Me.WorkFolder, "Config.xml"), Config)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _server.Kill()
        _server.WaitForExit()
        File.Delete(_dbFile)
        Directory.Delete(WorkFolder, True)
    End Sub
End Class
