Namespace Core
    ''' <summary>
    ''' The process-wide utilities object; its members are those of Foundation.Utils.
    ''' </summary>
    Public Class Utils
        Inherits Tordezo.Foundation.Utils

        Private Shared _instance As Utils

        Protected Sub New()
        End Sub

        Public Shared Function GetInstance() As Utils
            If _instance Is Nothing Then
                _instance = New Utils()
            End If
            Return _instance
        End Function

    End Class
End Namespace
