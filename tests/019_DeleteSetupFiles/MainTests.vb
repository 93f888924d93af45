Imports System.Diagnostics
Imports System.IO
Imports Xunit

''' <summary>
''' Runs the built DeleteSetupFiles.exe under mono on folders made under the temp directory, then
''' checks the file system to see which folders remain. Each test builds its own randomly named
''' parent, so tests share no state. The exit code that Run returns is not checked by any of these
''' tests.
''' </summary>
Public Class MainTests
    Private Shared Function Run(ParamArray args As String()) As Integer
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DeleteSetupFiles.exe")
        ' Only the executable path is quoted; the arguments are joined with single spaces and left
        ' unquoted.
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args))
        info.UseShellExecute = False
        Using p As Process = Process.Start(info)
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub DeletesTheFolderThenItsEmptyParent()
        Dim parent As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim target As String = Path.Combine(parent, "setup files")
        Directory.CreateDirectory(Path.Combine(target, "sub"))
        File.WriteAllText(Path.Combine(target, "sub", "a.txt"), "x")
        Run(target)
        Assert.False(Directory.Exists(parent))
    End Sub

    <Fact>
    Public Sub KeepsAParentThatStillHoldsFiles()
        Dim parent As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim target As String = Path.Combine(parent, "setup")
        Directory.CreateDirectory(target)
        File.WriteAllText(Path.Combine(parent, "keep.txt"), "x")
        Run(target)
        Assert.False(Directory.Exists(target))
        Assert.True(File.Exists(Path.Combine(parent, "keep.txt")))
    End Sub

    <Fact>
    Public Sub AFolderGivenWithATrailingSeparatorAlsoTakesItsEmptyParent()
        Dim parent As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim target As String = Path.Combine(parent, "setup")
        Directory.CreateDirectory(target)
        ' The separator at the end checks that the parent is still found and removed when the path
        ' ends in a separator.
        Run(target & Path.DirectorySeparatorChar)
        Assert.False(Directory.Exists(parent))
    End Sub
End Class
