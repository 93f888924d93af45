''' <summary>
''' Sorts a user's incoming messages into four lists: direct user messages, session invitations,
''' multi-chat session traffic, and system notices such as away, avatar and nudge. AddPendingMessage
''' builds a Message from raw fields, lets the Message decide its Kind, and appends it to the
''' matching list. Count adds up all four lists.
''' </summary>
Public Class PendingMessages

    Private _userMessages As New ArrayList
    Private _invitations As New ArrayList
    Private _multiChatMessages As New ArrayList
    Private _systemMessages As New ArrayList

    ''' <summary>
    ''' Each property returns the live list itself, so callers add, remove or clear items directly,
    ''' and Count reflects those changes.
    ''' </summary>
    Public ReadOnly Property UserMessages() As ArrayList
        Get
            Return _userMessages
        End Get
    End Property

    Public ReadOnly Property Invitations() As ArrayList
        Get
            Return _invitations
        End Get
    End Property

    Public ReadOnly Property MultiChatMessages() As ArrayList
        Get
            Return _multiChatMessages
        End Get
    End Property

    Public ReadOnly Property SystemMessages() As ArrayList
        Get
            Return _systemMessages
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return _userMessages.Count + _invitations.Count + _multiChatMessages.Count + _systemMessages.Count
        End Get
    End Property

    Public Sub AddPendingMessage(ByVal messageId As Integer, ByVal sessionId As Guid, ByVal isSystem As Boolean, ByVal messageText As String, ByVal dateStamp As Date)

        Dim message As New Message(messageId, sessionId, isSystem, messageText, dateStamp)
        ' StartSession goes to invitations and the other session kinds to multi-chat. A kind with
        ' no Case here is built and then dropped, leaving Count unchanged.
        Select Case message.Kind
            Case Message.MessageKind.AcceptInvitation
                _multiChatMessages.Add(message)
            Case Message.MessageKind.Away
                _systemMessages.Add(message)
            Case Message.MessageKind.Avatar
                _systemMessages.Add(message)
            Case Message.MessageKind.DeclineInvitation
                _multiChatMessages.Add(message)
            Case Message.MessageKind.EndSession
                _multiChatMessages.Add(message)
            Case Message.MessageKind.Join
                _multiChatMessages.Add(message)
            Case Message.MessageKind.Nudge
                _systemMessages.Add(message)
            Case Message.MessageKind.Quit
                _multiChatMessages.Add(message)
            Case Message.MessageKind.SessionMessage
                _multiChatMessages.Add(message)
            Case Message.MessageKind.StartSession
                _invitations.Add(message)
            Case Message.MessageKind.UserMessage
                _userMessages.Add(message)
        End Select

    End Sub

End Class
