Namespace Core
    ''' <summary>
    ''' The process-wide registry object; its members are those of Foundation.Registry.
    ''' </summary>
    Public Class Registry
        Inherits Tordezo.Foundation.Registry

        Private Shared _instance As Registry

        Protected Sub New()
        End Sub

        Public Shared Function GetInstance() As Registry
            If _instance Is Nothing Then
                _instance = New Registry()
            End If
            Return _instance
        End Function

    End Class
End Namespace
