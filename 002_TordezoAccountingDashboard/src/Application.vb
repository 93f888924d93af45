' Starts the dashboard through the base application's shared Instance and shows any unhandled
' exception in a critical message box. The subclass supplies this project's class factory and
' chooses the application folder.
Imports Tordezo.Foundation

Public Class Startup
    <STAThread()> _
    Public Shared Sub Main()
        Try
            Tordezo.Dashboard.Application.Instance.Run()
        Catch ex As Exception
            MsgBox(ex.ToString, vbCritical)
        End Try
    End Sub
End Class
Public Class Application
    Inherits Tordezo.Dashboard.Application

    Protected Overrides ReadOnly Property AppFolder() As String
        Get
            Dim sCommandLine() As String = System.Environment.GetCommandLineArgs
            ' GetCommandLineArgs puts the executable at element zero, so an upper bound of 0 means
            ' no arguments were passed.
            If UBound(sCommandLine) = 0 Then
                'app mode
                Dim oApp As New ValraTro.CPhoenixAppObject
                Instances.Application.AppObject.Path = oApp.PhoenixApplication.AppPath
                Return Instances.Application.AppObject.Path
            Else
                Return MyBase.AppFolder
            End If
        End Get
    End Property


    Protected Overrides Function CreateClassFactory() As Tordezo.Dashboard.ClassFactory
        Return New ClassFactory()
    End Function
End Class
