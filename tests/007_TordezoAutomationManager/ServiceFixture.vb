Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' What the service finds on a server: the SQL Server stand-in on a free port of 127.0.0.1 with a
''' new database holding this machine's server row, a working folder whose configuration names
''' that database, the instance's AutoManConfig.&lt;ID&gt;.xml in the data folder, and the event
''' source that the installer creates (Mono keeps the "Tordezo" log as files in a folder).
''' </summary>
Public NotInheritable Class ServiceFixture
    Implements IDisposable

    Public ReadOnly ServiceID As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Public ReadOnly ConnectionString As String
    Public ReadOnly ServerID As Integer
    Private ReadOnly _standIns As StandInServer
    Private ReadOnly _workFolder As String = Path.Combine(Path.GetTempPath(), "Tordezo-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _configFile As String

    Public Sub New()
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Path.Combine(_workFolder, "EventLog"))
        _standIns = New StandInServer(_workFolder)
        ConnectionString = _standIns.ConnectionString

        _configFile = Path.Combine(Tordezo.Foundation.Instances.Application.GetDataPath(False), "AutoManConfig." & ServiceID & ".xml")
        Directory.CreateDirectory(Path.GetDirectoryName(_configFile))
        File.WriteAllText(_configFile, String.Format(
            "<AutoManConfig ServiceAccount=""1"" ServiceUserName="""" ServicePassword="""" ConnectionString=""Provider=SQLOLEDB;{0}"" UserType=""-1"" Email=""admin@mail.example"" ConfigPath=""{1}"" />",
            ConnectionString, _workFolder))

        EventLog.CreateEventSource("Tordezo Automation Manager Service", "Tordezo")
        Execute("INSERT INTO EltaTixServers (Name) VALUES (@p1)", Environment.MachineName)
        ServerID = CInt(Execute("SELECT MAX(ID) FROM EltaTixServers"))
    End Sub

    ''' <summary>A task of this server, due at once, run every hour.</summary>
    Public Function AddTask(ByVal name As String) As Integer
        Execute("INSERT INTO EltaTixs (Name, ServerID, Interval) VALUES (@p1, @p2, 60)", name, ServerID)
        Return CInt(Execute("SELECT MAX(Id) FROM EltaTixs"))
    End Function

    Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using connection As New SqlConnection(ConnectionString)
            connection.Open()
            Using command As New SqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & (i + 1), values(i))
                Next
                Dim value As Object = command.ExecuteScalar()
                Return If(TypeOf value Is DBNull, Nothing, value)
            End Using
        End Using
    End Function

    ''' <summary>Waits up to ten seconds for the task's run to be recorded.</summary>
    Public Function WaitForRun(ByVal taskID As Integer) As Boolean
        For i As Integer = 1 To 100
            If CInt(Execute("SELECT COUNT(*) FROM DynaLogs WHERE LinkID = @p1", taskID)) > 0 Then Return True
            Thread.Sleep(100)
        Next
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Tordezo.Foundation.Instances.Application.Database.DatabaseObject.CloseDatabase()
        Finally
            _standIns.Dispose()
        End Try
        File.Delete(_configFile)
    End Sub
End Class
