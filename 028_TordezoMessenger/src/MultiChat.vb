' Runs a multi-user chat session window that works in one of two roles: host, which invites online
' users and relays membership changes, or guest, which receives the member list from the host. The
' host keeps two sorted button lists, one of participants and one of invitable online users, and
' moves users between them with SwitchUser, which also broadcasts Join or Quit. Incoming traffic
' arrives through ReceiveMessage and the user manager's status event, and each message kind
' updates the lists and appends a formatted entry to the history box. The first activation fills
' the lists, and closing sends end-session or decline notices depending on role.
Imports System.Text
Imports Janus.Windows.ButtonBar
Imports System.Globalization
Imports RalleRix

''' <summary>
''' Each instance carries one session Guid; the role chosen by the constructor never changes, and
''' most handlers branch on _isHost.
''' </summary>
Public Class MultiChat
    Inherits Tordezo.Core.TranslatableForm

    ''' <summary>
    ''' Host constructor: creates a fresh session id, so no other window shares it until invitations
    ''' go out carrying that id.
    ''' </summary>
    Public Sub New(ByVal userManager As UserManager)
        Me.InitializeComponent()

        Me._isHost = True
        Me._sessionId = Guid.NewGuid()
        Me._userManager = userManager

        ' InitializeComponent must run first because the first group of each button bar is read
        ' here; every later list operation works on these two cached item collections.
        Me._onlineItems = Me.OnlineUsersButtonBar.Groups(0).Items
        Me._invitationItems = Me.InvitationButtonBar.Groups(0).Items
    End Sub

    ''' <summary>
    ''' Guest constructor: adopts the session id and member list from the invitation message; the
    ''' host reference is where accept and decline replies go.
    ''' </summary>
    Public Sub New(ByVal host As User, _
                   ByVal message As Message, _
                   ByVal userManager As UserManager)
        Me.InitializeComponent()

        Me._host = host
        Me._sessionId = message.SessionId
        Me._userManager = userManager

        ' Only parses the names here; the participant list is built from them on first activation
        ' through InitializeUsers.
        ExtractUserList(message.Text)

        Me._onlineItems = Me.OnlineUsersButtonBar.Groups(0).Items
        Me._invitationItems = Me.InvitationButtonBar.Groups(0).Items
    End Sub

    Public ReadOnly Property SessionId() As Guid
        Get
            Return Me._sessionId
        End Get
    End Property

    ''' <summary>
    ''' Becomes True only in the Closed handler, after the window has finished closing.
    ''' </summary>
    Public ReadOnly Property IsClosed() As Boolean
        Get
            Return Me._closed
        End Get
    End Property

    ''' <summary>
    ''' Checks membership in the participant list by object reference, not the user's presence
    ''' status.
    ''' </summary>
    Private Function IsUserOnline(ByVal user As User) As Boolean
        For Each item As ButtonBarItem In _onlineItems
            If item.Tag Is user Then _
                Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Splits the "userlist" tag value on commas, so a value of "me,anna,carl" becomes three
    ''' entries; names keep any surrounding spaces.
    ''' </summary>
    Private Sub ExtractUserList(ByVal message As String)
        Dim userList As String

        userList = Foundation.Instances.Application.Utils.ExtractTagValue(message, "userlist")
        Me._userList = New ArrayList(userList.Split(","c))
    End Sub

    ''' <summary>
    ''' Rebuilds the participant list from _userList, so it replaces rather than merges any earlier
    ''' content.
    ''' </summary>
    Private Sub FillOnlineUserList()
        Dim user As User
        Dim userName As String

        _onlineItems.Clear()

        If Me._userList.Count > 0 Then
            For Each userName In Me._userList
                ' The local user appears in the list sent by the host (GetUserList puts it first),
                ' so it is skipped here to avoid listing oneself.
                If userName <> Me._currentUser.UserName Then
                    user = Me._userManager.Users(userName)
                    ' Names the user manager does not know still appear, as a placeholder User
                    ' whose user name and display name are both the received name.
                    If user Is Nothing Then user = New User(userName, userName, "")
                    AddUserToList(user, _onlineItems)
                End If
            Next
        End If

        UpdateListPosition()
        ' Sending needs at least one participant and non-empty input; the same rule is
        ' re-evaluated after every list or text change.
        SendButton.Enabled = _onlineItems.Count > 0 AndAlso MessageEditBox.Text.Length > 0
    End Sub

    ''' <summary>
    ''' Handles Join/Quit notices whose "username" tag names the member; messages with no name or an
    ''' unknown user are ignored.
    ''' </summary>
    Private Sub HandleUserListUpdateMessage(ByVal message As Message)
        Dim userName As String
        Dim user As User

        userName = Foundation.Instances.Application.Utils.ExtractTagValue(message.Text, "username")

        If userName <> "" Then
            user = Me._userManager.Users(userName)
            If Not user Is Nothing Then
                Select Case message.Kind
                    Case Message.MessageKind.Join
                        ' The host routes through SwitchUser so that the move is rebroadcast to
                        ' everyone else; guests only mirror the change locally.
                        If Me._isHost Then
                            SwitchUser(user, _invitationItems, _onlineItems)
                        Else
                            AddUserToList(user, _onlineItems)
                            AddSystemMessage(user, message.Kind, message.DateStamp)
                        End If
                    Case Message.MessageKind.Quit
                        If Me._isHost Then
                            SwitchUser(user, _onlineItems, _invitationItems)
                        Else
                            RemoveUserFromList(user, _onlineItems)
                            AddSystemMessage(user, message.Kind, message.DateStamp)
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a reply to an invitation. Accept moves the user into the participants; decline moves
    ''' them back to the invitation list if they were a participant.
    ''' </summary>
    Private Sub HandleInvitationMessage(ByVal user As User, ByVal message As Message)
        Select Case message.Kind
            Case Message.MessageKind.AcceptInvitation
                SwitchUser(user, _invitationItems, _onlineItems)
                AddSystemMessage(user, message.Kind, message.DateStamp)

            Case Message.MessageKind.DeclineInvitation
                Dim online As Boolean

                ' Must be read before SwitchUser, which removes the user from the participants and
                ' would make this always False.
                online = IsUserOnline(user)

                SwitchUser(user, _onlineItems, _invitationItems)
                ' Re-enables the item even when the user was never a participant, clearing the
                ' pending-invite state so they can be invited again.
                For Each item As ButtonBarItem In _invitationItems
                    If item.Tag Is user Then item.Enabled = True
                Next

                ' A user who had already joined is reported as quitting rather than as declining.
                If online Then
                    AddSystemMessage(user, Message.MessageKind.Quit, message.DateStamp)
                Else
                    AddSystemMessage(user, message.Kind, message.DateStamp)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Host only: lists every user the manager reports as online, sorted by AddItemToList.
    ''' </summary>
    Private Sub FillInvitationUserList()
        Dim user As User

        Me._invitationItems.Clear()
        For Each user In Me._userManager.Users
            If user.Online Then _
                AddUserToList(user, Me._invitationItems)
        Next

        UpdateListPosition()
    End Sub

    ''' <summary>
    ''' Creates a button showing the user's display name and status picture, with the User object in
    ''' Tag; list lookups elsewhere match on that Tag by reference.
    ''' </summary>
    Private Shared Function AddUserToList(ByVal user As User, _
                                          ByVal items As Janus.Windows.ButtonBar.ButtonBarItemCollection) _
                                          As Janus.Windows.ButtonBar.ButtonBarItem
        Dim item As Janus.Windows.ButtonBar.ButtonBarItem

        item = New Janus.Windows.ButtonBar.ButtonBarItem(user.DisplayName)
        item.Image = user.StatusPicture
        item.Tag = user

        AddItemToList(item, items)

        Return item
    End Function

    ''' <summary>
    ''' Keeps the list sorted by text, ignoring case, by inserting before the first item that
    ''' compares greater or equal. Adding "bob" to "Anna","Carl": "bob" is after "Anna", before
    ''' "Carl", so it lands at index 1. Equal text goes ahead of the existing item; if none compares
    ''' greater, it is appended.
    ''' </summary>
    Private Shared Sub AddItemToList(ByVal item As Janus.Windows.ButtonBar.ButtonBarItem, _
                                     ByVal items As Janus.Windows.ButtonBar.ButtonBarItemCollection)
        Dim added As Boolean
        Dim listItem As Janus.Windows.ButtonBar.ButtonBarItem

        For Each listItem In items
            If String.Compare(item.Text, listItem.Text, True, CultureInfo.InvariantCulture) <= 0 Then
                items.Insert(listItem.Index, item)
                added = True
                Exit For
            End If
        Next
        If Not added Then items.Add(item)
    End Sub

    ''' <summary>
    ''' Removes only the first item tagged with this user, and leaves the loop at once since the
    ''' collection has just been modified.
    ''' </summary>
    Private Shared Sub RemoveUserFromList(ByVal user As User, _
                                          ByVal items As Janus.Windows.ButtonBar.ButtonBarItemCollection)

        For Each item As Janus.Windows.ButtonBar.ButtonBarItem In items
            If item.Tag Is user Then
                items.Remove(item)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves a user's button between the two lists and tells the other members; if the user is not
    ''' in fromItems nothing moves or is sent, but the list height and send button are still
    ''' refreshed.
    ''' </summary>
    Private Sub SwitchUser(ByVal user As User, _
                           ByVal fromItems As Janus.Windows.ButtonBar.ButtonBarItemCollection, _
                           ByVal toItems As Janus.Windows.ButtonBar.ButtonBarItemCollection)

        For Each item As Janus.Windows.ButtonBar.ButtonBarItem In fromItems
            If item.Tag Is user Then
                fromItems.Remove(item)
                AddItemToList(item, toItems)
                ' Re-enabled because a disabled item means a pending invitation, which no longer
                ' applies once the user moves.
                item.Enabled = True

                ' Direction is decided by reference: a move into the participant list is a Join,
                ' any other move is a Quit.
                If toItems Is Me._onlineItems Then
                    SendUserListUpdate(user, Message.MessageKind.Join)

                Else
                    SendUserListUpdate(user, Message.MessageKind.Quit)
                End If

                Exit For
            End If
        Next

        UpdateListPosition()
        SendButton.Enabled = _onlineItems.Count > 0 AndAlso MessageEditBox.Text.Length > 0
    End Sub

    ''' <summary>
    ''' Notifies every participant plus every invited user still pending (disabled item); runs after
    ''' the move, so the lists already reflect the change.
    ''' </summary>
    Private Sub SendUserListUpdate(ByVal user As User, ByVal kind As Message.MessageKind)

        For Each item As Janus.Windows.ButtonBar.ButtonBarItem In _onlineItems
            SendUserListUpdateMessage(DirectCast(item.Tag, User), user, kind)
        Next

        For Each item As Janus.Windows.ButtonBar.ButtonBarItem In _invitationItems
            If item.Enabled = False Then
                SendUserListUpdateMessage(DirectCast(item.Tag, User), user, kind)
            End If
        Next
    End Sub

    Private Sub SendUserListUpdateMessage(ByVal toUser As User, _
                                          ByVal sourceUser As User, _
                                          ByVal kind As Message.MessageKind)

        ' The moved user is skipped; after a Join they already sit in the participant list this
        ' loop walks.
        If Not toUser Is sourceUser Then
            Select Case kind
                Case Message.MessageKind.Join
                    toUser.SendJoin(Me._sessionId, sourceUser.UserName)

                Case Message.MessageKind.Quit
                    toUser.SendQuit(Me._sessionId, sourceUser.UserName)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds the comma-separated member list sent with invitations, local user first: with
    ''' participants Anna and Carl it yields "me,Anna,Carl".
    ''' </summary>
    Private Function GetUserList() As String
        Dim userList As StringBuilder

        userList = New StringBuilder
        userList.Append(Me._currentUser.UserName)

        If _onlineItems.Count > 0 Then
            userList.Append(",")

            For Each item As Janus.Windows.ButtonBar.ButtonBarItem In _onlineItems
                userList.Append(DirectCast(item.Tag, User).UserName)

                ' Relies on each item's Index matching its position so that no comma trails the
                ' last name.
                If item.Index < _onlineItems.Count - 1 Then
                    userList.Append(",")
                End If
            Next

        End If

        Return userList.ToString
    End Function

    ''' <summary>
    ''' Guests never invite, so their invitation bar is hidden and the participant bar fills the
    ''' panel.
    ''' </summary>
    Private Sub InitializeUsers()
        If Me._isHost Then
            FillInvitationUserList()
        Else
            InvitationButtonBar.Visible = False
            OnlineUsersButtonBar.Dock = DockStyle.Fill

            FillOnlineUserList()
        End If
    End Sub

    ''' <summary>
    ''' Host only: sizes the participant bar to its header plus 2 plus each item's height, capped at
    ''' the container height less 92. With header 20, items 18 high and a 150-pixel container, the
    ''' cap is 58: 22 becomes 40, then 58, which reaches the cap and stops.
    ''' </summary>
    Private Sub UpdateListPosition()
        Dim height As Integer

        If Me._isHost AndAlso OnlineUsersButtonBar.Groups(0).HeaderHeight <> 0 Then

            height = OnlineUsersButtonBar.Groups(0).HeaderHeight + 2
            For Each item As Janus.Windows.ButtonBar.ButtonBarItem In _onlineItems
                height = height + item.Bounds.Height

                If height >= UsersPanelContainer.Height - 92 Then
                    'Add margin

                    height = UsersPanelContainer.Height - 92
                    Exit For
                End If

            Next

            OnlineUsersButtonBar.Height = height
        End If
    End Sub

    Private Sub OnlineUsersButtonBar_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) _
               Handles OnlineUsersButtonBar.Layout
        ' A Static local persists per form instance, so this handler does its work at most once
        ' per window.
        Static layoutWasChanged As Boolean

        If Me._isHost AndAlso _
           Not layoutWasChanged Then

            'Check to prevent recursion...
            layoutWasChanged = True

            ' The flag is already set, so if the header height is still zero on that first layout,
            ' the sizing is not retried here.
            If OnlineUsersButtonBar.Groups(0).HeaderHeight <> 0 Then
                UpdateListPosition()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Host only: clicking a participant asks for confirmation, with a localized prompt showing
    ''' their display name, before removing them from the session.
    ''' </summary>
    Private Sub OnlineUsersButtonBar_ItemClick(ByVal sender As Object, ByVal e As Janus.Windows.ButtonBar.ItemEventArgs) _
        Handles OnlineUsersButtonBar.ItemClick

        If Me._isHost Then
            Dim user As User

            Select Case e.Item.Group.Key
                Case "OnlineUsers"
                    'End the conversation
                    If MessageBox.Show(String.Format(CultureInfo.CurrentCulture, _
                                                      Foundation.Instances.Resources.GetText(354, "Common"), _
                                                      DirectCast(e.Item.Tag, User).DisplayName), _
                                           Foundation.Instances.Application.Title, _
                                           MessageBoxButtons.YesNo, _
                                           MessageBoxIcon.Question) = DialogResult.Yes Then

                        user = DirectCast(e.Item.Tag, User)
                        ' SwitchUser broadcasts the Quit to the remaining members before the
                        ' removed user receives the end-session notice.
                        SwitchUser(user, _onlineItems, _invitationItems)
                        user.SendEndSession(Me._sessionId)

                        AddSystemMessage(user, Message.MessageKind.EndSession, Date.Now)
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Host only: clicking an online user sends an invitation carrying the session id, the host's
    ''' name and the current member list.
    ''' </summary>
    Private Sub InvitationButtonBar_ItemClick(ByVal sender As Object, ByVal e As Janus.Windows.ButtonBar.ItemEventArgs) _
               Handles InvitationButtonBar.ItemClick

        If Me._isHost Then
            Select Case e.Item.Group.Key
                Case "Invitations"
                    'Send invitation
                    DirectCast(e.Item.Tag, User).SendInvite(Me._sessionId, _currentUser.UserName, GetUserList)
                    AddSystemMessage(DirectCast(e.Item.Tag, User), Message.MessageKind.StartSession, Date.Now)

                    ' The disabled state marks the invitation as pending; update broadcasts and
                    ' the closing handler use it to include this user.
                    e.Item.Enabled = False
            End Select
        End If
    End Sub

