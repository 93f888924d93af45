' Represents a contact: names, email, presence status, a deleted flag and a PendingMessages holder
' for the contact's unread traffic. All outgoing traffic goes through the private SendMessage,
' which inserts one row into DynaUserMessages from the current user to this user. The public Send
' methods differ only in the text they write, the session id, and whether the row is flagged as a
' system message. System messages carry a short "kind=...;" text, while chat text is stored as
' typed.
Imports System.Drawing
Imports Tordezo.Foundation


Public Class User

#Region " Private Variables "

    Private _userName As String
    Private _displayName As String
    Private _email As String
    Private _status As UserStatus
    Private _deleted As Boolean
    ''' <summary>
    ''' Created with the user and never replaced, so every holder of this reference sees the same
    ''' lists.
    ''' </summary>
    Private _pendingMessages As New PendingMessages

#End Region

#Region "UserStatus Enum"

    ''' <summary>
    ''' No values are given, so Online is 0, which is also the starting status of a new User, and
    ''' Offline is 4.
    ''' </summary>
    Enum UserStatus
        Online          ' - Online
        Away            ' - Away
        DoNotDisturb    ' - Do not disturb
        Unavailable     ' - Inactive or "Not in the office"
        Offline         ' - Not logged in
        Idle            ' - Inactive
    End Enum

#End Region

#Region " Constructors "

    Public Sub New(ByVal userName As String, ByVal displayName As String, ByVal email As String)
        Me._userName = userName
        Me._displayName = displayName
        Me._email = email
    End Sub

#End Region

