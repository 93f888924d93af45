Namespace Core
    ''' <summary>
    ''' The process-wide database object; its members are those of Foundation.Database, over the
    ''' framework's current database. Dispose closes it and lets the next GetInstance open anew.
    ''' </summary>
    Public Class Database
        Inherits Tordezo.Foundation.Database

        Private Shared _instance As Database

        Protected Sub New()
            MyBase.New(Application.GetInstance().AppObject.Database)
        End Sub

        Public Shared Function GetInstance() As Database
            If _instance Is Nothing Then
                _instance = New Database()
            End If
            Return _instance
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
            _instance = Nothing
        End Sub

    End Class
End Namespace
