' Deletes the folder named on the command line, then removes its parent if that leaves the parent
' empty, and appends any error to a log beside the executable.
Imports System
Imports System.IO
Imports System.Reflection

Module Main
    Sub Main()
        Try
            Dim CommandLine As String = GetCommandLine()
            If CommandLine <> "" Then
                If Directory.Exists(CommandLine) Then
                    ' Trailing separators are trimmed because GetParent of "C:\a\b\" returns
                    ' "C:\a\b" itself rather than "C:\a".
                    Dim ParentDirectory As DirectoryInfo = Directory.GetParent(CommandLine.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar))
                    Directory.Delete(CommandLine, True)
                    If ParentDirectory.GetFiles.Length = 0 And ParentDirectory.GetDirectories.Length = 0 Then
                        ParentDirectory.Delete()
                    End If
                End If
            End If
        Catch ex As Exception
            Dim LogFile As String = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location), "DeleteSetupFiles.log")
            ' The log is appended to, never overwritten.
            File.AppendAllText(LogFile, String.Format("[{0}] {1}{2}", DateTime.Now.ToString, "This folder could not be deleted because of the following error: ", ex.ToString))
        Finally

        End Try
    End Sub

    Private Function GetCommandLine() As String
        Dim arguments As String()
        Dim cmd As String = ""
        Dim i As Integer

        arguments = System.Environment.GetCommandLineArgs()

        ' Index 0 is the executable path. The remaining arguments are rejoined with spaces, so an
        ' unquoted C:\My Setup arrives as "C:\My" and "Setup" and is rebuilt whole.
        For i = 1 To UBound(arguments)
            If i = 1 Then
                cmd = cmd & arguments(i)
            Else
                cmd = cmd & " " & arguments(i)
            End If
        Next
        Return cmd
    End Function
End Module
