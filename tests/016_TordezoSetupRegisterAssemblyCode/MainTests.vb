Imports System.Diagnostics
Imports System.IO
Imports Xunit

Public Class MainTests
    Private Shared Function Run(ByVal args As String) As Integer
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TordezoSetupRegisterAssemblyCode.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & args)
        info.UseShellExecute = False
        Using p As Process = Process.Start(info)
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub RunsOnAnAssemblyWithOrWithoutUnregister()
        ' Mono has no COM registration (RegistrationServices throws NotImplementedException): the code's own Catch takes it.
        Dim assembly As String = """" & GetType(MainTests).Assembly.Location & """"
        Assert.Equal(0, Run(assembly))
        Assert.Equal(0, Run(assembly & " /UNREGISTER"))
    End Sub
End Class
