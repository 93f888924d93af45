''<summary>Provides a set of Constants that are used ecerywhere in the Tordezo Automation Manager.</summary>
Friend NotInheritable Class Consts
    ''<summary>An abbreviation of all the switches we provide.</summary>
    Friend Shared SWITCH_SERVICE_NAME As String = "servicename"

    ''<summary>The constant key of the service, indicating the directory of the service's installation.</summary>
    Friend Const SERVICE_BASE_NAME As String = "Tordezo Automation Manager"
    ''<summary>The constant name of the service system file.</summary>
    Friend Const EXECUTABLE_FILE_NAME As String = "Tordezo.Automation.Manager.exe"
    ''<summary>The constant key of the installation utility.</summary>
    Friend Const INSTALL_UTIL_FILE_NAME As String = "installutil.exe"
    ''<summary>The constant registry key of Windows Services.</summary>
    Friend Const REG_KEY_WINDOWS_SERVICE As String = "SYSTEM\CurrentControlSet\Services\"
    ''<summary>The constant registry key of the service under the Tordezo Key.</summary>
    Friend Const REG_KEY_TORDEZO_SERVICES As String = "SOFTWARE\Tordezo\Services\Tordezo Automation Manager"
    ''' <summary>
    ''' This is a bare name with no path separators, unlike the key constants.
    ''' REG_KEY_WINDOWS_SERVICE ends in a backslash so a service name can follow it, while this
    ''' constant has none and cannot be appended to a key path without one.
    ''' </summary>
    Friend Const REG_KEY_TORDEZO_SERVICES_STATUS As String = "Status"
    ''<summary>The eventlog source.</summary>
    Friend Const EVENT_LOG_SOURCE_NAME As String = "Tordezo Automation Manager Service"
    ''<summary>The eventlog name.</summary>
    Friend Const EVENT_LOG_LOG_NAME As String = "Tordezo"

    ''<summary>Identifies the obsolete service, which has no ID.</summary>
    Public Const LEGACY_SERVICE_ID As String = Nothing

End Class
