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

        ''' <summary>A database object over another application object's database (a refresh thread's own).</summary>
        Protected Sub New(ByVal databaseObject As RalleRix.CDatabase)
            MyBase.New(databaseObject)
        End Sub

        Public Shared Function GetInstance(ByVal databaseObject As RalleRix.CDatabase) As Database
            Return New Database(databaseObject)
        End Function

        Public Shared Function GetInstance() As Database
            If _instance Is Nothing Then
                _instance = New Database()
            End If
            Return _instance
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
            If _instance Is Me Then _instance = Nothing
        End Sub

    End Class
End Namespace