#Region " Public Properties "

    Public Property UserName() As String
        Get
            Return Me._userName
        End Get
        Set(ByVal Value As String)
            Me._userName = Value
        End Set
    End Property

    Public Property DisplayName() As String
        Get
            Return Me._displayName
        End Get
        Set(ByVal Value As String)
            Me._displayName = Value
        End Set
    End Property

    Public Property Email() As String
        Get
            Return Me._email
        End Get
        Set(ByVal Value As String)
            Me._email = Value
        End Set
    End Property

    ''' <summary>
    ''' True for every status except Offline, including Away, Idle and Unavailable.
    ''' </summary>
    Public ReadOnly Property Online() As Boolean
        Get
            Return Me._status <> UserStatus.Offline
        End Get
    End Property

    Public Property Status() As UserStatus
        Get
            Return Me._status
        End Get
        Set(ByVal Value As UserStatus)
            Me._status = Value
        End Set
    End Property

    Public Property Deleted() As Boolean
        Get
            Return Me._deleted
        End Get
        Set(ByVal Value As Boolean)
            Me._deleted = Value
        End Set
    End Property

    Public ReadOnly Property PendingMessages() As PendingMessages
        Get
            Return _pendingMessages
        End Get
    End Property

    Public ReadOnly Property StatusPicture() As Image
        Get
            ' Idle has no Case and falls to Case Else, so it returns Nothing, as does any value
            ' outside the enum.
            Select Case _status
                Case UserStatus.Online
                    Return Graphics.OnlineUser
                Case UserStatus.Away
                    Return Graphics.Away
                Case UserStatus.DoNotDisturb
                    Return Graphics.DoNotDisturb
                Case UserStatus.Unavailable
                    Return Graphics.Unavailable
                Case UserStatus.Offline
                    Return Graphics.OfflineUser
                Case Else
                    Return Nothing
            End Select
        End Get
    End Property

#End Region

#Region " Public Methods "

    Public Sub SendMessage(ByVal message As String)

        ' Plain chat text: the empty session id is stored as NULL and the row is not flagged as
        ' system.
        Me.SendMessage(message, Guid.Empty, False)

    End Sub

    Public Sub SendMessage(ByVal message As String, ByVal sessionId As Guid)

        Me.SendMessage(message, sessionId, False)

    End Sub

    Public Sub SendInvite(ByVal sessionId As Guid, ByVal host As String, ByVal userList As String)

        ' Host and user list go into the text exactly as given, each between its key= and a
        ' closing semicolon.
        Me.SendMessage(String.Format(Globalization.CultureInfo.CurrentCulture, "kind=startsession;host={0};userlist={1};", host, userList), sessionId, True)

    End Sub

    Public Sub SendAccept(ByVal sessionId As Guid)

        Me.SendMessage("kind=accept;", sessionId, True)

    End Sub

    Public Sub SendDecline(ByVal sessionId As Guid)

        Me.SendMessage("kind=decline;", sessionId, True)

    End Sub

    Public Sub SendJoin(ByVal sessionId As Guid, ByVal userName As String)

        Me.SendMessage(String.Format(Globalization.CultureInfo.CurrentCulture, "kind=join;username={0};", userName), sessionId, True)

    End Sub

    Public Sub SendQuit(ByVal sessionId As Guid, ByVal userName As String)

        Me.SendMessage(String.Format(Globalization.CultureInfo.CurrentCulture, "kind=quit;username={0};", userName), sessionId, True)

    End Sub

    Public Sub SendEndSession(ByVal sessionId As Guid)

        Me.SendMessage("kind=endsession;", sessionId, True)

    End Sub

    Public Sub SendAvatar()

        ' Avatar and nudge carry no session, so SessionID is stored as NULL.
        Me.SendMessage("kind=avatar;", Guid.Empty, True)

    End Sub

    Public Sub SendNudge()

        Me.SendMessage("kind=nudge;", Guid.Empty, True)

    End Sub

    Public Sub SendAway(ByVal message As String)

        ' The away text follows the kind field's semicolon; for example, SendAway("back soon")
        ' writes kind=away;back soon.
        Me.SendMessage("kind=away;" & message, Guid.Empty, True)

    End Sub

    Public Sub SendAway(ByVal message As String, ByVal sessionId As Guid)

        Me.SendMessage("kind=away;" & message, sessionId, True)

    End Sub

    Public Overrides Function ToString() As String
        ' A User shows its display name wherever it is turned into text, for example in list
        ' controls.
        Return _displayName
    End Function

#End Region

#Region " Private Methods "

    Private Sub SendMessage(ByVal message As String, ByVal sessionId As Guid, ByVal isSystem As Boolean)

        With Instances.Application.Database

            Dim _command As IDbCommand = .Connection.CreateCommand
            _command.CommandText = "INSERT INTO DynaUserMessages(FromUserName, ToUserName, SentDate, Message, SessionID, IsSystem) VALUES(@1, @2, @3, @4, @5, @6)"
            _command.CommandType = CommandType.Text

            _command.Parameters.Add(.GetNewParameterObject("@1", DirectCast(Instances.Application.Security, LormeVio._CSecurity).CurrentUser.UserName))
            _command.Parameters.Add(.GetNewParameterObject("@2", Me._userName))
            _command.Parameters.Add(.GetNewParameterObject("@3", Date.Now))
            _command.Parameters.Add(.GetNewParameterObject("@4", message))
            ' Guid.Empty means no session and is stored as NULL; any other id is written as text
            ' in the braced "B" format.
            If sessionId.CompareTo(Guid.Empty) = 0 Then
                _command.Parameters.Add(.GetNewParameterObject("@5", DBNull.Value, DbType.String))
            Else
                _command.Parameters.Add(.GetNewParameterObject("@5", sessionId.ToString("B"), DbType.String))
            End If
            ' A plain message leaves IsSystem NULL rather than False.
            If isSystem Then
                _command.Parameters.Add(.GetNewParameterObject("@6", True, DbType.Boolean))
            Else
                _command.Parameters.Add(.GetNewParameterObject("@6", DBNull.Value, DbType.Boolean))
            End If

            Dim _rowsAffected As Integer
            If .ExecuteNonQuery(_command, _rowsAffected) Then
            End If

        End With

    End Sub

#End Region

End Class
