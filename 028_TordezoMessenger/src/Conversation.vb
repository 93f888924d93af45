' A chat window for one other user that shows recent stored history and pending messages in a rich
' text box, appends new messages under sender headers, and sends typed text or nudges. The pending
' queues on the User object are drained by CheckUserMessages and CheckSystemMessages, which
' display, mark read and clear them. Both append through AddMessageToConversation and
' WriteMessage, which write formatted text at the end of the box. Load restores window settings,
' loads the avatar and then the initial messages. The window-state fields coordinate scrolling:
' text that arrives while the window is hidden or minimized sets a flag, and the scroll happens
' when the window is restored.
Imports System.IO
Imports System.Globalization
Imports Janus.Windows.GridEX.EditControls
Imports Tordezo.Core
Imports Tordezo.Foundation
Imports RalleRix

Partial Public Class Conversation
    Inherits TranslatableForm

#Region " Private Members "
    ''' <summary>
    ''' The other party of this conversation, set once in the public constructor and used for
    ''' sending, for pending messages and for the avatar lookup.
    ''' </summary>
    Private _user As User
    ''' <summary>
    ''' Set by MessageEditBox_KeyDown when it handles Enter or Ctrl+A, so the following KeyPress is
    ''' swallowed and no newline or control character reaches the box; that KeyPress resets it.
    ''' </summary>
    Private _cancelKeyPress As Boolean
    Private _cancelConversationKeyPress As Boolean
    ''' <summary>
    ''' Last non-minimized window state, used by Restore; it starts at Normal, the enum's default
    ''' value, so a window opened minimized restores to Normal.
    ''' </summary>
    Private _lastWindowState As FormWindowState
    ''' <summary>
    ''' Set when text is appended while the window is hidden or minimized; cleared once ForceScroll
    ''' runs after a restore.
    ''' </summary>
    Private _scrollOnRestore As Boolean
    ''' <summary>
    ''' True only during the resize that takes the window out of the minimized state;
    ''' ConversationText_Layout reads it.
    ''' </summary>
    Private _restoring As Boolean
    ''' <summary>
    ''' True when the window was opened minimized; the first restore then skips the forced scroll
    ''' and clears it.
    ''' </summary>
    Private _restorePending As Boolean
    ''' <summary>
    ''' Stamp of the last live message shown, compared with the next one to decide on a new header;
    ''' its default value makes the first message always get a header.
    ''' </summary>
    Private _lastMessageDate As Date
    Private _previousWindowState As FormWindowState
    ''' <summary>
    ''' Side (to or from the user) of the last live message shown; a change of side forces a new
    ''' header.
    ''' </summary>
    Private _lastUserWhoSentMessage As App.MessageType
#End Region

#Region " Constructors "
    ' Setup default options
    Private Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal user As User, ByVal showMinimized As Boolean)
        Me.New()

        _user = user

        ' If this conversation is started when "Show new conversations in system tray" is on,
        ' show the conversation as minimized and set its state to normal after
        ' the conversation time has gotten unread messages for this conversation
        If showMinimized Then
            _restorePending = True
            WindowState = FormWindowState.Minimized
        End If

        UserName.Text = user.DisplayName
    End Sub
#End Region

