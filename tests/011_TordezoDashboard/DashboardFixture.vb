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

    Public Shared ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), "Dashboard-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _standIns As New StandInServer(WorkFolder)

    Public Sub New()
        ' Mono's default file watcher misses changes to the command file that the headless export
        ' waits for; its managed watcher sees them (the start command sets the same variable).
        Environment.SetEnvironmentVariable("MONO_MANAGED_WATCHER", "1")
        Dim app As Tordezo.Dashboard.Application = Tordezo.Dashboard.Application.Instance
        Tordezo.Foundation.Instances.Application.LicensingHelper.LoadLicenses(False, False)
        Tordezo.Foundation.Instances.Application.Database.OpenLastDatabase()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tordezo.Foundation.Instances.Application.Database.CloseDatabase()
        _standIns.Dispose()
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
