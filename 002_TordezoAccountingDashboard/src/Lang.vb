''' <summary>
''' Holds the project name and the text identifiers passed to Instances.Resources.GetText.
''' </summary>
Public Class Lang

#Region "Constants"

    Friend Const Project As String = "Common"


    Friend Const Null As Integer = 197
    Friend Const All As Integer = 196
#End Region

End Class
