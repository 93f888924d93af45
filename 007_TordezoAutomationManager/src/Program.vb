' Runs the automation manager as a Windows service, where an optional first argument sets the
' service ID and its derived service name.
Imports System.ServiceProcess

Class Program
    <MTAThread()> _
    Public Shared Sub Main(ByVal args() As String)
        Dim lAutoManager As New AutoManager
        If Not args Is Nothing AndAlso args.Length > 0 Then
            lAutoManager.ServiceID = args(0)
            lAutoManager.ServiceName = ServiceManager.ServiceIDToServiceName(args(0))
        End If
        ServiceBase.Run(New ServiceBase() {lAutoManager})
    End Sub
End Class
