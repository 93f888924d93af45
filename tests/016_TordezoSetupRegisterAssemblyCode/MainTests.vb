Imports System.Diagnostics
Imports System.IO
Imports Xunit

Public Class MainTests
    ''' <summary>
    ''' Runs the program under Mono's exception trace and returns what it printed. Mono has no COM registration: each
    ''' member of RegistrationServices throws NotImplementedException, which the code's own Catch takes; the trace of
    ''' that exception names the member the program asked for. A registration that fails gives exit code 1.
    ''' </summary>
    Private Shared Function Run(ByVal args As String, ByVal exitCode As Integer) As String
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TordezoSetupRegisterAssemblyCode.exe")
        Dim info As New ProcessStartInfo("mono", "--trace=E:System.NotImplementedException """ & exe & """ " & args)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.Equal(exitCode, p.ExitCode)
            Return output
        End Using
    End Function

    <Fact>
    Public Sub RegistersOrUnregistersTheAssemblyItIsGiven()
        Dim assembly As String = """" & GetType(MainTests).Assembly.Location & """"
        Assert.Contains("RegistrationServices.RegisterAssembly (System.Reflection.Assembly,System.Runtime.InteropServices.AssemblyRegistrationFlags)", Run(assembly, 1))
        Assert.Contains("RegistrationServices.UnregisterAssembly (System.Reflection.Assembly)", Run(assembly & " /UNREGISTER", 0))
        ' An assembly that cannot be loaded asks for nothing.
        Assert.DoesNotContain("RegistrationServices", Run("""" & Path.Combine(Path.GetTempPath(), "none.dll") & """", 1))
    End Sub
End Class
