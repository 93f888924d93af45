''' <summary>
''' Gives shared, non-instantiable access to the signed-in user. DisplayName and GUID read through
''' to the Foundation security's current user on every call. Status and AwayMessage are process-wide
''' values held only here; until set, they hold the enum's zero value and Nothing. In VB, Nothing
''' compares equal to "", so ConversationManager sends no away reply until AwayMessage is given
''' text.
''' </summary>
Public NotInheritable Class CurrentUser

    Private Shared _status As User.UserStatus
    Private Shared _awayMessage As String

    Private Sub New()
        'Private constructor prevents class instantiation
    End Sub

    Public Shared ReadOnly Property DisplayName() As String
        Get
            Return Tordezo.Foundation.Instances.Application.Security.CurrentUser.DisplayName
        End Get
    End Property

    Public Shared ReadOnly Property GUID() As String
        Get
            Return Tordezo.Foundation.Instances.Application.Security.CurrentUser.GUID
        End Get
    End Property

    Public Shared Property Status() As User.UserStatus
        Get
            Return _status
        End Get
        Set(ByVal value As User.UserStatus)
            _status = value
        End Set
    End Property

    Public Shared Property AwayMessage() As String
        Get
            Return _awayMessage
        End Get
        Set(ByVal value As String)
            _awayMessage = value
        End Set
    End Property

End Class
