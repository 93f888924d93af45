' Tracks open one-to-one conversation windows by user name and multi-chat windows by session id.
' It opens or re-focuses those windows and drops them from its collections when they close. Each
' window gets a Closing handler before it is shown, so the collections stay in step with the
' windows on screen, and ConversationOpened or ConversationClosed fires on each change.
' DispatchMessages routes one user's pending messages: user messages go to an open conversation or
' trigger an away reply, and multi-chat messages go to their session or are recorded as ended. The
' away reply depends on CurrentUser's status and away message.
Imports System.ComponentModel
Imports Tordezo.Common

Public Class ConversationManager

    ''' <summary>
    ''' Keyed by user name, so there is at most one conversation window per user.
    ''' </summary>
    Private _conversations As ConversationsCollection
    ''' <summary>
    ''' Keyed by session id, matched against each pending multi-chat message's SessionId.
    ''' </summary>
    Private _multiChatSessions As MultiChatSessionsCollection
    Private _userManager As UserManager
    ''' <summary>
    ''' Session ids whose EndSession message arrived while no matching session was open. Key and
    ''' value are both the id. This class only adds entries and never removes them.
    ''' </summary>
    Private _terminatedMultiChatSessions As Hashtable

    ''' <summary>
    ''' Raised after the window is added to its collection and before it is shown. It carries no
    ''' data, so handlers must read the collections.
    ''' </summary>
    Public Event ConversationOpened As EventHandler
    ''' <summary>
    ''' Raised after the window has already been removed from its collection.
    ''' </summary>
    Public Event ConversationClosed As EventHandler

    ''' <summary>
    ''' The user manager is passed on to every MultiChat this instance creates.
    ''' </summary>
    Public Sub New(ByVal userManager As UserManager)
        _conversations = New ConversationsCollection
        _multiChatSessions = New MultiChatSessionsCollection
        _userManager = userManager
        _terminatedMultiChatSessions = New Hashtable
    End Sub

    Public ReadOnly Property Conversations() As ConversationsCollection
        Get
            Return _conversations
        End Get
    End Property

    Public ReadOnly Property MultiChatSessions() As MultiChatSessionsCollection
        Get
            Return _multiChatSessions
        End Get
    End Property

    ''' <summary>
    ''' Exposes the live table, so callers can read or change the same entries that DispatchMessages
    ''' adds.
    ''' </summary>
    Public ReadOnly Property TerminatedMultiChatSessions() As Hashtable
        Get
            Return _terminatedMultiChatSessions
        End Get
    End Property

    ''' <summary>
    ''' An existing conversation is restored and focused, and showMinimized is ignored for it. A new
    ''' one is registered, shown and, if minimized, flashed.
    ''' </summary>
    Public Sub InitiateConversation(ByVal user As User, ByVal showMinimized As Boolean)
        Dim userConversation As Conversation = _conversations.Item(user.UserName)
        If userConversation Is Nothing Then
            ' If conversation does not yet exist, create and open a conversation window.
            userConversation = New Conversation(user, showMinimized)
            ' The handler is attached before Add so that closing removes the entry. Without it, a
            ' later call would find the closed form and try to show it again.
            AddHandler userConversation.Closing, AddressOf ConversationClosing
            _conversations.Add(userConversation)
            RaiseEvent ConversationOpened(Me, EventArgs.Empty)
            userConversation.Show()
            If showMinimized Then
                ' Flashing draws attention to a window the user has not seen open.
                Utils.FlashWindow(userConversation)
            End If
        Else
            ' Conversation is already open.
            ' Show the window and give it the focus.
            userConversation.Show()
            ' Restore brings a minimized window back before Focus is given to it.
            userConversation.Restore()
            userConversation.Focus()
        End If
    End Sub

    Public Sub InitiateMultiChatSession()
        ' Session created from the user manager alone, with no host or first message.
        InitiateMultiChatSession(New MultiChat(_userManager))
    End Sub

    Public Sub InitiateMultiChatSession(ByVal host As User, ByVal message As Message)
        ' Session started for a host user with that host's message.
        InitiateMultiChatSession(New MultiChat(host, message, _userManager))
    End Sub

    ''' <summary>
    ''' playSound is only ever set to True, never reset, so the caller starts it at False and can
    ''' carry it across several users. notificationHistory is only read here.
    ''' </summary>
    Public Sub DispatchMessages(ByVal user As User, ByVal notificationHistory As ArrayList, ByVal activeForm As Form, ByRef playSound As Boolean)
        ' Dispatch user messages.
        If (user.PendingMessages.UserMessages.Count > 0) Then
            If _conversations.Contains(user.UserName) Then
                Dim userConversation As Conversation = _conversations.Item(user.UserName)
                ' The open conversation reads the pending user messages itself. It flashes only
                ' when it is not the active form.
                userConversation.CheckUserMessages(True)
                If activeForm IsNot userConversation Then
                    Utils.FlashWindow(userConversation)
                    playSound = True
                End If
            Else
                ' Send the away message if the pending message has not previously been sent as an away message response.
                If CurrentUser.Status <> User.UserStatus.Online And CurrentUser.Status <> User.UserStatus.Offline AndAlso CurrentUser.AwayMessage <> "" Then
                    Dim pendingMessage As Message
                    For Each pendingMessage In user.PendingMessages.UserMessages
                        If Not notificationHistory.Contains(pendingMessage.Id) Then
                            user.SendAway(CurrentUser.AwayMessage)
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

        ' Dispatch multi-chat messages.
        If (user.PendingMessages.MultiChatMessages.Count > 0) Then
            ' Every multi-chat message, whether routed or dropped, is marked read and cleared
            ' after the loop. Clearing inside the loop would break the For Each enumeration.
            Dim pendingMessage As Message
            For Each pendingMessage In user.PendingMessages.MultiChatMessages
                If _multiChatSessions.Contains(pendingMessage.SessionId) Then
                    Dim multiChatSession As MultiChat = _multiChatSessions.Item(pendingMessage.SessionId)
                    multiChatSession.ReceiveMessage(user, pendingMessage)
                    ' A closed session window is not flashed and does not request a sound.
                    If Not multiChatSession.IsClosed AndAlso activeForm IsNot multiChatSession Then
                        Utils.FlashWindow(multiChatSession)
                        playSound = True
                    End If
                Else
                    ' Messages for unknown sessions are dropped, except EndSession, whose id is
                    ' recorded. The Contains check is needed because Hashtable.Add throws on a
                    ' duplicate key.
                    If pendingMessage.Kind = Message.MessageKind.EndSession Then
                        If Not _terminatedMultiChatSessions.Contains(pendingMessage.SessionId) Then
                            _terminatedMultiChatSessions.Add(pendingMessage.SessionId, pendingMessage.SessionId)
                        End If
                    End If
                End If
            Next

            ' Mark session messages as read.
            UserManager.MarkMessagesAsRead(user.PendingMessages.MultiChatMessages)
            ' Clear multi-chat session messages.
            user.PendingMessages.MultiChatMessages.Clear()
        End If

        ' Mark system messages as read.
        If (user.PendingMessages.SystemMessages.Count > 0) Then
            ' With an open conversation, system messages are left to CheckSystemMessages;
            ' otherwise they are marked read and cleared here. Invitations are marked read on
            ' every call but are never cleared.
            If _conversations.Contains(user.UserName) Then
                Dim userConversation As Conversation = _conversations.Item(user.UserName)
                userConversation.CheckSystemMessages()
            Else
                UserManager.MarkMessagesAsRead(user.PendingMessages.SystemMessages)
                user.PendingMessages.SystemMessages.Clear()
            End If
        End If

        ' Mark invitations as read.
        UserManager.MarkMessagesAsRead(user.PendingMessages.Invitations)
    End Sub

    ''' <summary>
    ''' Shared path for both public overloads: attach the handler, register the session, raise the
    ''' event, then show the window.
    ''' </summary>
    Private Sub InitiateMultiChatSession(ByVal chatSession As MultiChat)
        AddHandler chatSession.Closing, AddressOf MultiChatSessionClosing
        _multiChatSessions.Add(chatSession)
        RaiseEvent ConversationOpened(Me, EventArgs.Empty)
        chatSession.Show()
    End Sub

    ''' <summary>
    ''' Detaches its own handler and removes the entry by the conversation's user name, so a later
    ''' InitiateConversation for that user creates a new window. e is not read.
    ''' </summary>
    Private Sub ConversationClosing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim closedConversation As Conversation = CType(sender, Conversation)
        RemoveHandler closedConversation.Closing, AddressOf ConversationClosing
        _conversations.Remove(closedConversation.User.UserName)
        RaiseEvent ConversationClosed(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Same cleanup as ConversationClosing, but keyed by SessionId for multi-chat sessions.
    ''' </summary>
    Private Sub MultiChatSessionClosing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim closedSession As MultiChat = CType(sender, MultiChat)
        RemoveHandler closedSession.Closing, AddressOf MultiChatSessionClosing
        _multiChatSessions.Remove(closedSession.SessionId)
        RaiseEvent ConversationClosed(Me, EventArgs.Empty)
    End Sub

End Class
