Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Tordezo.Foundation

''' <summary>
''' Starts the SQL Server stand-in on a free port of 127.0.0.1 with a new database file, makes a
''' working folder whose configuration (the one 017 ships) names that server, starts the framework
''' and adds three users: alice, bob and carol.
''' </summary>
Public NotInheritable Class MessengerFixture
    Implements IDisposable

    Private ReadOnly _standIns As New StandInServer()
    Private ReadOnly _config As String = _standIns.Config
    Public ReadOnly WorkFolder As String = _standIns.WorkFolder

    Public Sub New()
        Dim app As Tordezo.Core.Application = Instances.Application
        app.InitFramework()
        Login("")
        For Each name As String In {"alice", "bob", "carol"}
            app.Database.ExecuteNonQuery("INSERT INTO DynaUsers (UserGUID, UserName, DisplayName, Email) VALUES (@1, @2, @3, @4)", Nothing, Guid.NewGuid().ToString("B"), name, StrConv(name, VbStrConv.ProperCase), name & "@example.com")
        Next
    End Sub

    ''' <summary>
    ''' Logs the user in as the start does: the configuration names him, the last database opens.
    ''' </summary>
    Public Sub Login(ByVal userName As String)
        Configure(userName)
        Xunit.Assert.True(Instances.Application.Database.OpenLastDatabase())
    End Sub

    ''' <summary>
    ''' The configuration names the user whom the next opening of the database logs in.
    ''' </summary>
    Public Sub Configure(ByVal userName As String)
        File.WriteAllText(Path.Combine(WorkFolder, "Config.xml"), _config.Replace("UserName=""""", "UserName=""" & userName & """"))
        Xunit.Assert.True(Instances.Application.LoadConfig(WorkFolder))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Instances.Application.Database.CloseDatabase()
        _standIns.Dispose()
    End Sub
End Class
