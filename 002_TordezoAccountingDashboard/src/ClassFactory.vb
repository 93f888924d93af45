''' <summary>
''' Overrides the base factory so the dashboard builds this project's Main form and FilterUtils.
''' </summary>
Public Class ClassFactory
    Inherits Tordezo.Dashboard.ClassFactory
    Public Overrides Function CreateMainForm() As Tordezo.Dashboard.Main
        Return New Main
    End Function

    Public Overrides Function CreateFilterUtils() As Tordezo.Dashboard.FilterUtils
        Return New FilterUtils
    End Function
End Class
