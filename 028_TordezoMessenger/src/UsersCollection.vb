''' <summary>
''' The contacts in the order they were added, found by user name. The user name match is
''' case-sensitive, like the conversations' keys.
''' </summary>
Public Class UsersCollection
    Inherits CollectionBase

    ''' <summary>
    ''' An unknown name yields Nothing rather than an exception.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal userName As String) As User
        Get
            For Each contact As User In MyBase.InnerList
                If contact.UserName = userName Then Return contact
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The live list of User objects, for callers that copy it (My Users fills its list from it).
    ''' </summary>
    Public Shadows ReadOnly Property InnerList() As ArrayList
        Get
            Return MyBase.InnerList
        End Get
    End Property

    Public Sub Add(ByVal user As User)
        MyBase.List.Add(user)
    End Sub

    Public Sub Remove(ByVal user As User)
        MyBase.List.Remove(user)
    End Sub

End Class
