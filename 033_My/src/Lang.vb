''' <summary>
''' These constants are Friend, so only this assembly sees them.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class Lang

    ' project name
    Friend Const Project As String = "Common"

    ' labels for the update progress indicator
    Friend Const ProgressLabel = "582"

End Class