#Region " Handle Incoming Messages "

    ''' <summary>
    ''' Declared WithEvents so the status handler below is wired to this instance's user manager.
    ''' </summary>
    Private WithEvents _userManager As UserManager

    Private Sub _userManager_MessageReceived(ByVal sender As Object, ByVal e As UserEventArgs) _
                Handles _userManager.MessageReceived

    End Sub

    ''' <summary>
    ''' Check status of user, if he goes offline
    ''' </summary>
    Private Sub _userManager_OnlineStatusChanged(ByVal sender As Object, ByVal e As UserEventArgs) _
                Handles _userManager.OnlineStatusChanged
        ' Set once the user has been found in either list, so that an unfound user who is online
        ' is added as a new invitation candidate.
        Dim processed As Boolean

        For Each item As Janus.Windows.ButtonBar.ButtonBarItem In _onlineItems
            If item.Tag Is e.User Then
                If e.User.Online Then
                    item.Image = e.User.StatusPicture
                Else
                    _onlineItems.Remove(item)
                    SendButton.Enabled = _onlineItems.Count > 0 AndAlso MessageEditBox.Text.Length > 0

                    ' Only the host tells the departed user the session is over and tells the
                    ' remaining members they quit; guests just drop the button.
                    If Me._isHost Then
                        UpdateListPosition()

                        e.User.SendEndSession(Me._sessionId)
                        SendUserListUpdate(e.User, Message.MessageKind.Quit)
                    End If
                End If

                processed = True
                Exit For
            End If
        Next

        ' Host only: status changes of users outside the session update or prune the invitation
        ' list.
        If Me._isHost AndAlso processed = False Then

            For Each item As Janus.Windows.ButtonBar.ButtonBarItem In _invitationItems
                If item.Tag Is e.User Then
                    If e.User.Online Then
                        item.Image = e.User.StatusPicture
                    Else
                        _invitationItems.Remove(item)
                    End If

                    processed = True
                    Exit For
                End If
            Next

            ' A newly online user is added in sorted position, making them invitable without
            ' reopening the window.
            If processed = False AndAlso e.User.Online Then
                AddUserToList(e.User, Me._invitationItems)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entry point for messages addressed to this session; each kind updates the lists and/or
    ''' writes a history entry.
    ''' </summary>
    Public Sub ReceiveMessage(ByVal user As User, _
                              ByVal message As Message)

        Select Case message.Kind
            Case Message.MessageKind.AcceptInvitation, _
                 Message.MessageKind.DeclineInvitation
                HandleInvitationMessage(user, message)

            Case Message.MessageKind.SessionMessage
                AddUserMessage(user, message, App.MessageType.ToUser)

                ' While the local user has a status other than Online or Offline and has an away
                ' text, each incoming message triggers that text being sent to every participant.
                If CurrentUser.Status <> User.UserStatus.Online And _
                   CurrentUser.Status <> User.UserStatus.Offline Then

                    If CurrentUser.AwayMessage <> "" Then
                        For Each listItem As Janus.Windows.ButtonBar.ButtonBarItem In _onlineItems
                            DirectCast(listItem.Tag, User).SendAway(CurrentUser.AwayMessage, Me._sessionId)
                        Next
                    End If

                End If

            Case Message.MessageKind.Join
                HandleUserListUpdateMessage(message)

            Case Message.MessageKind.Quit
                HandleUserListUpdateMessage(message)

            ' A fresh invitation clears the kicked-out flag, replaces the member list and accepts
            ' at once, so a guest can rejoin after being removed.
            Case Message.MessageKind.StartSession
                Me._kickedOut = False

                ExtractUserList(message.Text)
                FillOnlineUserList()
                Me._host.SendAccept(message.SessionId)

                AddSystemMessage(user, message.Kind, message.DateStamp)
            ' Marks the guest as removed so closing the window does not also send a decline, and
            ' empties the list so nothing more can be sent.
            Case Message.MessageKind.EndSession
                Me._kickedOut = True

                _onlineItems.Clear()
                SendButton.Enabled = False

                AddSystemMessage(user, message.Kind, message.DateStamp)

        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Read once when the form is created; its UserName and DisplayName stand for the local side in
    ''' lists and history.
    ''' </summary>
    Private _currentUser As CUser = Foundation.Instances.Application.Security.CurrentUser

    Private _sessionId As Guid
    Private _host As User
    Private _userList As ArrayList
    ''' <summary>
    ''' Set only by the host constructor; the guest constructor leaves it False.
    ''' </summary>
    Private _isHost As Boolean
    Private _onlineItems As Janus.Windows.ButtonBar.ButtonBarItemCollection
    Private _invitationItems As Janus.Windows.ButtonBar.ButtonBarItemCollection

    Private _closed As Boolean
    ''' <summary>
    ''' Set by an EndSession from the host and cleared by a new StartSession.
    ''' </summary>
    Private _kickedOut As Boolean
    ''' <summary>
    ''' Starts True so only the first Activated event runs user initialization.
    ''' </summary>
    Private _handleActivated As Boolean = True
    ''' <summary>
    ''' Tells the next KeyPress of the edit box to be swallowed after KeyDown has acted on the key.
    ''' </summary>
    Private _cancelKeyPress As Boolean
    ''' <summary>
    ''' Holds whether Ctrl was down at the last history-box KeyDown, so the following KeyPress is
    ''' not forwarded.
    ''' </summary>
    Private _cancelConversationKeyPress As Boolean

