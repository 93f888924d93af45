' Installs, uninstalls and migrates Windows service instances of the automation manager executable
' by running the runtime's installutil.exe with a generated argument string. Each instance's state
' is kept as a Status value in a registry subkey named by its service ID. A service ID maps to the
' service name "Tordezo Automation Manager <ID>", and a null or empty ID means the unnamed legacy
' service. A Batch uninstall records whether the service was running, and a later InstallService
' reads that state before overwriting it, so it can restart the service. UninstallAllServices
' lists instances from the service control manager, while ReinstallAllServices lists them from the
' registry subkeys.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.ServiceProcess
Imports Tordezo.Foundation
Imports Microsoft.Win32


''' <summary>
''' This class helps to manage the Tordezo Automation Manager service.
''' 
''' Multiple instances of the service can be installed, each one identified by its service ID.
''' </summary>
Public NotInheritable Class ServiceManager

  ''' <summary>
  ''' Serves as the full service name of the legacy instance and as the prefix of every named
  ''' instance; ServiceNameToServiceID strips exactly this many characters.
  ''' </summary>
  Private Const SERVICE_PREFIX_NAME As String = "Tordezo Automation Manager"
  Private Const SERVICE_MANAGER_EXECUTABLE_NAME As String = "Tordezo.Automation.Manager.exe"
  Private Const INSTALL_LOG_NAME As String = "Tordezo.Automation.Manager.Install.log"
  Private Const UNINSTALL_LOG_NAME As String = "Tordezo.Automation.Manager.Uninstall.log"
  ''' <summary>
  ''' In the argument formats, {0} is the log path, {1} is the executable path and {2} is the
  ''' service name; the executable always comes last.
  ''' </summary>
  Private Const INSTALL_PARAMETERS As String = "/i /logfile=""{0}"" ""{1}"""
  Private Const INSTALL_PARAMETERS_WITH_SERVICE_ID As String = "/i /logfile=""{0}"" /servicename=""{2}"" ""{1}"""
  Private Const UNINSTALL_PARAMETERS As String = "/u /logfile=""{0}"" ""{1}"""
  Private Const UNINSTALL_PARAMETERS_WITH_SERVICE_ID As String = "/u /logfile=""{0}"" /servicename=""{2}"" ""{1}"""
  ''' <summary>
  ''' Opened under HKEY_LOCAL_MACHINE; each service ID has a subkey here holding an integer Status
  ''' value.
  ''' </summary>
  Private Const AUTOMATION_MANAGER_REGISTRY_KEY As String = "SOFTWARE\Tordezo\Services\Tordezo Automation Manager"
  ''' <summary>
  ''' Windows keeps one subkey per service name under this key; only its ImagePath value is read
  ''' here.
  ''' </summary>
  Private Const SERVICES_REGISTRY_KEY As String = "SYSTEM\CurrentControlSet\Services"
  Private Const SERVICE_IMAGEPATH_NAME As String = "ImagePath"
  Private Const INSTALL_UTIL_NAME As String = "installutil.exe"


  ''' <summary>
  ''' Every other member is Shared, so an instance carries no state.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' Installs the service.
  ''' Be carefull : the service must be stopped otherwise the setup will block!
  ''' </summary>
  Public Shared Sub InstallService(ByVal ServiceID As String)
    ' A null or empty ID installs the legacy unnamed service. If installutil cannot start or exits
    ' nonzero, no registry state is written.
    Dim Arguement As String = BuildInstallUtilInstallArgument(ServiceID)
    If RunInstallUtil(Arguement) = False Then
      Return
    End If

    ' The previous state must be read before the next line overwrites it with Installed. Only the
    ' exact value UninstalledStarted, written by a Batch uninstall of a running service, leads to
    ' a restart.
    Dim AutomationManagerServiceState As AutomationManagerServiceState = GetAutomationManagerServiceState(ServiceID)
    SetAutomationManagerServiceState(ServiceID, AutomationManagerServiceState.Installed)
    If AutomationManagerServiceState = Tordezo.Automation.Manager.AutomationManagerServiceState.UninstalledStarted Then
      StartService(ServiceID)
    End If
  End Sub

  Public Shared Function IsServiceInstalled(ByVal ServiceID As String) As Boolean
    Dim CI As ServiceController = FindServiceControllerByServiceID(ServiceID)
    Return (CI IsNot Nothing)
  End Function

  ''' <summary>
  ''' Copies the legacy service configuration into a service instance and replaces the legacy service by that instance.
  ''' </summary>
  Public Shared Sub MigrateLegacyService()
    ' Nothing checks for the legacy service named exactly by the prefix; without it there is
    ' nothing to migrate.
    If IsServiceInstalled(Nothing) = False Then
      Return
    End If

    Dim Config As New Config()
    If Not Config.Load() Then
      Return
    End If

    ' The database ID becomes the new instance's service ID, for example "DB1". A null or empty
    ' result ends the migration before any file or registry change.
    Dim DatabaseID As String = GetDatabaseID(Config)
    If String.IsNullOrEmpty(DatabaseID) Then
      Return
    End If

    Dim LegacyConfigFileName As String = GetConfigFileName(Nothing)
    Dim InstanceConfigFileName As String = GetConfigFileName(DatabaseID)
    ' Copies AutoManConfig.xml to AutoManConfig.<ID>.xml in the data folder, overwriting any
    ' existing instance file.
    File.Copy(LegacyConfigFileName, InstanceConfigFileName, True)

    ' Seeds the state so that InstallService on the next line restarts the new instance. For
    ' example, if the legacy service is running, the state is set to UninstalledStarted,
    ' InstallService replaces it with Installed and starts "Tordezo Automation Manager DB1".
    If GetServiceIsStarted(Nothing) Then
      SetAutomationManagerServiceState(DatabaseID, AutomationManagerServiceState.UninstalledStarted)
    Else
      SetAutomationManagerServiceState(DatabaseID, AutomationManagerServiceState.UninstalledStopped)
    End If

    InstallService(DatabaseID)
    ' Legacy mode passes no /servicename, so installutil targets the unnamed service. The
    ' ImagePath guard and the started check inside UninstallService still use DatabaseID, whose
    ' service was just installed. Legacy mode writes no state.
    UninstallService(DatabaseID, AutomationManagerServiceUninstallMode.Legacy)
    SetAutomationManagerServiceState(DatabaseID, AutomationManagerServiceState.Installed)
  End Sub

  Public Shared Sub ReinstallAllServices()
    ' The list comes from the registry subkeys, so it includes IDs left there by a Batch
    ' uninstall. IDs removed by a Permanent uninstall are not listed.
    Dim ServiceIDs As String() = GetInstalledServiceIDFromRegistry()
    If ServiceIDs.Length <= 0 Then
      Return
    End If

    For Each ServiceID As String In ServiceIDs
      If String.IsNullOrEmpty(ServiceID) Then
        Continue For
      End If

      ' Batch mode records whether the service was running, so the InstallService call that
      ' follows restarts it. If the service no longer exists, the uninstall returns early at its
      ' ImagePath check and the install still runs.
      UninstallService(ServiceID, AutomationManagerServiceUninstallMode.Batch)
      InstallService(ServiceID)
    Next
  End Sub

  ''' <summary>
  ''' Uninstalls all Tordezo Automation Manager service instances.
  ''' </summary>
  Public Shared Sub UninstallAllServices()
    ' The legacy service matches the prefix and maps to an empty ID, so the check below skips it;
    ' only named instances are uninstalled.
    Dim ServiceIDs As String() = GetInstalledServiceID()

    For Each ServiceID As String In ServiceIDs
      If String.IsNullOrEmpty(ServiceID) Then
        Continue For
      End If

      UninstallService(ServiceID, AutomationManagerServiceUninstallMode.Batch)
    Next
  End Sub

  ''' <summary>
  ''' Uninstalls the service.
  ''' Be carefull : the service must be stopped otherwise the setup will block!
  ''' </summary>
  Public Shared Sub UninstallService(ByVal ServiceID As String, ByVal UninstallMode As AutomationManagerServiceUninstallMode)
    ' Only whether ImagePath exists is used here. A service with no registry key, or with an empty
    ' ImagePath, is treated as not installed, and installutil is not run.
    Dim ExecutablePath As String = GetServiceFileNameFromRegistry(ServiceID)
    If String.IsNullOrEmpty(ExecutablePath) Then
      Return
    End If

    Dim Arguement As String
    If UninstallMode = Tordezo.Automation.Manager.AutomationManagerServiceUninstallMode.Legacy Then
      Arguement = ServiceManager.BuildInstallUtilUninstallArgument(Nothing)
    Else
      Arguement = ServiceManager.BuildInstallUtilUninstallArgument(ServiceID)
    End If

    ' Read before installutil runs, so the recorded state reflects the service as it was before
    ' removal.
    Dim IsStarted As Boolean = GetServiceIsStarted(ServiceID)
    If RunInstallUtil(Arguement) = False Then
      Return
    End If

    ' Legacy mode matches no case, so it leaves the registry state unchanged.
    Select Case UninstallMode
      Case AutomationManagerServiceUninstallMode.Batch
        If IsStarted Then
          SetAutomationManagerServiceState(ServiceID, AutomationManagerServiceState.UninstalledStarted)
        Else
          SetAutomationManagerServiceState(ServiceID, AutomationManagerServiceState.UninstalledStopped)
        End If
      Case AutomationManagerServiceUninstallMode.Permanent
        ' Deleting the subkey removes the ID from the list ReinstallAllServices reads.
        SetAutomationManagerServiceState(ServiceID, AutomationManagerServiceState.Deleted)
    End Select
  End Sub

  ''' <summary>
  ''' For example, "DB1" gives AutoManConfig.DB1.xml in the application data folder, and a null or
  ''' empty ID gives AutoManConfig.xml.
  ''' </summary>
  Friend Shared Function GetConfigFileName(ByVal ServiceID As String) As String
    If String.IsNullOrEmpty(ServiceID) Then
      Return Path.Combine(Instances.Application.GetDataPath(False), "AutoManConfig.xml")
    End If

    Return Path.Combine(Instances.Application.GetDataPath(False), "AutoManConfig." & ServiceID & ".xml")
  End Function

  ''' <summary>
  ''' This removes the prefix length without checking the prefix itself, so callers filter with
  ''' StartsWith first. "Tordezo Automation Manager DB1" gives "DB1", and the bare prefix gives an
  ''' empty string.
  ''' </summary>
  Friend Shared Function ServiceNameToServiceID(ByVal ServiceName As String) As String
    ' A name shorter than the prefix returns Nothing instead of letting Remove throw.
    If String.IsNullOrEmpty(ServiceName) OrElse ServiceName.Length < SERVICE_PREFIX_NAME.Length Then
      Return Nothing
    End If

    Return ServiceName.Remove(0, SERVICE_PREFIX_NAME.Length).Trim()
  End Function

  Private Shared Function BuildInstallUtilInstallArgument(ByVal ServiceID As String) As String
    ' The executable path and the log path are both resolved from the folder of the running
    ' assembly, not from the service's registered ImagePath.
    Dim CurentFolder As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
    Dim AutomationManagerPath As String = Path.Combine(CurentFolder, SERVICE_MANAGER_EXECUTABLE_NAME)

    ' A null or empty ID omits /servicename; this is the form used for the legacy service.
    If String.IsNullOrEmpty(ServiceID) Then
      Return String.Format(INSTALL_PARAMETERS, Path.Combine(CurentFolder, INSTALL_LOG_NAME), AutomationManagerPath)
    End If

    ' For ID "DB1": /i /logfile="<folder>\Tordezo.Automation.Manager.Install.log"
    ' /servicename="Tordezo Automation Manager DB1" "<folder>\Tordezo.Automation.Manager.exe".
    Return String.Format(INSTALL_PARAMETERS_WITH_SERVICE_ID,
                        Path.Combine(CurentFolder, INSTALL_LOG_NAME), AutomationManagerPath, ServiceIDToServiceName(ServiceID))
  End Function

  ''' <summary>
  ''' Mirrors the install builder, but uses /u and the uninstall log file.
  ''' </summary>
  Private Shared Function BuildInstallUtilUninstallArgument(ByVal ServiceID As String) As String
    Dim CurentFolder As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
    Dim AutomationManagerPath As String = Path.Combine(CurentFolder, SERVICE_MANAGER_EXECUTABLE_NAME)

    If String.IsNullOrEmpty(ServiceID) Then
      Return String.Format(UNINSTALL_PARAMETERS, Path.Combine(CurentFolder, UNINSTALL_LOG_NAME), AutomationManagerPath)
    End If

    Return String.Format(UNINSTALL_PARAMETERS_WITH_SERVICE_ID,
                        Path.Combine(CurentFolder, UNINSTALL_LOG_NAME), AutomationManagerPath, ServiceIDToServiceName(ServiceID))
  End Function

  ''' <summary>
  ''' Scans every service and compares ServiceName, the registry key name, with the built name,
  ''' returning the first match or Nothing.
  ''' </summary>
  Private Shared Function FindServiceControllerByServiceID(ByVal ServiceID As String) As ServiceController
    Dim ServiceDisplayName As String = ServiceIDToServiceName(ServiceID)
    For Each ServiceController As ServiceController In ServiceController.GetServices()
      Dim ServiceName As String = ServiceController.ServiceName
      If ServiceName = ServiceDisplayName Then
        Return ServiceController
      End If
    Next

    Return Nothing
  End Function

  Private Shared Function GetAutomationManagerServiceState(ByVal ServiceID As String) As AutomationManagerServiceState
    Using TordezoSoftware As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(AUTOMATION_MANAGER_REGISTRY_KEY)
      If TordezoSoftware Is Nothing Then
        Return AutomationManagerServiceState.None
      End If

      Using RegistryKey As RegistryKey = TordezoSoftware.OpenSubKey(ServiceID)
        If RegistryKey Is Nothing Then
          Return AutomationManagerServiceState.None
        End If

        ' When Status is missing, GetValue returns Nothing and CInt turns it into 0, which is
        ' None.
        Return CType(CInt(RegistryKey.GetValue("Status")), AutomationManagerServiceState)
      End Using
    End Using
  End Function

  ''' <summary>
  ''' The passed Config is only checked for Nothing. The connection string is read from the shared
  ''' Config.Connection member.
  ''' </summary>
  Private Shared Function GetDatabaseID(ByVal Config As Config) As String
    If (Config Is Nothing) Then
      Return Nothing
    End If

    Using Connection As New OleDbConnection(Tordezo.Automation.Manager.Config.Connection)
      Connection.Open()

      Dim Command As New OleDbCommand("SELECT ParamValue FROM DynaParams WHERE ParamName = 'DatabaseID'", Connection)
      ' When no row matches, ExecuteScalar returns Nothing and CStr keeps it Nothing, which
      ' MigrateLegacyService treats as no ID.
      Return CStr(Command.ExecuteScalar())
    End Using
  End Function

  Private Shared Function GetInstalledServiceID() As String()
    Dim ServiceIDs As New List(Of String)()

    For Each ServiceController As ServiceController In ServiceController.GetServices()
      Dim ServiceName As String = ServiceController.ServiceName
      If String.IsNullOrEmpty(ServiceName) Then
        Continue For
      End If

      If ServiceName.StartsWith(SERVICE_PREFIX_NAME) = False Then
        Continue For
      End If

      ' The legacy service yields an empty string here; callers skip empty entries.
      ServiceIDs.Add(ServiceNameToServiceID(ServiceName))
    Next

    Return ServiceIDs.ToArray()
  End Function

  Private Shared Function GetInstalledServiceIDFromRegistry() As String()
    Using AutomationManagerKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(AUTOMATION_MANAGER_REGISTRY_KEY)
      If AutomationManagerKey Is Nothing Then
        ' A missing key returns an empty array, so callers can check Length or loop without a null
        ' test.
        Dim Result As New List(Of String)()
        Return Result.ToArray()
      End If

      ' Each subkey name is a service ID, as written by SetAutomationManagerServiceState.
      Return AutomationManagerKey.GetSubKeyNames()
    End Using
  End Function

  Private Shared Function GetServiceFileNameFromRegistry(ByVal ServiceID As String) As String
    Dim ServiceDisplayName As String = ServiceIDToServiceName(ServiceID)
    ' For ID "DB1", this opens SYSTEM\CurrentControlSet\Services\Tordezo Automation Manager DB1.
    Using ServiceKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SERVICES_REGISTRY_KEY & "\" & ServiceDisplayName)
      If ServiceKey Is Nothing Then
        Return Nothing
      End If

      ' A missing value defaults to an empty string, and embedded double quotes are stripped from
      ' the path.
      Return CStr(ServiceKey.GetValue(SERVICE_IMAGEPATH_NAME, String.Empty)).Replace("""", "")
    End Using
  End Function

  Private Shared Function GetServiceIsStarted(ByVal ServiceID As String) As Boolean
    Dim ServiceController As ServiceController = FindServiceControllerByServiceID(ServiceID)
    If (ServiceController Is Nothing) Then
      Return False
    End If

    ' Only Running counts; pending or paused states return False, and so does a service that is
    ' not found.
    Return (ServiceController.Status = ServiceControllerStatus.Running)
  End Function

  Private Shared Function RunInstallUtil(ByVal Arguments As String) As Boolean
    ' Runs installutil with a hidden window.
    Dim ProcessStartInfo As New ProcessStartInfo(InstallUtilPath, Arguments)
    ProcessStartInfo.WindowStyle = ProcessWindowStyle.Hidden

    Using Process As New Process()
      Process.StartInfo = ProcessStartInfo

      ' Process.Start returns False when no process is started; that is treated as a failure, like
      ' a nonzero exit code.
      If Process.Start() = False Then
        Return False
      End If

      ' Blocks the caller until installutil exits, so each install or uninstall finishes before
      ' the next step reads or writes state.
      Process.WaitForExit()
      Return (Process.ExitCode = 0)
    End Using
  End Function

  Friend Shared Function ServiceIDToServiceName(ByVal ServiceID As String) As String
    If String.IsNullOrEmpty(ServiceID) Then
      Return SERVICE_PREFIX_NAME
    End If

    ' For example, "DB1" gives "Tordezo Automation Manager DB1", and a null or empty ID gives the
    ' bare prefix.
    Return SERVICE_PREFIX_NAME & " " & ServiceID
  End Function

  Private Shared Sub SetAutomationManagerServiceState(ByVal ServiceID As String, ByVal AutomationManagerServiceState As AutomationManagerServiceState)
    ' CreateSubKey opens the parent key, creating it when absent, so the first state write needs
    ' no setup.
    Using TordezoSoftware As RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(AUTOMATION_MANAGER_REGISTRY_KEY)
      If TordezoSoftware Is Nothing Then
        Return
      End If

      Select Case AutomationManagerServiceState
        Case Tordezo.Automation.Manager.AutomationManagerServiceState.Deleted
          ' The False argument makes deleting an absent subkey a no-op instead of an error.
          TordezoSoftware.DeleteSubKey(ServiceID, False)
        Case Else
          Using RegistryKey As RegistryKey = TordezoSoftware.CreateSubKey(ServiceID)
            ' The state is stored as its integer value, which GetAutomationManagerServiceState
            ' converts back.
            RegistryKey.SetValue("Status", CInt(AutomationManagerServiceState))
          End Using
      End Select
    End Using
  End Sub

  Private Shared Sub StartService(ByVal ServiceID As String)
    Dim ServiceController As ServiceController = FindServiceControllerByServiceID(ServiceID)
    If (ServiceController Is Nothing) Then
      Return
    End If

    ' Issues Start only when the service is not already Running, and does not wait for it to reach
    ' Running.
    If ServiceController.Status <> ServiceControllerStatus.Running Then
      ServiceController.Start()
    End If
  End Sub

  Private Shared ReadOnly Property InstallUtilPath() As String
    Get
      ' Uses installutil.exe from the directory of the runtime that the current process runs on.
      Return Path.Combine(RuntimeEnvironment.GetRuntimeDirectory(), INSTALL_UTIL_NAME)
    End Get
  End Property

End Class