#Region " Public Members "
    Public ReadOnly Property User() As User
        Get
            Return _user
        End Get
    End Property

    ''' <summary>
    ''' Acts only when minimized and returns to the state recorded by Conversation_Resize, e.g.
    ''' Maximized if the window was maximized before it was minimized.
    ''' </summary>
    Public Sub Restore()
        If WindowState = FormWindowState.Minimized Then
            WindowState = _lastWindowState
        End If
    End Sub

    ''' <summary>
    ''' Shows all pending user messages, marks them read and empties the queue, so a second call
    ''' shows nothing again; handleAway is False during the initial load, so backlog messages
    ''' trigger no away reply.
    ''' </summary>
    Public Overloads Sub CheckUserMessages(ByVal handleAway As Boolean)
        If _user.PendingMessages.UserMessages.Count > 0 Then
            AddMessagesToConversation(_user.DisplayName, _user.PendingMessages.UserMessages, App.MessageType.ToUser)
            UserManager.MarkMessagesAsRead(_user.PendingMessages.UserMessages)

            _user.PendingMessages.UserMessages.Clear()

            ' If the current User was away and he / she received a message from
            ' another User, send the current users away message (if there is one set)
            If handleAway Then
                ' Any status other than Online or Offline counts as away here; an empty away
                ' message sends nothing.
                If CurrentUser.Status <> User.UserStatus.Online And CurrentUser.Status <> User.UserStatus.Offline Then
                    If CurrentUser.AwayMessage <> "" Then
                        _user.SendAway(CurrentUser.AwayMessage)
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Avatar reloads the picture, Nudge shows "*nudge*" and shakes the window, and Away shows the
    ''' parsed away text with the original id, session and stamp; other kinds are not shown but are
    ''' still marked read and cleared with the rest.
    ''' </summary>
    Public Overloads Sub CheckSystemMessages()
        Dim systemMessage As Message

        If _user.PendingMessages.SystemMessages.Count > 0 Then
            For Each systemMessage In _user.PendingMessages.SystemMessages
                Select Case systemMessage.Kind
                    Case Message.MessageKind.Avatar
                        SetUserAvatar()

                    Case Message.MessageKind.Nudge
                        AddMessageToConversation(_user.DisplayName, New Message("*nudge*" _
                                                                                   , Message.MessageKind.Nudge), App.MessageType.ToUser)
                        NudgeMe()

                    Case Message.MessageKind.Away
                        AddMessageToConversation(_user.DisplayName, New Message(systemMessage.Id, systemMessage.SessionId, systemMessage.IsSystem, systemMessage.ParseAwayMessage(), systemMessage.DateStamp), App.MessageType.ToUser)
                End Select
            Next

            UserManager.MarkMessagesAsRead(_user.PendingMessages.SystemMessages)
            _user.PendingMessages.SystemMessages.Clear()
        End If
    End Sub
#End Region