#Region " History Functions "

    ''' <summary>
    ''' Appends a chat line; the Static locals keep the previous entry's type, name and time per
    ''' window to decide whether a new header is needed.
    ''' </summary>
    Private Sub AddUserMessage(ByVal user As User, _
                               ByVal message As Message, _
                               ByVal messageType As App.MessageType)
        Static previousMessageType As App.MessageType
        Static previousEntryUser As String
        Static previousEntryDateTime As Date
        Dim name As String

        ' Nothing means the message was typed locally, so the local user's display name is used.
        If user Is Nothing Then
            name = Me._currentUser.DisplayName
        Else
            name = user.DisplayName
        End If

        ' Moving the caret to the end makes each WriteMessage append rather than overwrite a
        ' selection.
        Me.HistoryRichTextBox.SelectionStart = Me.HistoryRichTextBox.Text.Length

        'Same user entering consecutive messages within two minutes gets no new header
        If Not (messageType = previousMessageType AndAlso _
                name = previousEntryUser AndAlso _
                message.DateStamp.Subtract(previousEntryDateTime).TotalSeconds < 120) Then

            Dim nameColor As Color
            Dim displayName As String

            ' Outgoing headers are green and incoming ones orange.
            If messageType = App.MessageType.FromUser Then
                nameColor = Color.Green
            Else
                nameColor = Color.Orange
            End If

            ' When the timestamp setting is on, the header reads "name - stamp".
            If CBool(Foundation.Instances.Application.Settings.GetSetting(DalbeDor.dasMessengerShowTimeStamp)) Then
                displayName = name & " - " & message.DateStamp
            Else
                displayName = name
            End If

            WriteMessage(New Font(Me.Font, FontStyle.Bold), _
                         nameColor, _
                         displayName)

            WriteMessage(New Font(Me.Font, FontStyle.Regular), _
                         Color.Black, _
                         Environment.NewLine)
        End If

        WriteMessage(New Font(Me.Font, FontStyle.Regular), _
                     Color.Black, _
                     message.Text)

        WriteMessage(New Font(Me.Font, FontStyle.Regular), _
                     Color.Black, _
                     Environment.NewLine)

        ' Keeps the newest entry visible after every append.
        HistoryRichTextBox.ScrollToCaret()

        'Keep track of previous entry...
        previousEntryUser = name
        previousMessageType = messageType
        previousEntryDateTime = message.DateStamp
    End Sub

    ''' <summary>
    ''' Maps a session event to localized text and writes it; StartSession and EndSession differ by
    ''' role, and kinds not listed write nothing.
    ''' </summary>
    Private Sub AddSystemMessage(ByVal user As User, ByVal kind As Message.MessageKind, ByVal timeStamp As Date)
        Select Case kind
            Case Message.MessageKind.StartSession
                If Me._isHost Then
                    AddSystemMessage(String.Format(CultureInfo.CurrentCulture, _
                                                   Foundation.Instances.Resources.GetText(355, "Common"), _
                                                   user.DisplayName), timeStamp)
                Else
                    AddSystemMessage(Foundation.Instances.Resources.GetText(356, "Common"), timeStamp)
                End If

            Case Message.MessageKind.AcceptInvitation
                AddSystemMessage(String.Format(CultureInfo.CurrentCulture, _
                                               Foundation.Instances.Resources.GetText(357, "Common"), _
                                               user.DisplayName), timeStamp)

            Case Message.MessageKind.DeclineInvitation
                AddSystemMessage(String.Format(CultureInfo.CurrentCulture, _
                                               Foundation.Instances.Resources.GetText(358, "Common"), _
                                               user.DisplayName), timeStamp)

            Case Message.MessageKind.Join
                AddSystemMessage(String.Format(CultureInfo.CurrentCulture, _
                                               Foundation.Instances.Resources.GetText(359, "Common"), _
                                               user.DisplayName), timeStamp)

            Case Message.MessageKind.Quit
                AddSystemMessage(String.Format(CultureInfo.CurrentCulture, _
                                               Foundation.Instances.Resources.GetText(360, "Common"), _
                                              user.DisplayName), timeStamp)

            Case Message.MessageKind.EndSession
                If Me._isHost Then
                    AddSystemMessage(String.Format(CultureInfo.CurrentCulture, _
                                                   Foundation.Instances.Resources.GetText(361, "Common"), _
                                                   user.DisplayName), timeStamp)
                Else
                    AddSystemMessage(Foundation.Instances.Resources.GetText(362, "Common"), timeStamp)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Writes a bold gray header (with timestamp if enabled), a line break, the gray text, and a
    ''' final line break in black.
    ''' </summary>
    Private Sub AddSystemMessage(ByVal text As String, ByVal timeStamp As Date)
        Me.HistoryRichTextBox.SelectionStart = Me.HistoryRichTextBox.Text.Length

        If CBool(Foundation.Instances.Application.Settings.GetSetting(DalbeDor.dasMessengerShowTimeStamp)) Then
            WriteMessage(New Font(Me.Font, FontStyle.Bold), Color.Gray, String.Format(CultureInfo.CurrentCulture, "{0} - {1}", Foundation.Instances.Resources.GetText(368, "Common"), timeStamp))
        Else
            WriteMessage(New Font(Me.Font, FontStyle.Bold), Color.Gray, Foundation.Instances.Resources.GetText(368, "Common"))
        End If

        WriteMessage(New Font(Me.Font, FontStyle.Regular), Color.Gray, Environment.NewLine)
        WriteMessage(New Font(Me.Font, FontStyle.Regular), Color.Gray, text)
        WriteMessage(New Font(Me.Font, FontStyle.Regular), Color.Black, Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Sets font and color on the empty selection and then replaces it, so the text is inserted at
    ''' the caret with that style and the caret moves past it.
    ''' </summary>
    Private Sub WriteMessage(ByVal font As Font, ByVal color As Color, ByVal text As String)
        HistoryRichTextBox.SelectionFont = font
        HistoryRichTextBox.SelectionColor = color
        HistoryRichTextBox.SelectedText = text
    End Sub

#End Region

#Region " Input Controls "

    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click
        ' Shows the message locally first, then sends the same text to each current participant.
        AddUserMessage(Nothing, New Message(MessageEditBox.Text), App.MessageType.FromUser)

        For Each item As Janus.Windows.ButtonBar.ButtonBarItem In Me._onlineItems
            DirectCast(item.Tag, User).SendMessage(MessageEditBox.Text, _sessionId)
        Next

        MessageEditBox.Clear()
        MessageEditBox.Focus()
    End Sub

    Private Sub MessageEditBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessageEditBox.TextChanged
        SendButton.Enabled = _onlineItems.Count > 0 AndAlso MessageEditBox.Text.Length > 0
    End Sub

    ''' <summary>
    ''' Enter without Shift or Ctrl sends; with either modifier the key passes through.
    ''' </summary>
    Private Sub MessageEditBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MessageEditBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If e.Shift = False And e.Control = False Then
                    ' Swallows the KeyPress that Enter would produce, so no line break is left in
                    ' the box, even when sending is disabled.
                    _cancelKeyPress = True

                    If SendButton.Enabled AndAlso MessageEditBox.Text.Length > 0 Then
                        SendButton.PerformClick()
                    End If
                End If

            Case Keys.A
                If e.Control Then
                    _cancelKeyPress = True
                    ' Ctrl+A is handled manually; the cancel flag suppresses the control character
                    ' that would follow.
                    MessageEditBox.SelectAll()
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Consumes the one-shot flag set in KeyDown, so only the immediately following KeyPress is
    ''' dropped.
    ''' </summary>
    Private Sub MessageEditBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MessageEditBox.KeyPress
        If _cancelKeyPress Then
            _cancelKeyPress = False
            e.Handled = True
        End If
    End Sub

    Private Sub HistoryRichTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles HistoryRichTextBox.KeyDown
        ' Remembered for KeyPress, which sees only the character and not the modifiers.
        Me._cancelConversationKeyPress = e.Control

        If e.Control = True Then

            If e.KeyCode = Keys.A Then
                Me.HistoryRichTextBox.SelectAll()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The history box never takes typed characters; plain keys are sent to the input box so typing
    ''' continues there.
    ''' </summary>
    Private Sub HistoryRichTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles HistoryRichTextBox.KeyPress
        e.Handled = True

        If Not _cancelConversationKeyPress Then
            Me.MessageEditBox.Focus()

            Select Case e.KeyChar.ToString
                ' These characters have special meaning in SendKeys, so they are wrapped in braces
                ' to be sent literally.
                Case "+", "^", "%", "~", "(", ")", "{", "}", "[", "]"
                    SendKeys.Send("{" & e.KeyChar & "}")
                Case Else
                    SendKeys.Send(e.KeyChar)
            End Select
        Else
            _cancelConversationKeyPress = False
        End If
    End Sub

    Private Sub HistoryRichTextBox_LinkClicked(ByVal sender As Object, _
                                          ByVal e As System.Windows.Forms.LinkClickedEventArgs) _
                                          Handles HistoryRichTextBox.LinkClicked

        ' Errors from parsing or launching a link are ignored so a bad link does not raise from
        ' the click.
        On Error Resume Next

        Dim target As Uri = Nothing

        If Uri.TryCreate(e.LinkText, UriKind.Absolute, target) AndAlso IsBrowsableLink(target) Then
            System.Diagnostics.Process.Start(target.AbsoluteUri)
        End If
    End Sub

    ''' <summary>
    ''' Only http, https, ftp and mailto links are opened; other schemes are ignored.
    ''' </summary>
    Private Shared Function IsBrowsableLink(ByVal link As Uri) As Boolean
        Return link.Scheme = Uri.UriSchemeHttp OrElse _
               link.Scheme = Uri.UriSchemeHttps OrElse _
               link.Scheme = Uri.UriSchemeFtp OrElse _
               link.Scheme = Uri.UriSchemeMailto
    End Function

    Private Sub HistoryRichTextBox_MouseUp(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.MouseEventArgs) _
                                           Handles HistoryRichTextBox.MouseUp

        If e.Button = MouseButtons.Right Then
            ' The menu is filled on the first right-click only; later clicks find commands present
            ' and reuse them.
            If Me.ConversationContextMenu.Commands.Count = 0 Then
                ConversationContextMenu.AddCommand(Foundation.Instances.Resources.GetText(8, "Common"), "copy")
                ConversationContextMenu.Commands.AddSeparator()
                ConversationContextMenu.AddCommand(Foundation.Instances.Resources.GetText(5, "Common"), "selectall")
            End If

            Dim command As Janus.Windows.UI.CommandBars.UICommand = Me.ConversationContextMenu.Show()

            ' Show returns Nothing when the menu is dismissed without a choice.
            If Not command Is Nothing Then
                Select Case command.Key
                    Case "copy"
                        Me.HistoryRichTextBox.Copy()
                    Case "selectall"
                        Me.HistoryRichTextBox.SelectAll()
                End Select
            End If
        End If
    End Sub

#End Region

#Region " Form Handling "

    ''' <summary>
    ''' Window settings are restored and saved under the same key in the Closed handler.
    ''' </summary>
    Private Sub MultiChat_Load(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles MyBase.Load
        Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")
        Foundation.Instances.Application.Utils.RestoreWindowSettings(Me, "Messenger.MultiChat")
    End Sub

    Private Sub MultiChat_Activated(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles MyBase.Activated

        If _handleActivated Then
            _handleActivated = False

            InitializeUsers()

            ' A guest tells the host it has joined once its window first appears.
            If Not Me._isHost Then
                Me._host.SendAccept(_sessionId)
            End If

        End If
    End Sub

    Private Sub MultiChat_KeyDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) _
                                  Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The host ends the session for each participant and each pending invitee; a guest sends a
    ''' decline to the host unless it was already removed.
    ''' </summary>
    Private Sub MultiChat_Closing(ByVal sender As Object, _
                                  ByVal e As System.ComponentModel.CancelEventArgs) _
                                  Handles MyBase.Closing

        If Me._isHost Then

            For Each item As Janus.Windows.ButtonBar.ButtonBarItem In _onlineItems
                DirectCast(item.Tag, User).SendEndSession(_sessionId)
            Next

            For Each item As Janus.Windows.ButtonBar.ButtonBarItem In _invitationItems
                If Not item.Enabled Then
                    DirectCast(item.Tag, User).SendEndSession(_sessionId)
                End If
            Next

        Else
            If Not _kickedOut Then
                _host.SendDecline(_sessionId)
            End If
        End If
    End Sub

    Private Sub MultiChat_Closed(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles MyBase.Closed

        ' Marks the window as closed for callers polling IsClosed, then stores its size and
        ' position under the key used at load.
        Me._closed = True

        Foundation.Instances.Application.Utils.SaveWindowSettings(Me, "Messenger.MultiChat")
    End Sub

#End Region

End Class
