Imports RalleRix
Imports GarreZo
Imports DynaStructsLib
Imports LormeVio
Imports SysaFen
Imports DynaConstsLib
Imports DynaToolsLib
Imports EvmeVio
Imports DynaCryptoLib
Imports SydeTor
Imports System.Runtime.InteropServices
Imports System.Configuration.Install
Imports System.ComponentModel
Imports System.Reflection
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports Tordezo.Foundation

Public Class AutoManager
    Inherits System.ServiceProcess.ServiceBase

    Private m_EventLog As System.Diagnostics.EventLog
    Private m_EventHandler As New EventHandler
    Private m_ServiceID As String

    Private WithEvents m_SetManager As New SetManager

Private components As System.ComponentModel.IContainer

	Public Sub New()
		MyBase.New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call
	End Sub

	'NOTE: The following procedure is required by the Component Designer
	'It can be modified using the Component Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        ' 
        ' AutoManager
        ' 
        Me.ServiceName = "Tordezo Automation Manager"

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then components.Dispose()
            If Not (Me.m_EventLog Is Nothing) Then Me.m_EventLog.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Created on first use and bound to the "Tordezo" log under the source that the installer
    ''' registers. Dispose releases it only if it was created.
    ''' </summary>
    Public Overrides ReadOnly Property EventLog() As System.Diagnostics.EventLog
        Get
            If m_EventLog Is Nothing Then
                m_EventLog = New System.Diagnostics.EventLog("Tordezo", ".", "Tordezo Automation Manager Service")
            End If
            Return m_EventLog
        End Get
    End Property

    Public Property ServiceID() As String
        Get
            Return m_ServiceID
        End Get
        Set(ByVal Value As String)
            m_ServiceID = Value
        End Set
    End Property

    Protected Overrides Sub OnCustomCommand(ByVal command As Integer)

        ' While disconnected, every custom command only re-runs the full startup and is not itself
        ' processed. A startup failure throws out of this method.
        If Not IsConnected Then
            'we are disconnected. Try to start the service
            StartProcess(False)
            Return
        End If

        'Here we are to process the custom requests
        Select Case command

            ' Custom command 128 refreshes the task list when connected, or reconnects otherwise.
            ' The timer is stopped around RetrieveTasks so no task fires while the list is being
            ' replaced.
            Case 128
                'Check connection
                If Application.Database.DatabaseObject.Connection.Connected Then
                    m_SetManager.StopTimer()
                    m_SetManager.RetrieveTasks()
                    m_SetManager.StartTimer()
                Else
                    If Connect(Config.Connection, Config.LoginInfo, Config.ConnectionInfoSecured(Nothing)) Then
                        Me.EventLog.WriteEntry(Resources.GetText(293, "Common"), EventLogEntryType.Information)
                    Else
                        ' On a failed reconnect the timer is restarted before throwing, so later
                        ' ticks can retry through WillProcessTask.
                        m_SetManager.StopTimer()
                        m_SetManager.StartTimer()
                        Throw New Exception(Resources.GetText(295, "Common") & " Connection: " & Config.ConnectionInfoSecured(Nothing) & " Source: OnCustomCommand")
                    End If
                End If
            Case 256
                'Start the timer

                m_SetManager.StartTimer()

        End Select
    End Sub

    Protected Overrides Sub OnStart(ByVal args() As String)
        Try
            ' Startup connects to the database and loads licences, so the start-pending window is
            ' extended by 180000 ms (3 minutes) first. If any step throws, the timer is started
            ' anyway; the service keeps running and WillProcessTask retries the full startup when
            ' a task is due.
            Try
                RequestAdditionalTime(180000)
            Catch ex As NotImplementedException
                ' Mono's ServiceBase, outside a Service Control Manager, cannot extend the window.
            End Try
            'lets also start our components
            StartProcess(False)
        Catch
            m_SetManager.StartTimer()
        End Try
    End Sub

    ''' <summary>
    ''' Close errors are ignored so the timer is always stopped and killed.
    ''' </summary>
    Protected Overrides Sub OnStop()
        If IsConnected Then
            Try
                Me.EventLog.WriteEntry(Resources.GetText(299, "Common"), EventLogEntryType.Information)
                Application.Database.DatabaseObject.CloseDatabase()
            Catch
            End Try
        End If
        m_SetManager.StopTimer()
        m_SetManager.KillTimer()
    End Sub

    ''' <summary>
    ''' Only the secured form of the connection info is written to the log. The result stays False
    ''' when OpenDatabase throws.
    ''' </summary>
    Private Function Connect(ByVal Connection As String, ByVal LoginInfo As CLoginInfo, ByVal ConnectionInfoSecured As String) As Boolean


        'log the attempt
        Me.EventLog.WriteEntry( _
            String.Format(Resources.GetText(300, "Common"), _
                System.Environment.NewLine, _
                ConnectionInfoSecured), _
            EventLogEntryType.Information)
        'Now try to connect to the database
        Try
            Connect = Application.Database.DatabaseObject. _
                OpenDatabase("", "", , , , , Connection, LoginInfo)

            'log if needed
            If Application.Database.DatabaseObject.Connection. _
                DBMS <> Config.GetDBMSFromConnectionString(Nothing) Then
                Me.EventLog.WriteEntry( _
                    String.Format(Resources.GetText(1295, "Common"), _
                        Config.ConnectionInfoSecured(Application.Database.DatabaseObject.Connection.ConnectionString)), _
                    EventLogEntryType.Information)
            End If

        Catch E As Exception
            Me.EventLog.WriteEntry( _
                String.Format(Resources.GetText(301, "Common"), _
                    System.Environment.NewLine, _
                    ConnectionInfoSecured, _
                    E.ToString), _
                EventLogEntryType.Error)
        End Try
    End Function

    ''' <summary>
    ''' The database is closed and startup is re-run without starting the timer. Cancel is set if
    ''' either the close or the restart throws.
    ''' </summary>
    Private Sub m_SetManager_ServerUpdateRequired(ByVal ServerID As Integer, ByRef Cancel As Boolean) Handles m_SetManager.ServerUpdateRequired
        If IsConnected Then
            Try
                Me.EventLog.WriteEntry(Resources.GetText(299, "Common"), EventLogEntryType.Information)
                Application.Database.DatabaseObject.CloseDatabase()
            Catch
                Cancel = True
                Exit Sub
            End Try
        End If
        Try
            StartProcess(True)
        Catch
            Cancel = True
            'do not update
        End Try
    End Sub

    ''' <summary>
    ''' Raised before each task runs. Setting Cancel skips the task. A missing connection triggers a
    ''' full startup without starting the timer, and the task then goes ahead. Any other exception
    ''' is swallowed and leaves Cancel unchanged.
    ''' </summary>
    Private Sub m_SetManager_WillProcessTask(ByRef Cancel As Boolean) Handles m_SetManager.WillProcessTask
        Try
            If m_SetManager.Connection Is Nothing Then
                Try
                    StartProcess(True)
                    Return
                Catch
                    Cancel = True
                    Return
                End Try
            End If

            If Not m_SetManager.Connection.Connected Then
                'okay, some disconnection happend or close connection happened
                If Connect(Config.Connection, Config.LoginInfo, Config.ConnectionInfoSecured(Nothing)) Then
                    Me.EventLog.WriteEntry(Resources.GetText(293, "Common"), EventLogEntryType.Information)
                Else
                    Cancel = True
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Only these three exception types become False. Any other exception thrown by Config.Load
    ''' propagates to StartProcess's caller.
    ''' </summary>
    Private Function RetrieveConnectionSettings() As Boolean
        Try
            Return Config.Load(Me.ServiceID)
        Catch E As ArgumentException
            Me.EventLog.WriteEntry(E.ToString, EventLogEntryType.Error)
            Return False
        Catch E As InvalidOperationException
            Me.EventLog.WriteEntry(E.ToString, EventLogEntryType.Error)
            Return False
        Catch E As Win32Exception
            Me.EventLog.WriteEntry(E.ToString, EventLogEntryType.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The order matters. The framework is set up before Config is loaded. Mail settings are copied
    ''' only after Config is loaded. LoadConfig runs before licences and the edition check, and all
    ''' of these run before connecting. Every failure throws, so a return always gives True.
    ''' NoStartTimer is True when called from the SetManager event handlers.
    ''' </summary>
    Private Function StartProcess(Optional ByVal NoStartTimer As Boolean = False) As Boolean
        'See if we can enable automation
        Application.Edition = Core.Editions.Honeywell


        ' Initialize the framework
        If Not Application.InitFramework() Then
            Throw New Exception(Resources.GetText(298, "Common"))
        End If

        Application.AppObject.IsUnattended = True
        Application.EventHandler = m_EventHandler

        'Retrieve connection info
        If Not RetrieveConnectionSettings() Then
            Throw New Exception(Resources.GetText(297, "Common")) '"Failed to retrieve connection info."
        End If

        m_EventHandler.EventLog = Me.EventLog
        m_EventHandler.EmailAddress = Config.EmailAddress
        m_EventHandler.EmailFromAddress = Config.EmailFromAddress

        m_SetManager.EventLog = Me.EventLog
        m_SetManager.EmailAddress = Config.EmailAddress
        m_SetManager.EmailFromAddress = Config.EmailFromAddress
        ' Set the location for the config file
        If Not Application.LoadConfig(Config.ConfigPath) Then
            Throw New Exception(Resources.GetText(296, "Common")) '"Failed to load or update config information, startup has been terminated."
        End If

        If Not Application.LicensingHelper.LoadLicenses(False, False) Then
            Throw New Exception(Resources.GetText(369, "Common")) '"Failed to load license information, startup has been terminated."
        End If

        ' A missing AllowAutomationManager property counts as allowed. Its message property
        ' becomes the startup failure text.
        If Not CBool(Application.Config.GetProperty("AllowAutomationManager", True)) Then
            Throw New Exception(CStr(Application.Config.GetProperty("AllowAutomationManagerMessage", "Invalid Application Edition")))
        End If

        'Now, connect
        If Not Connect(Config.Connection, Config.LoginInfo, Config.ConnectionInfoSecured(Nothing)) Then
            Throw New Exception(Resources.GetText(295, "Common") & " Connection: " & Config.ConnectionInfoSecured(Nothing))
        Else
            Me.EventLog.WriteEntry(Resources.GetText(293, "Common"), EventLogEntryType.Information)
        End If

        'And retrieve tasks for our service
        If Not m_SetManager.RetrieveTasks() Then
            Throw New Exception(Resources.GetText(294, "Common")) ' "Failed to retrieve tasks."
        End If

        'Start the timer
        If Not NoStartTimer Then
            m_SetManager.StartTimer()
        End If
        Return True
    End Function

    Private ReadOnly Property Connection() As CConnection
        Get
            If Application.Database Is Nothing Then Return Nothing
            If Application.Database.DatabaseObject Is Nothing Then Return Nothing

            Return Application.Database.DatabaseObject.Connection
        End Get
    End Property

    Private ReadOnly Property IsConnected() As Boolean
        Get
            ' Connection is evaluated twice and may return Nothing when the framework has no
            ' database yet.
            Return Not Connection Is Nothing AndAlso Connection.Connected()
        End Get
    End Property

End Class

<RunInstaller(True)> Public Class AutoManInstaller
    Inherits System.Configuration.Install.Installer

    Friend WithEvents spi As System.ServiceProcess.ServiceProcessInstaller
    Friend WithEvents si As System.ServiceProcess.ServiceInstaller

Private components As System.ComponentModel.IContainer

	#Region " Component Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Component Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    ''' <summary>
    ''' The account and service name must be set before MyBase.Install, because the base installer
    ''' registers the service with them.
    ''' </summary>
    Overrides Sub Install(ByVal StateSaver As System.Collections.IDictionary)

        ' Set the ServiceAccount
        InitializeServiceAccount()

        ' Invoke the base method
        MyBase.Install(StateSaver)

        'add the app name paramter in this service
        If String.IsNullOrEmpty(ContextServiceName) Then
            Return
        End If

        Using RegBaseKey As RegistryKey = _
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\")

            If RegBaseKey Is Nothing Then Return

            Using RegServiceKey As RegistryKey = RegBaseKey.OpenSubKey(Me.si.ServiceName, _
                                                                       True)
                Dim ExePath As String = _
                    CStr(RegServiceKey.GetValue("ImagePath", ""))
                ' The quoted service ID is appended to the executable path, so each installed
                ' instance starts with its own ID as a command-line argument. For example,
                ' "svc.exe" becomes "svc.exe" "ID".
                ExePath = ExePath & " " & Chr(34) & ServiceManager.ServiceNameToServiceID(ContextServiceName) & Chr(34)

                RegServiceKey.SetValue("ImagePath", ExePath)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Sets si.ServiceName from the context switch so the matching instance is removed.
    ''' </summary>
    Overrides Sub Uninstall(ByVal StateSaver As System.Collections.IDictionary)

        ' Set the ServiceAccount
        InitializeServiceAccount()

        ' Invoke the base method
        MyBase.Uninstall(StateSaver)
    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

	'NOTE: The following procedure is required by the Component Designer
	'It can be modified using the Component Designer.  Do not modify it
	'using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.spi = New System.ServiceProcess.ServiceProcessInstaller
        Me.si = New System.ServiceProcess.ServiceInstaller
        '
        'spi
        '
        Me.spi.Account = Global.System.ServiceProcess.ServiceAccount.LocalService
        Me.spi.Password = Nothing
        Me.spi.Username = Nothing
        '
        'si
        '
        Me.si.ServiceName = "Tordezo Automation Manager"
        '
        'AutoManInstaller
        '
        Me.Installers.AddRange(New System.Configuration.Install.Installer() {Me.spi, Me.si})

    End Sub

#End Region

    Protected Overrides Sub OnAfterInstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnAfterInstall(savedState)

        Try

            ' Several instances share one source, which must write to the "Tordezo" log. A source
            ' bound to another log is deleted and re-created.
            If EventLog.SourceExists("Tordezo Automation Manager Service") Then
                'hm, that means the service happened to be installed before. We need to check the Log To which it is bound
                If Not EventLog.LogNameFromSourceName("Tordezo Automation Manager Service", ".") = "Tordezo" Then
                    'delete and recreate this event source
                    EventLog.DeleteEventSource("Tordezo Automation Manager Service")
                    'create the new source
                    EventLog.CreateEventSource("Tordezo Automation Manager Service", "Tordezo")
                End If
            Else
                'create the new source
                EventLog.CreateEventSource("Tordezo Automation Manager Service", "Tordezo")
            End If

            Using RegBaseKey As RegistryKey = _
                Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\EventLog\Tordezo", True)

                If Not RegBaseKey Is Nothing Then
                    ' A Retention of 0 lets the event log overwrite old entries as needed.
                    RegBaseKey.SetValue("Retention", 0)
                End If
            End Using

            'log the event
            Using MyEventLog As New EventLog("Tordezo", ".", "Tordezo Automation Manager Service")
                MyEventLog.WriteEntry("Service installation completed on " & System.DateTime.Now.ToString & " for " & ContextServiceName)
            End Using
        Catch E As Exception
            ' Errors are only shown to the user; they do not fail the installation.
            MsgBox(E.ToString)
        End Try
    End Sub

    Protected Overrides Sub OnAfterUninstall(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnAfterUninstall(savedState)


        ' Remove the EventLog if there is no service with the 
        ' name "Tordezo Automation Manager" installed
        If GetInstalledServiceCount() = 0 Then
            If EventLog.SourceExists("Tordezo Automation Manager Service") Then
                Dim LogName As String = EventLog.LogNameFromSourceName("Tordezo Automation Manager Service", ".")
                EventLog.DeleteEventSource("Tordezo Automation Manager Service")
                EventLog.Delete(LogName)
            End If
        End If
    End Sub

    Protected Overrides Sub OnAfterRollback(ByVal savedState As System.Collections.IDictionary)
        MyBase.OnAfterRollback(savedState)
        'delete the registered event source if it has been already done
        If GetInstalledServiceCount() = 0 AndAlso EventLog.SourceExists("Tordezo Automation Manager Service") Then EventLog.DeleteEventSource("Tordezo Automation Manager Service")
    End Sub

    ''' <summary>
    ''' If the framework cannot start, or no config is found for the ID, the designer defaults are
    ''' kept: LocalService with no credentials.
    ''' </summary>
    Private Sub InitializeServiceAccount()

        'See if we can enable automation
        Application.Edition = Core.Editions.Honeywell

        ' Initialize the framework
        If Not Application.InitFramework() Then Return

        ' Without the service-name switch, the designer default name is kept and the ID lookup
        ' gets Nothing.
        If Not String.IsNullOrEmpty(ContextServiceName) Then
            Me.si.ServiceName = ContextServiceName
        End If

        'Retrieve connection info
        If Config.Load(ServiceManager.ServiceNameToServiceID(ContextServiceName)) Then
            Me.spi.Account = Config.ServiceAccount
            Me.spi.Username = Config.ServiceUserName
            Me.spi.Password = Config.DecryptedServicePassword
        End If
    End Sub

    Private ReadOnly Property ContextServiceName() As String
        Get
            If (Not Context.Parameters(Consts.SWITCH_SERVICE_NAME) Is Nothing) Then
                Return Context.Parameters(Consts.SWITCH_SERVICE_NAME)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Private Function GetInstalledServiceCount() As Integer
        Dim ServiceCount As Integer = 0
        ' This is a prefix match, so every instance whose name starts with "Tordezo Automation
        ' Manager" is counted.
        For Each DiagnosticsService As ServiceController In ServiceController.GetServices
            Dim ServiceDisplayName As String = DiagnosticsService.ServiceName

            If Not String.IsNullOrEmpty(ServiceDisplayName) AndAlso _
                    ServiceDisplayName.StartsWith("Tordezo Automation Manager") Then ServiceCount += 1
        Next
        Return ServiceCount
    End Function

End Class

''' <summary>
''' Logs automation task errors to the event log and the application log, and e-mails them. The
''' constructor leaves EmailFromAddress unset; it must be assigned before LogError.
''' </summary>
Public Class AutoTaskErrorCallBack
    Implements IAutoTaskErrorCallBack

    Private m_EventLog As System.Diagnostics.EventLog
    Private m_EmailAddress As String
    Private m_EmailFromAddress As String

    Public Sub New(ByVal EventLog As System.Diagnostics.EventLog, ByVal Email As String)
        m_EventLog = EventLog
        m_EmailAddress = Email
    End Sub

    Public ReadOnly Property EventLog() As System.Diagnostics.EventLog
        Get
            Return m_EventLog
        End Get
    End Property

    Public Property EmailAddress() As String
        Get
            Return m_EmailAddress
        End Get
        Set(ByVal Value As String)
            m_EmailAddress = Value
        End Set
    End Property

    Public Property EmailFromAddress() As String
        Get
            Return m_EmailFromAddress
        End Get
        Set(ByVal value As String)
            m_EmailFromAddress = value
        End Set
    End Property

    Public Sub LogError(ByVal Message As String) Implements IAutoTaskErrorCallBack.LogError
        Dim LastMessage As EventLogEntry
        ' The latest entry is read before the new one is written, so the e-mail also carries the
        ' preceding log message as context.
        LastMessage = m_EventLog.Entries(m_EventLog.Entries.Count - 1)
        m_EventLog.WriteEntry(Message, EventLogEntryType.Error)
        Message = Message & System.Environment.NewLine & String.Format(Resources.GetText(471, "Common"), LastMessage.Message)
        Application.AppObject.LogManager.AddLog(LogManagerTypeEnum.lmteInformation, _
                                                "Automation Manager Email Notification", _
                                                "", _
                                                "Automation Manager", 0, "", 1, _
                                                Message)
        Application.Utils.SendEmail(m_EmailFromAddress, m_EmailAddress, Resources.GetText(316, "Common"), Message, String.Empty, String.Empty, False, True)
    End Sub

End Class
