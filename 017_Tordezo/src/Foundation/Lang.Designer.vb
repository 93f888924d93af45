Namespace Foundation
    Public Class Lang
        Friend Const Project As String = "Foundation"

        Friend Const GroupByBoxInfoText As String = "256"
    End Class
End Namespace
