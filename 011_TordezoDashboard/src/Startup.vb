Imports Tordezo.Foundation

''' <summary>
''' Holds only the STA entry point and cannot be inherited.
''' </summary>
Public NotInheritable Class Startup

    ' The main application entry point.
    <STAThread()> _
    Public Shared Sub Main()
        ' Any exception from startup or running is caught here; only its message is shown before
        ' Main returns.
        Try
            ' Run the application.
            Application.Instance.Run()
        Catch exc As Exception
            ' Show the exception message to the user.
            Instances.Application.ShowMessage(exc.Message, Instances.Application.Title, _
               Windows.Forms.MessageBoxButtons.OK, _
               Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

End Class