#Region " Private Members "
    ''' <summary>
    ''' Appends each non-system message in list order, then scrolls to the end only when the box can
    ''' be seen; otherwise the scroll waits for the next restore.
    ''' </summary>
    Private Sub AddMessagesToConversation(ByVal displayName As String, ByVal messages As ArrayList, ByVal messageType As App.MessageType)

        For Each textmessage As Message In messages
            ' Do not display nudge messages here
            If Not textmessage.IsSystem Then
                AddMessageToConversation(displayName, textmessage, messageType)
            End If

        Next

        If Visible AndAlso WindowState <> FormWindowState.Minimized Then
            ConversationText.ScrollToCaret()
        Else
            _scrollOnRestore = True
        End If
    End Sub

    ' checks when the user has been away from the conversation and prints 
    ' a new header
    Private Sub AddMessageToConversation(ByVal displayName As String, ByVal currentMessage As Message, ByVal messageType As App.MessageType)
        Dim messageHeader As String
        Dim messageColor As Color

        ' Moving the selection to the end makes each WriteMessage append rather than overwrite.
        ConversationText.SelectionStart = ConversationText.Text.Length

        ' With the last message at 0 s, one from the same side at 119 s continues the block, while
        ' one at 120 s or from the other side starts a new header.
        If _lastUserWhoSentMessage <> messageType Or (currentMessage.DateStamp - _lastMessageDate).TotalSeconds >= 120 Then

            If messageType = App.MessageType.FromUser Then

                ' Own messages get green headers and the other user's get orange ones.
                messageColor = Color.Green
            Else
                messageColor = Color.Orange
            End If

            If CBool(Foundation.Instances.Application.Settings.GetSetting(DalbeDor.dasMessengerShowTimeStamp)) Then
                messageHeader = displayName & " - " & currentMessage.DateStamp
            Else
                messageHeader = displayName
            End If

            WriteMessage(New Font(Font, FontStyle.Bold), messageColor, messageHeader)
            WriteMessage(New Font(Font, FontStyle.Regular), Color.Black, Environment.NewLine)
        End If

        If currentMessage.Kind = Message.MessageKind.Nudge Then
            WriteMessage(New Font(Font, FontStyle.Italic), Color.LightBlue, currentMessage.Text)
        Else
            WriteMessage(New Font(Font, FontStyle.Regular), Color.Black, currentMessage.Text)
        End If

        WriteMessage(New Font(Font, FontStyle.Regular), Color.Black, Environment.NewLine)

        ' The header check on the next call compares against the side and stamp recorded here.
        _lastUserWhoSentMessage = messageType

        _lastMessageDate = currentMessage.DateStamp
    End Sub

    ''' <summary>
    ''' Writes one history entry in gray; the caller decides on the header, so this method keeps no
    ''' header state and leaves the live-message fields untouched.
    ''' </summary>
    Private Sub AddRecentMessage(ByVal displayName As String, ByVal text As String, ByVal timeStamp As Date, ByVal printHeader As Boolean)
        ConversationText.SelectionStart = ConversationText.Text.Length

        If printHeader Then
            If CBool(Foundation.Instances.Application.Settings.GetSetting(DalbeDor.dasMessengerShowTimeStamp)) Then
                WriteMessage(New Font(Font, FontStyle.Bold), Color.Gray, String.Format(CultureInfo.CurrentCulture, "{0} - {1}", displayName, timeStamp))
            Else
                WriteMessage(New Font(Font, FontStyle.Bold), Color.Gray, displayName)
            End If
            WriteMessage(New Font(Font, FontStyle.Regular), Color.Gray, Environment.NewLine)
        End If

        WriteMessage(New Font(Font, FontStyle.Regular), Color.Gray, text)
        WriteMessage(New Font(Font, FontStyle.Regular), Color.Black, Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Font and colour are set on the empty selection and the text then replaces it, so the
    ''' inserted text takes that formatting; callers must place SelectionStart first.
    ''' </summary>
    Private Sub WriteMessage(ByVal f As Font, ByVal c As Color, ByVal t As String)
        ConversationText.SelectionFont = f
        ConversationText.SelectionColor = c
        ConversationText.SelectedText = t
    End Sub

    ''' <summary>
    ''' Writes up to 20 of the most recent non-system messages between the two users, oldest first,
    ''' using the same sender-change and 120-second header rule as live messages.
    ''' </summary>
    Private Sub AddRecentHistory()
        Dim currentUsername As String = Foundation.Instances.Application.Security.CurrentUser.UserName
        Dim currentDisplayName As String = Foundation.Instances.Application.Security.CurrentUser.DisplayName

        Dim fromUsername As String
        Dim lastFromUsername As String = ""

        Dim lastSentDate As DateTime

        Dim sentDate As DateTime
        Dim printHeader As Boolean

        Dim sql As String

        ' The inner query picks the 20 highest IDs and the outer ORDER BY ID puts them back in
        ' ascending order; incoming messages count only once read, so unread ones are left to
        ' CheckUserMessages, which runs next.
        sql = "SELECT * FROM DynaUserMessages WHERE ID IN " & _
              "(SELECT TOP 20 ID FROM DynaUserMessages WHERE ((FromUserName=@1 AND ToUserName=" & _
               "@2 AND NOT ReadDate IS NULL ) " & _
               "OR (ToUserName=@3 AND FromUserName=@4)) AND (IsSystem = 0 Or IsSystem IS NULL) " & _
               "ORDER BY ID DESC) " & _
               "ORDER BY ID"

        ' The parameters fill @1 to @4 in order: the other user, the current user, the other user,
        ' the current user.
        Dim recentHistory As DataTable = Foundation.Instances.Application.Database.GetDataTable(sql, Nothing, Nothing, _user.UserName, currentUsername, _user.UserName, currentUsername)

        If Not recentHistory Is Nothing Then

            For Each row As DataRow In recentHistory.Rows

                ' Only rows that are not system messages are shown
                If row.IsNull("isSystem") OrElse Not CBool(row("isSystem")) Then
                    fromUsername = CStr(row("FromUserName"))

                    sentDate = CDate(row("SentDate"))
                    ' lastFromUsername starts empty and lastSentDate at Date's default, so the
                    ' first row always gets a header.
                    printHeader = (fromUsername <> lastFromUsername) Or ((sentDate - lastSentDate).TotalSeconds >= 120)

                    ' The sender is matched case-insensitively to choose which display name to
                    ' show.
                    If String.Compare(CStr(row("FromUserName")), currentUsername, True, CultureInfo.InvariantCulture) = 0 Then
                        Me.AddRecentMessage(currentDisplayName, CStr(row("Message")), CDate(row("SentDate")), printHeader)
                    Else
                        Me.AddRecentMessage(_user.DisplayName, CStr(row("Message")), CDate(row("SentDate")), printHeader)
                    End If

                    lastFromUsername = fromUsername
                    lastSentDate = sentDate
                End If

            Next
        End If

        If Visible AndAlso WindowState <> FormWindowState.Minimized Then
            ConversationText.ScrollToCaret()
        Else
            _scrollOnRestore = True
        End If
    End Sub

    ''' <summary>
    ''' History is written before pending messages so the text reads in time order; queued system
    ''' messages are discarded without being shown or marked read.
    ''' </summary>
    Private Sub RetrieveInitialMessages()

        If CBool(Foundation.Instances.Application.Settings.GetSetting(DalbeDor.dasMessengerShowRecentHistory)) Then
            Me.AddRecentHistory()
        End If

        Me.CheckUserMessages(False)

        _user.PendingMessages.SystemMessages.Clear()
    End Sub

    ''' <summary>
    ''' Jumping to the start first gives the last ScrollToCaret a caret move to act on, bringing the
    ''' end into view after a restore.
    ''' </summary>
    Private Sub ForceScroll()
        ConversationText.SelectionStart = 0
        ConversationText.ScrollToCaret()
        ConversationText.SelectionStart = ConversationText.TextLength
        ConversationText.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' When no row comes back the picture stays unchanged; a null Avatar shows Graphics.User;
    ''' otherwise the stored bytes are decoded as an image. The stream is not disposed, since
    ''' Image.FromStream needs it open for the image's lifetime.
    ''' </summary>
    Private Sub SetUserAvatar()
        Dim sql As String
        Dim stream As MemoryStream

        sql = "SELECT Avatar FROM DynaUsers WHERE UserName = @1"

        Dim t As DataTable = Foundation.Instances.Application.Database.GetDataTable(sql, Nothing, Nothing, _user.UserName)

        If Not t Is Nothing Then
            If t.Rows.Count > 0 Then
                If t.Rows(0).IsNull("Avatar") Then
                    UserPicture.Image = Graphics.User
                Else
                    stream = New MemoryStream(CType(t.Rows(0)("Avatar"), Byte()))
                    UserPicture.Image = Image.FromStream(stream)
                End If
            End If
        End If
    End Sub

#End Region

#Region " Public Members "
    ''' <summary>
    ''' Shakes only in the Normal state: 501 moves, each to a random offset of 1 to 14 pixels right
    ''' and down of the start, because Random.Next excludes its upper bound; the original position
    ''' is then restored.
    ''' </summary>
    Public Sub NudgeMe()
        Dim x As Integer
        Dim y As Integer
        Dim cTOP As Integer
        Dim cLEFT As Integer
        Dim r As Random

        If WindowState = FormWindowState.Normal Then
            cLEFT = Left
            cTOP = Top

            y = 0
            r = New Random

            For x = 0 To 500
                y = r.Next(CInt(cLEFT + 1), cLEFT + 15)
                Left = y
                y = r.Next(CInt(cTOP + 1), cTOP + 15)
                Top = y
            Next

            Left = cLEFT
            Top = cTOP
        End If

    End Sub

    ''' <summary>
    ''' An exact "/nudge", in any case, sends a nudge instead of text; either way the message is
    ''' echoed locally as sent by the current user, and the box is cleared and refocused.
    ''' </summary>
    Private Sub SendButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendButton.Click
        If String.Compare(MessageEditBox.Text, "/nudge", True, CultureInfo.InvariantCulture) = 0 Then
            _user.SendNudge()
            AddMessageToConversation(Foundation.Instances.Application.Security.CurrentUser.DisplayName, New Message("*nudge*", Message.MessageKind.Nudge), App.MessageType.FromUser)
        Else
            _user.SendMessage(MessageEditBox.Text)
            AddMessageToConversation(Foundation.Instances.Application.Security.CurrentUser.DisplayName, New Message(MessageEditBox.Text), App.MessageType.FromUser)
        End If

        ConversationText.ScrollToCaret()

        MessageEditBox.Clear()
        MessageEditBox.Focus()
    End Sub

    Private Sub MessageEditBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MessageEditBox.TextChanged
        ' Send is disabled while the text is empty, so the button cannot send an empty message.
        SendButton.Enabled = (MessageEditBox.Text.Length > 0)
    End Sub

    Private Sub MessageEditBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MessageEditBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Plain Enter sends, while Shift+Enter or Ctrl+Enter are left for the box; Enter
                ' on empty text still sets the flag, so no newline is inserted.
                If Not (e.Shift Or e.Control) Then
                    _cancelKeyPress = True
                    If MessageEditBox.Text.Length > 0 Then
                        SendButton.PerformClick()
                    End If

                End If

            Case Keys.A
                If e.Control Then
                    _cancelKeyPress = True
                    MessageEditBox.SelectAll()
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Consumes the single KeyPress that follows a handled Enter or Ctrl+A.
    ''' </summary>
    Private Sub MessageEditBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MessageEditBox.KeyPress
        If _cancelKeyPress Then
            _cancelKeyPress = False
            e.Handled = True
        End If
    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Escape closes the window; F1 opens help with id 3014.
    ''' </summary>
    Private Sub Conversation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Close()

            Case Keys.F1
                Foundation.Instances.Application.Utils.UtilsObject.ShowHelp(3014)
        End Select
    End Sub

    ''' <summary>
    ''' Window settings are restored before any content loads, then the avatar, then the initial
    ''' messages.
    ''' </summary>
    Private Sub Conversation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")
        Foundation.Instances.Application.Utils.RestoreWindowSettings(Me, "Messenger.Conversation")

        SetUserAvatar()
        RetrieveInitialMessages()
    End Sub

    ''' <summary>
    ''' Saves under the same key that Load restores from.
    ''' </summary>
    Private Sub Conversation_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closed
        Foundation.Instances.Application.Utils.SaveWindowSettings(Me, "Messenger.Conversation")
    End Sub

    Private Sub ConversationText_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles ConversationText.LinkClicked
        On Error Resume Next

        Dim linkText As String = e.LinkText
        Dim target As Uri = Nothing

        If Not Uri.TryCreate(linkText, UriKind.Absolute, target) Then
            If linkText IsNot Nothing AndAlso linkText.StartsWith("www.", StringComparison.OrdinalIgnoreCase) Then
                Uri.TryCreate(Uri.UriSchemeHttp & Uri.SchemeDelimiter & linkText, UriKind.Absolute, target)
            End If
        End If

        If target Is Nothing Then
            Exit Sub
        End If

        If target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps OrElse target.Scheme = Uri.UriSchemeMailto Then
            Process.Start(target.AbsoluteUri)
        End If

    End Sub

    Private Sub ConversationText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ConversationText.KeyDown
        ' Any Ctrl chord sets the flag, so its character is swallowed instead of being
        ' forwarded to the message box. Any other key clears it.
        _cancelConversationKeyPress = e.Control
        If e.Control Then
            If e.KeyCode = Keys.A Then
                ConversationText.SelectAll()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Typed characters never go into the transcript: each one is swallowed and retyped into
    ''' MessageEditBox through SendKeys, except the one that follows a Ctrl chord.
    ''' </summary>
    Private Sub ConversationText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ConversationText.KeyPress
        e.Handled = True

        If _cancelConversationKeyPress Then
            _cancelConversationKeyPress = False
        Else

            MessageEditBox.Focus()

            Select Case e.KeyChar.ToString()
                ' These characters have special meaning to SendKeys, so they are wrapped in braces
                ' to be typed literally, e.g. "+" is sent as "{+}".
                Case "+", "^", "%", "~", "(", ")", "{", "}", "[", "]"
                    System.Windows.Forms.SendKeys.Send("{" & e.KeyChar & "}")
                Case Else
                    SendKeys.Send(e.KeyChar)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Opens the full stored history for this user.
    ''' </summary>
    Private Sub UserPicture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UserPicture.Click
        Dim c As New ConversationHistory()
        c.Display(_user.UserName, _user.DisplayName)
    End Sub

    Private Sub Conversation_RefreshLanguageEvent(ByVal onLanguageChange As Boolean) Handles MyBase.RefreshLanguageEvent
        ' The title comes from a translated format string with the user's display name as its
        ' argument and is rebuilt on each language refresh.
        MyBase.Text = String.Format(CultureInfo.CurrentCulture, Foundation.Instances.Resources.GetText(9, "Common"), User.DisplayName)
    End Sub

    Private Sub Conversation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' True only on the resize that leaves Minimized, e.g. Minimized to Normal; a Normal to
        ' Maximized resize leaves it False.
        _restoring = _previousWindowState = FormWindowState.Minimized AndAlso _previousWindowState <> WindowState

        If _restoring Then
            ' A window opened minimized skips the forced scroll on its first restore;
            ' _scrollOnRestore stays set, so ConversationText_Layout can still scroll while
            ' _restoring holds.
            If Not _restorePending AndAlso _scrollOnRestore Then
                _scrollOnRestore = False
                ForceScroll()
            End If

            _restorePending = False
        End If

        If Not WindowState = FormWindowState.Minimized Then
            _lastWindowState = WindowState
        End If

        ' Stored last so the next Resize compares against this state.
        _previousWindowState = WindowState
    End Sub

    Private Sub ConversationText_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ConversationText.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu entries are built on the first right-click only; the keys "copy" and
            ' "selectall" pick the action, and a dismissed menu returns Nothing and does nothing.
            If ConversationContextMenu.Commands.Count = 0 Then
                ConversationContextMenu.AddCommand(Foundation.Instances.Resources.GetText(8, "Common"), "copy")
                ConversationContextMenu.Commands.AddSeparator()
                ConversationContextMenu.AddCommand(Foundation.Instances.Resources.GetText(5, "Common"), "selectall")
            End If

            Dim c As Janus.Windows.UI.CommandBars.UICommand = ConversationContextMenu.Show()

            If Not c Is Nothing Then
                Select Case c.Key
                    Case "copy"
                        ConversationText.Copy()

                    Case "selectall"
                        ConversationText.SelectAll()
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a layout pass of the box during a restore: the deferred scroll runs once and its
    ''' flag is cleared.
    ''' </summary>
    Private Sub ConversationText_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles ConversationText.Layout
        If _restoring Then
            If _scrollOnRestore Then
                _scrollOnRestore = False
                ForceScroll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus goes to the input box once the form is first shown.
    ''' </summary>
    Private Sub Conversation_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        MessageEditBox.Focus()

    End Sub

#End Region

End Class
