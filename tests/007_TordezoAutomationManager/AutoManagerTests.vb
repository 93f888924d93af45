Imports System.Collections
Imports System.Configuration.Install
Imports System.Diagnostics
Imports System.Reflection
Imports System.ServiceProcess
Imports Tordezo.Automation.Manager
Imports Xunit

''' <summary>
''' The service as mono-service runs it, on the framework and SQL Server stand-ins. The stand-in's
''' edition answers that the Automation Manager is not licensed, so its start stops at that check;
''' the tests go on behind it the way the start does: connect, load this server's tasks, timer.
''' The framework is one per process, so the tests share it.
''' </summary>
Public Class AutoManagerTests
    Implements IClassFixture(Of ServiceFixture)

    Private ReadOnly _fixture As ServiceFixture

    Public Sub New(ByVal fixture As ServiceFixture)
        _fixture = fixture
    End Sub

    ''' <summary>The service with the handlers that mono-service calls within reach.</summary>
    Private Class Service
        Inherits AutoManager

        Public Sub Command(ByVal command As Integer)
            OnCustomCommand(command)
        End Sub

        Public Sub Halt()
            OnStop()
        End Sub

        Public ReadOnly Property SetManager() As Object
            Get
                Return GetType(AutoManager).GetField("_m_SetManager", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me)
            End Get
        End Property

        Public Function Invoke(ByVal name As String, ByVal ParamArray args() As Object) As Object
            Try
                Return GetType(AutoManager).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Me, args)
            Catch ex As TargetInvocationException
                Throw ex.InnerException
            End Try
        End Function
    End Class

    ''' <summary>The start up to the licence check, then what follows it, without the timer.</summary>
    Private Function StartBehindTheLicenceCheck() As Service
        Dim service As New Service With {.ServiceID = _fixture.ServiceID}
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() service.Invoke("StartProcess", True))
        Assert.Equal("Invalid Application Edition", ex.Message)
        Assert.True(CBool(service.Invoke("Connect", Config.Connection, Config.LoginInfo, "")))
        Assert.True(CBool(service.SetManager.RetrieveTasks()))
        Return service
    End Function

    <Fact>
    Public Sub StartRunsTheDueTaskOnTheTimerAndStopCloses()
        Dim taskID As Integer = _fixture.AddTask("Nightly export")
        Dim service As Service = StartBehindTheLicenceCheck()
        Try
            service.SetManager.StartTimer()
            Assert.True(_fixture.WaitForRun(taskID))
            Dim lastRun As Date = CDate(_fixture.Execute("SELECT LastRun FROM EltaTixs WHERE Id = @p1", taskID))
            Assert.Equal(lastRun.AddMinutes(60), CDate(_fixture.Execute("SELECT NextRun FROM EltaTixs WHERE Id = @p1", taskID)))
            ' The log lines are the framework's texts: the file-based ones of Foundation.Resources
            ' and the language file's.
            Using log As New EventLog("Tordezo")
                Dim messages As List(Of String) = log.Entries.Cast(Of EventLogEntry)().Select(Function(e) e.Message).ToList()
                Assert.Contains(messages, Function(m) m.StartsWith("Opening database..."))
                Assert.Contains("Task 'Nightly export' has started processing.", messages)
            End Using
        Finally
            service.Halt()
        End Try
        Assert.Null(Tordezo.Foundation.Instances.Application.Database.DatabaseObject.Connection)
    End Sub

    <Fact>
    Public Sub CustomCommandsStartTheTimerAndReloadTheTasks()
        Dim first As Integer = _fixture.AddTask("Invoices")
        Dim service As Service = StartBehindTheLicenceCheck()
        Try
            service.Command(256)
            Assert.True(_fixture.WaitForRun(first))

            Dim added As Integer = _fixture.AddTask("Statements")
            service.Command(128)
            Assert.True(_fixture.WaitForRun(added))
        Finally
            service.Halt()
        End Try
        ' Disconnected, a command re-runs the start, which stops at the licence check.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() service.Command(256))
        Assert.Equal("Invalid Application Edition", ex.Message)
    End Sub

    <Fact>
    Public Sub FailedPassesBackOff()
        Tordezo.Foundation.Instances.Application.Database.DatabaseObject.CloseDatabase()
        Dim setManager As Object = Activator.CreateInstance(GetType(AutoManager).Assembly.GetType("Tordezo.Automation.Manager.SetManager"), True)
        Dim processTasks As MethodInfo = setManager.GetType().GetMethod("ProcessTasks", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim delay As FieldInfo = setManager.GetType().GetField("m_TimerDelay", BindingFlags.NonPublic Or BindingFlags.Instance)
        setManager.EventLog = New EventLog("Tordezo", ".", "Tordezo Automation Manager Service")
        Try
            ' A failed pass, run on the timer's thread, backs off and logs its error; it throws nothing.
            For Each expected As Long In {30000, 60000, 120000}
                processTasks.Invoke(setManager, {Nothing})
                Assert.Equal(expected, CLng(delay.GetValue(setManager)))
            Next
            Using log As New EventLog("Tordezo")
                Assert.Contains(log.Entries.Cast(Of EventLogEntry)(), Function(e) e.EntryType = EventLogEntryType.Error AndAlso e.Message.Contains("SetManager.GetServerID"))
            End Using
        Finally
            setManager.KillTimer()
        End Try
    End Sub

    Private _passes As Integer

    Private Sub SlowPass(ByRef cancel As Boolean)
        _passes += 1
        If _passes = 1 Then Threading.Thread.Sleep(1500)
    End Sub

    <Fact>
    Public Sub StopDuringAPassKeepsTheTimerStopped()
        _fixture.AddTask("Reminders")
        Dim service As Service = StartBehindTheLicenceCheck()
        Dim willProcess As EventInfo = service.SetManager.GetType().GetEvent("WillProcessTask")
        willProcess.AddEventHandler(service.SetManager, [Delegate].CreateDelegate(willProcess.EventHandlerType, Me, "SlowPass"))
        Try
            service.SetManager.StartTimer()
            While _passes = 0
                Threading.Thread.Sleep(50)
            End While
            service.SetManager.StopTimer()
            Dim stoppedAt As Integer = _passes
            Threading.Thread.Sleep(3000)
            Assert.Equal(stoppedAt, _passes)
        Finally
            service.Halt()
        End Try
    End Sub

    <Fact>
    Public Sub AConfigurationWithAnXmlDeclarationLoads()
        Dim serviceID As String = _fixture.ServiceID & "X"
        Dim file As String = IO.Path.Combine(Tordezo.Foundation.Instances.Application.GetDataPath(False), "AutoManConfig." & serviceID & ".xml")
        IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf &
                             "<AutoManConfig ServiceAccount=""2"" ConnectionString=""Provider=SQLOLEDB;Data Source=db"" UserType=""-1"" />")
        Try
            Assert.True(Config.Load(serviceID))
            Assert.Equal(ServiceAccount.LocalSystem, Config.ServiceAccount)
            Assert.Equal("Provider=SQLOLEDB;Data Source=db", Config.Connection)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub
    ''' <summary>
    ''' The installer class as Windows' installutil runs it for one instance: /servicename=… (which
    ''' Mono's InstallContext lower-cases), then Install and OnAfterInstall (which Mono's Install skips).
    ''' Mono's ServiceInstaller registers nothing with a Service Control Manager.
    ''' </summary>
    Private Class InstallUtil
        Inherits AutoManInstaller

        Public Sub Run(ByVal serviceName As String)
            Context = New InstallContext()
            Context.Parameters("servicename") = serviceName
            Dim state As New Hashtable()
            Install(state)
            OnAfterInstall(state)
        End Sub
    End Class

    <Fact>
    Public Sub InstallTakesTheAccountFromTheConfigurationAndLogsToTheTordezoLog()
        Dim serviceName As String = "Tordezo Automation Manager " & _fixture.ServiceID
        Dim installer As New InstallUtil()
        installer.Run(serviceName)

        Dim field = Function(name As String) GetType(AutoManInstaller).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(installer)
        Assert.Equal(serviceName, CType(field("_si"), ServiceInstaller).ServiceName)
        Assert.Equal(ServiceAccount.NetworkService, CType(field("_spi"), ServiceProcessInstaller).Account)
        Using log As New EventLog("Tordezo")
            Assert.Contains(log.Entries.Cast(Of EventLogEntry)(), Function(e) e.Message.EndsWith(" for " & serviceName))
        End Using
    End Sub
End Class
