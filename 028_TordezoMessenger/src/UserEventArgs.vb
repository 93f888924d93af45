''' <summary>
''' Event data that carries one User, which handlers can read and also replace through the settable
''' property.
''' </summary>
Public Class UserEventArgs
    Inherits EventArgs

    Private _user As User

    Public Sub New(ByVal user As User)
        _user = user
    End Sub

    Public Property User() As User
        Get
            Return _user
        End Get
        Set(ByVal Value As User)
            _user = Value
        End Set
    End Property

End Class
