' Message holds a chat message's text, session id, system flag and timestamp, and derives its kind
' from a "kind" tag read out of the text. The constructor that takes all fields, and the setters
' for Text, SessionId and IsSystem, recompute the kind each time. An untagged message is a session
' message when it carries a non-empty session id, and a user message otherwise.
Imports Tordezo.Foundation


Public Class Message
    Public Enum MessageKind
        UserMessage
        SessionMessage
        StartSession
        AcceptInvitation
        DeclineInvitation
        EndSession
        Join
        Quit
        Avatar
        Nudge
        Away
    End Enum

    ''' <summary>
    ''' Does not parse the text, so the kind stays at its UserMessage default; the stamp is the
    ''' current local time.
    ''' </summary>
    Public Sub New(ByVal message As String)
        _message = message
        _dateStamp = DateTime.Now
    End Sub

    ''' <summary>
    ''' Takes the kind as given instead of deriving it, so Kind can disagree with a tag in the text
    ''' until Text, SessionId or IsSystem is assigned.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal kind As MessageKind)
        _message = message
        _dateStamp = DateTime.Now
        _messageKind = kind
    End Sub

    Public Sub New(ByVal id As Int64, ByVal sessionId As Guid, _
        ByVal isSystem As Boolean, ByVal message As String, ByVal dateStamp As DateTime)

        ' The session id is assigned before GetMessageKind runs, so the untagged case tests the
        ' right id.
        _id = id
        _sessionID = sessionId
        _isSystem = isSystem
        _message = message
        _dateStamp = dateStamp
        _messageKind = GetMessageKind()
    End Sub

    Public Property Id() As Int64
        Get
            Return _id
        End Get
        Set(ByVal Value As Int64)
            _id = Value
        End Set
    End Property

    Public Property SessionId() As Guid
        Get
            Return _sessionID
        End Get
        Set(ByVal Value As Guid)
            _sessionID = Value
            _messageKind = GetMessageKind()
        End Set
    End Property

    Public Property IsSystem() As Boolean
        Get
            Return _isSystem
        End Get
        Set(ByVal Value As Boolean)
            _isSystem = Value
            _messageKind = GetMessageKind()
        End Set
    End Property

    Public Property Text() As String
        Get
            Return _message
        End Get
        Set(ByVal Value As String)
            _message = Value
            _messageKind = GetMessageKind()
        End Set
    End Property


    Public Property DateStamp() As DateTime
        Get
            Return _dateStamp
        End Get
        Set(ByVal Value As DateTime)
            _dateStamp = Value
        End Set
    End Property

    Public ReadOnly Property Kind() As MessageKind
        Get
            Return _messageKind
        End Get
    End Property

    ''' <summary>
    ''' Drops the first 10 characters, the length of "kind=away;", and assumes the text starts with
    ''' that prefix: "kind=away;Back soon" gives "Back soon". A text shorter than 10 characters
    ''' makes Remove throw.
    ''' </summary>
    Public Function ParseAwayMessage() As String
        Return _message.Remove(0, "kind=away;".Length)
    End Function

#Region "Private Methods"
    Private Function GetMessageKind() As MessageKind

        Dim strKind As String
        Dim kind As MessageKind

        strKind = Instances.Application.Utils.ExtractTagValue(_message, "kind")
        ' With no tag, only a Guid.Empty session id yields UserMessage.
        If strKind = "" Then
            If _sessionID.CompareTo(Guid.Empty) = 0 Then
                kind = MessageKind.UserMessage
            Else
                kind = MessageKind.SessionMessage
            End If
        Else
            ' Matching ignores case through the invariant culture, so "NUDGE" maps to Nudge. An
            ' unknown value matches no case and leaves kind at 0, which is UserMessage.
            Select Case strKind.ToLower(Globalization.CultureInfo.InvariantCulture)
                Case "startsession"
                    kind = MessageKind.StartSession
                Case "accept"
                    kind = MessageKind.AcceptInvitation
                Case "decline"
                    kind = MessageKind.DeclineInvitation
                Case "endsession"
                    kind = MessageKind.EndSession
                Case "join"
                    kind = MessageKind.Join
                Case "quit"
                    kind = MessageKind.Quit
                Case "avatar"
                    kind = MessageKind.Avatar
                Case "nudge"
                    kind = MessageKind.Nudge
                Case "away"
                    kind = MessageKind.Away
            End Select
        End If

        Return kind
    End Function
#End Region

#Region "Private variables"
    Private _id As Int64
    Private _sessionID As Guid
    Private _isSystem As Boolean
    Private _message As String
    Private _dateStamp As DateTime
    Private _messageKind As MessageKind = MessageKind.UserMessage
#End Region

End Class
