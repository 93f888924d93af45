' Entry point that asks ServiceManager to uninstall all services when given no arguments,
' otherwise only the named one.
Imports System

Public NotInheritable Class Uninstall
    <STAThread>
    Public Shared Sub Main(ByVal args() As String)
        If args Is Nothing OrElse args.Length = 0 Then
            ServiceManager.UninstallAllServices()
        Else
            ' Arguments after the first are ignored.
            ServiceManager.UninstallService(args(0), AutomationManagerServiceUninstallMode.Permanent)
        End If
    End Sub
End Class
