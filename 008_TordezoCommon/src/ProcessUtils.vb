Public Class ProcessUtils

    ''' <summary>
    ''' Gets if this instance of the program is unique
    ''' </summary>
    Public Shared Function IsUniqueInstance() As Boolean

        ' Processes are matched by name only, so another program with the same executable name
        ' also counts. An empty name returns False, and any exception returns True.
        Try

            'gets the name of the current process
            Dim processName As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName

            'checks the current process name
            If Not String.IsNullOrEmpty(processName) Then
                'checks all processes with the current name
                Return (System.Diagnostics.Process.GetProcessesByName(processName).Length = 1)
            End If

        Catch ex As Exception

            'if anything goes wrong let this pass
            Return True

        End Try

    End Function

End Class
