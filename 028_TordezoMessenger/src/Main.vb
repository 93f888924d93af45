' The messenger's main window opens a database at load and reacts to the connection events. When a
' connection opens, it builds a UserManager and a ConversationManager, fills the users button bar
' and starts a polling timer. On each tick the timer refreshes the users on a worker thread, then
' runs RefreshUserStatus on the UI thread. That pass dispatches pending messages, updates item
' icons, text and visibility, redraws the tray icon, raises popups and sounds, and switches the
' current user between online and idle. Which items are visible depends on the filter mode and the
' hidden-users table, and both settings are saved to the registry when the form closes. Closing
' the window hides it to the tray unless _allowClose was set first; in that case the database is
' closed, and the user may refuse if conversation windows are still open.
Imports Tordezo.Foundation.Instances

Public Class Main
    Inherits Tordezo.Core.TranslatableForm

    ''' <summary>
    ''' Lets DisplayOnlineNotification be posted to the UI thread with BeginInvoke when
    ''' OnlineStatusChanged is raised on another thread.
    ''' </summary>
    Private Delegate Sub DisplayOnlineNotificationDelegate(ByVal contact As User)
    ''' <summary>
    ''' Lets the timer's Elapsed handler, which runs off the UI thread, call RefreshUserStatus
    ''' synchronously through Invoke.
    ''' </summary>
    Private Delegate Sub RefreshUserStatusDelegate(ByVal displayNotifications As Boolean)

    ''' <summary>
    ''' Chooses which users the button bar shows. Clicking the group header cycles All, Online,
    ''' Offline and back to All. The value is saved to the registry as its integer text.
    ''' </summary>
    Private Enum UserListFilterMode
        AllUsers
        OnlineUsers
        OfflineUsers
    End Enum

    Private Const OfflineUserImageIndex As Integer = 0
    Private Const OnlineUserImageIndex As Integer = 1
    Private Const UnreadMessagesImageIndex As Integer = 2

    ''' <summary>
    ''' Assigned in Main_Load before any open attempt, so its ConnectionOpened and ConnectionClosed
    ''' events drive the whole setup and teardown of the user list.
    ''' </summary>
    Private WithEvents _database As RalleRix.CDatabase
    Private WithEvents _appEvents As RalleRix.CAppEvents
    Private WithEvents _userManager As UserManager
    Private WithEvents _conversationManager As ConversationManager
    ''' <summary>
    ''' Created anew on each successful connection. No SynchronizingObject is set, so Elapsed runs
    ''' on a thread-pool thread. UpdateMessageTimerDelay changes its interval depending on whether
    ''' conversations are open.
    ''' </summary>
    Private WithEvents _messageTimer As Timers.Timer
    ''' <summary>
    ''' When True, users whose UserName is a key of _hiddenUsers are made invisible in the list.
    ''' RefreshUserList mirrors this value onto the UseCustomUserList check mark.
    ''' </summary>
    Private _useHiddenUsers As Boolean
    ''' <summary>
    ''' Maps each hidden user name to itself. It is loaded from the current user's HiddenUsers
    ''' column, or replaced by the table returned from the MyUsers dialog.
    ''' </summary>
    Private _hiddenUsers As Hashtable
    Private _awayMessages As AwayMessages
    Private _awayMessagesComboTooltip As ToolTip
    ''' <summary>
    ''' A WinForms timer that each typed character restarts. When it ticks without being restarted,
    ''' the type-ahead prefix is discarded.
    ''' </summary>
    Private WithEvents _keyboardSelectionTimer As Timer
    ''' <summary>
    ''' Lower-case prefix built from the characters typed in quick succession. ProcessDialogChar
    ''' matches it against the start of visible item texts.
    ''' </summary>
    Private _keyboardSelectionValue As String
    Private _userListFilterMode As UserListFilterMode = Main.UserListFilterMode.AllUsers
    ''' <summary>
    ''' False means a close request only hides the form to the tray. Exit, a failed startup and
    ''' session end set it to True so the form really closes.
    ''' </summary>
    Private _allowClose As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.TrayContextMenu.ImageList = Me.CommandManager.ImageList
        ' The tray icon shows TrayContextMenu, which NotifyIcon_ShowContextMenu rebuilds every
        ' time it opens, and the menu borrows the command manager's images.
        Me.NotifyIcon.ContextMenu = Me.TrayContextMenu

        'The keyboard selection timer keeps track of consecutives characters
        'entered by the user with the keyboard (used to select a user with the keyboard).
        Me._keyboardSelectionTimer = New Timer
        ' The key-search delay setting becomes the timer interval in milliseconds. It sets how
        ' long a pause may last before a new type-ahead search begins.
        Me._keyboardSelectionTimer.Interval = CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerKeySearchDelay), Integer)

    End Sub

    ''' <summary>
    ''' Dispatches menu, toolbar and context-menu commands by key. Any unmatched command whose Tag
    ''' holds a User opens a conversation with that user.
    ''' </summary>
    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        'Handle menu/toolbar commands
        Select Case e.Command.Key
            ' The new database is opened only when AskCloseDatabase reports that nothing is open
            ' or that the current one was closed.
            Case "FileOpenDatabase"
                'Close database
                If AskCloseDatabase() Then
                    'Select company
                    Application.Database.DatabaseObject.OpenDatabase()
                End If
            Case "FileCloseDatabase"
                CloseDatabase()
            Case "FileWelcome"
                If AskCloseDatabase() Then
                    Application.Database.DatabaseObject.SelectDatabase()
                End If
            Case "FileChangeUser"
                ChangeUser()
            ' Setting the flag before Close makes Main_Closing close the database instead of
            ' hiding the window to the tray.
            Case "FileExit"
                Me._allowClose = True
                Me.Close()
            Case "OpenTordezoMessenger"
                Me.Show()
                Me.WindowState = FormWindowState.Normal
            Case "ToolsOptions"
                Application.Settings.ShowEditor(, "Messenger", "MessengerGeneral")
            Case "PurgeHistory"
                Dim purgeForm As New HistoryPurge
                purgeForm.ShowDialog()
                purgeForm.Dispose()
            Case "MultiChat"
                _conversationManager.InitiateMultiChatSession()
            Case "SendEmail"
                ' The selected item comes from the right-click or Apps key that opened the users
                ' context menu. ShowUsersContextMenu enables SendEmail only when the contact has a
                ' non-empty Email. The selection is cleared after the mail client is started.
                System.Diagnostics.Process.Start("mailto:" & CType(UsersButtonBar.SelectedItem.Tag, User).Email)
                UsersButtonBar.SelectedItem = Nothing
            Case "Message"
                InitiateConversation(CType(UsersButtonBar.SelectedItem.Tag, User), False)
            Case "History"
                ShowHistory()
            Case "Broadcast"
                SendBroadcast()
            Case "AllUsers"
                ' Each filter command stores the mode and then rebuilds the list with updateStatus
                ' True. This sets the matching check mark, the group title and icon, and the
                ' visibility of every item.
                Me._userListFilterMode = Main.UserListFilterMode.AllUsers
                RefreshUserList(True)
            Case "OnlineUsers"
                Me._userListFilterMode = Main.UserListFilterMode.OnlineUsers
                RefreshUserList(True)
            Case "OfflineUsers"
                Me._userListFilterMode = Main.UserListFilterMode.OfflineUsers
                RefreshUserList(True)
            Case "UseCustomUserList"
                ' The flag is set from the command's current check state. RefreshUserList(True)
                ' then writes the check mark back from _useHiddenUsers, so the menu and the flag
                ' agree.
                If e.Command.Checked = Janus.Windows.UI.InheritableBoolean.True Then
                    Me._useHiddenUsers = False
                Else
                    Me._useHiddenUsers = True
                End If
                RefreshUserList(True)
            Case "CustomUserList"
                ' The dialog gets every known user and the current hidden table. The table it
                ' returns is adopted only when Display reports that the user saved.
                Dim myUsersForm As New MyUsers(Me._userManager.Users, Me._hiddenUsers)
                If myUsersForm.Display() Then
                    'If saved we must update information
                    Me._hiddenUsers = myUsersForm.HiddenUsers
                    RefreshUserList(True)
                End If
                myUsersForm.Dispose()
            Case "Help1"
                Application.Utils.UtilsObject.ShowHelp(3014)
            Case Else
                'Handle tag command
                If TypeOf e.Command.Tag Is User Then
                    Dim contact As User = CType(e.Command.Tag, User)
                    InitiateConversation(contact, False)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns True at once when no connection is open. Otherwise it asks for confirmation and
    ''' returns CloseDatabase's result. On a No answer no Return runs, so the function yields
    ''' Boolean's default, False.
    ''' </summary>
    Private Function AskCloseDatabase() As Boolean
        If Application.Database.Connection Is Nothing Then
            Return True
        Else
            If MessageBox.Show(Resources.GetText(35, "Common"), Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Return CloseDatabase()
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns False only when the user refuses to close open conversation or multichat windows. In
    ''' every other path the current user is marked offline, the database is closed and the function
    ''' returns True.
    ''' </summary>
    Private Function CloseDatabase() As Boolean
        If Me._conversationManager IsNot Nothing Then
            If (Me._conversationManager.Conversations.Count > 0) Or (Me._conversationManager.MultiChatSessions.Count > 0) Then
                If MessageBox.Show(Resources.GetText(36, "Common"), Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim i As Integer
                    ' The windows are copied into one array before any is closed, so the closing
                    ' loop does not walk the manager's collections. For example, 2 conversations
                    ' and 1 multichat give an array with indexes 0 to 2.
                    Dim openWindows(Me._conversationManager.Conversations.Count + Me._conversationManager.MultiChatSessions.Count - 1) As Form
                    For Each openConversation As Conversation In Me._conversationManager.Conversations
                        openWindows(i) = openConversation
                        i = i + 1
                    Next
                    For Each session As MultiChat In Me._conversationManager.MultiChatSessions
                        openWindows(i) = session
                        i = i + 1
                    Next
                    For i = 0 To openWindows.Length - 1
                        openWindows(i).Close()
                    Next
                Else
                    Return False
                End If
            End If
        End If

        ' Offline is written while the connection is open: ConnectionClosed comes after it is gone.
        SetUserStatus(User.UserStatus.Offline)
        ' This closes the connection, and the ConnectionClosed handler then stops the timer and
        ' empties the list.
        Application.Database.DatabaseObject.CloseDatabase()
        Return True
    End Function

    Private Sub ChangeUser()
        ' The connection string and database id are read before AskCloseDatabase, since they are
        ' needed after the database is closed.
        Dim connectionString As String = Application.Database.DatabaseObject.Connection.ConnectionString
        Dim database As String = Application.Database.DatabaseID

        If AskCloseDatabase() Then
            ' The AutoLogin and Password values are reset under a per-database key, Security\
            ' followed by the database id. After that the same connection string is reopened.
            Foundation.Instances.Registry.SetValue(Registry.Location.CurrentUser, "Security\" & database, "AutoLogin", "0")
            Foundation.Instances.Registry.SetValue(Registry.Location.CurrentUser, "Security\" & database, "Password", "")
            Application.Database.DatabaseObject.OpenDatabase(, , , , , , connectionString)
        End If
    End Sub

#Region " NotifyIcon Event Handlers "

    ''' <summary>
    ''' Double-clicking the tray icon shows and activates the form and restores it if it is
    ''' minimized.
    ''' </summary>
    Private Sub NotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon.DoubleClick
        Me.Show()
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Activate()
    End Sub

    ''' <summary>
    ''' A left button press on the tray icon restores the window in the same way, so a single click
    ''' is enough.
    ''' </summary>
    Private Sub NotifyIcon_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.Show()
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal
            End If
            Me.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Only the pending-message entries built in NotifyIcon_ShowContextMenu carry a User in their
    ''' Tag. The Open and Exit entries do nothing here.
    ''' </summary>
    Private Sub NotifyIcon_CommandClick(ByVal command As Janus.Windows.UI.CommandBars.UICommand) Handles NotifyIcon.CommandClick
        If Not command.Tag Is Nothing Then
            If TypeOf command.Tag Is User Then
                Dim contact As User = CType(command.Tag, User)
                InitiateConversation(contact, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tray menu on every opening: Open, a separator, one entry per user with unread
    ''' messages, a second separator only when such entries exist, and Exit. The loop reads every
    ''' item, including invisible ones, so users hidden by the filter still appear.
    ''' </summary>
    Private Sub NotifyIcon_ShowContextMenu(ByRef Cancel As Boolean) Handles NotifyIcon.ShowContextMenu
        Me.TrayContextMenu.Commands.Clear()

        Me.TrayContextMenu.Commands.Add(New Janus.Windows.UI.CommandBars.UICommand(Me.CommandManager.Commands("OpenTordezoMessenger")))

        Me.TrayContextMenu.Commands.AddSeparator()
        Dim hasPending As Boolean
        Dim i As Integer
        For Each item As Janus.Windows.ButtonBar.ButtonBarItem In Me.UsersButtonBar.Groups(0).Items
            Dim contact As User = CType(item.Tag, User)
            If contact.PendingMessages.UserMessages.Count > 0 Then
                ' Pending entries get keys K0, K1 and so on in the order they are added, which
                ' keeps the keys unique within the menu.
                Dim cmd As New Janus.Windows.UI.CommandBars.UICommand("K" & i)

                If contact.PendingMessages.UserMessages.Count > 1 Then
                    ' The text uses the same two resource formats as the button bar. Resource 37
                    ' takes the name and the count when there is more than one message, and
                    ' resource 38 takes the name alone.
                    cmd.Text = String.Format(Resources.GetText(37, "Common"), contact.DisplayName, contact.PendingMessages.UserMessages.Count)
                Else
                    cmd.Text = String.Format(Resources.GetText(38, "Common"), contact.DisplayName)
                End If

                cmd.Tag = contact
                Me.TrayContextMenu.Commands.Add(cmd)

                hasPending = True
                i = i + 1
            End If
        Next

        If hasPending Then
            Me.TrayContextMenu.Commands.AddSeparator()
        End If

        Me.TrayContextMenu.Commands.Add(New Janus.Windows.UI.CommandBars.UICommand(Me.CommandManager.Commands("FileExit")))
    End Sub

#End Region

#Region " Application Events Handlers "

    ''' <summary>
    ''' Application-wide info messages are shown in the first status bar panel.
    ''' </summary>
    Private Sub _appEvents_DisplayInfo(ByVal Message As String) Handles _appEvents.DisplayInfo
        Me.StatusBar.Panels(0).Text = Message
    End Sub

#End Region

#Region " Database Events Handlers "

    ''' <summary>
    ''' Raised after the connection is gone. Stopping the timer first keeps the poll from touching a
    ''' closed database, and clearing the users leaves an empty list behind.
    ''' </summary>
    Private Sub _database_ConnectionClosed(ByVal DatabaseID As String) Handles _database.ConnectionClosed
        'Stop timer
        If Me._messageTimer IsNot Nothing Then
            Me._messageTimer.Enabled = False
        End If

        'Set user status
        SetUserStatus(User.UserStatus.Offline)

        'Initialize controls
        Me.MeButtonBar.Visible = False
        If Me._userManager IsNot Nothing Then
            Me._userManager.Users.Clear()
            ' Only when a connection opened earlier is there a user manager to clear. Before that
            ' the list is already empty.
            RefreshUserList()
        End If

        'Set menu state
        SetMenuState()
    End Sub

    ''' <summary>
    ''' Runs only when the open succeeded. Each step depends on the one before: _hiddenUsers must
    ''' exist before the list is built, because UpdateButtonBarUser calls Contains on it when hidden
    ''' users are on. The ConversationManager needs the UserManager it is handed.
    ''' </summary>
    Private Sub _database_ConnectionOpened(ByRef Result As Boolean, ByRef LoginInfo As RalleRix.CLoginInfo) Handles _database.ConnectionOpened
        If Result Then
            'Initialize current user
            Me.UserNameLabel.Text = Application.Security.CurrentUser.DisplayName
            ' Marks the current user online in the UI and, since the connection is now open, in
            ' the DynaUsers row too.
            SetUserStatus(User.UserStatus.Online)

            'Retrieve user avatar
            RetrieveAvatar()

            'Retrieve hidden users
            RetrieveHiddenUsers()

            'Retrieve xa messages
            RetrieveAwayMessages()

            'Display user info if database is open
            Me.MeButtonBar.Visible = True

            'Create user manager
            Me._userManager = New UserManager
            Me._conversationManager = New ConversationManager(Me._userManager)

            'Refresh users list
            Me._userManager.RefreshUsers(False)
            RefreshUserList()

            'Update user status
            RefreshUserStatus(False)

            'Set menu state
            SetMenuState()

            'Create message timer and start it
            Me._messageTimer = New System.Timers.Timer(CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerTimerDelay), Double))
            Me._messageTimer.Enabled = True
        End If
    End Sub

#End Region

#Region " Main Form Event Handlers "

    Private Sub Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                ' F1 opens the same help topic as the Help1 command.
                Application.Utils.UtilsObject.ShowHelp(3014)
        End Select
    End Sub

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Share icon with other forms
        Application.Icon = Me.Icon
        'Initialize form
        Application.Utils.InitializeForm(Me, "Common")

        ' Load user picture
        Me.UserPicture.Image = Graphics.User

        'Initialize file commands
        Me.FileOpenDatabase.Image = Graphics.Open
        Me.FileCloseDatabase.Image = Graphics.Close
        Me.FileChangeUser.Image = Graphics.SwitchUsers
        Me.FileExit.Image = Graphics.ExitApplication

        'Initialize tools commands
        Me.PurgeHistory.Image = Graphics.HistoryPurge
        Me.MultiChat.Image = Graphics.MultiChat
        Me.ToolsOptions.Image = Graphics.Settings

        'Initialize view commands
        Me.AllUsers.Image = Graphics.Users
        Me.OnlineUsers.Image = Graphics.OnlineUser
        Me.OfflineUsers.Image = Graphics.OfflineUser
        Me.UseCustomUserList.Image = Graphics.MyUsers
        Me.CustomUserList.Image = Graphics.MyUsers

        'Initialize users icon
        Me.UsersButtonBar.Groups(0).Image = Graphics.Users

        'Initialize 'Broadcast' message menu item
        Me.Broadcast2.Image = Graphics.Broadcast

        'Initialize others
        Me.AwayMessagesButton.Image = Graphics.Edit
        Me.Help11.Image = Graphics.Help

        'Away messages combo tooltip
        Me._awayMessagesComboTooltip = New ToolTip()
        ' The empty tooltip is replaced with the combo text whenever the selected away message
        ' changes.
        Me._awayMessagesComboTooltip.SetToolTip(Me.AwayMessagesCombo, "")

        'Share object with other forms
        Application.MainFormhWnd = Me.Handle.ToInt32()
        ' The form handle and the application events object are published before the database is
        ' opened, so status messages raised during the open reach the status bar.
        Me._appEvents = Application.Events
        'Share database with other forms
        Me._database = Application.Database.DatabaseObject
        'Restore window settings
        Application.Utils.RestoreWindowSettings(Me, "Messenger")
        'Retrieve hidden users settings
        Me._useHiddenUsers = Application.Registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Messenger", "UseHiddenUsers", "1")
        'Retrieve users list filter mode settings
        Me._userListFilterMode = CType(Application.Registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Messenger", "UserListFilterMode", UserListFilterMode.AllUsers), UserListFilterMode)
        'Set menu state
        SetMenuState()
        'Buttonbar style
        UsersButtonBar.SetButtonBarStyle(Janus.Windows.ButtonBar.ButtonBarStyle.ButtonBarText)
        UsersButtonBar.Groups(0).TextAlignment = Janus.Windows.ButtonBar.Alignment.Center

        'Retrieve XML startup file
        Dim xmlDoc As MSXML2.IXMLDOMDocument2 = Application.Utils.UtilsObject.GetStartupDocument()
        'if there is no startup file then connect to last database or select another database
        If xmlDoc Is Nothing Then
            If Not Application.Database.DatabaseObject.OpenLastDatabase() Then
                If Not Application.Database.DatabaseObject.SelectDatabase() Then
                    Me._allowClose = True
                    Me.Close()
                End If
            End If
        Else
            'Connect with the startup file
            If Not Application.Database.DatabaseObject.AutoConnect(xmlDoc) Then
                Me._allowClose = True
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' With _allowClose set, the close goes ahead only if CloseDatabase succeeds. A refusal clears
    ''' the flag again, so a later X click hides the window. Without the flag the close is cancelled
    ''' and the window goes to the tray.
    ''' </summary>
    Private Sub Main_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If Me._allowClose Then
            If Not CloseDatabase() Then
                Me._allowClose = False
                e.Cancel = True
            End If
        Else
            e.Cancel = True

            ' Settings are saved before the window is minimized, so they reflect the window as the
            ' user left it.
            Application.Utils.SaveWindowSettings(Me, "Messenger")
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()
        End If

    End Sub

    Private Sub Main_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'Save window settings
        Application.Utils.SaveWindowSettings(Me, "Messenger")
        'Save hidden users filter setting
        Application.Registry.SaveSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Messenger", "UseHiddenUsers", CStr(_useHiddenUsers))
        'Save user list filter mode
        Application.Registry.SaveSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Messenger", "UserListFilterMode", CStr(Me._userListFilterMode))
        'Hide tray icon
        Me.NotifyIcon.Visible = False
    End Sub

#End Region

#Region " Messages Management "

    ''' <summary>
    ''' Runs on a pool thread. The timer is disabled during the poll and re-enabled in Finally, so
    ''' the next interval starts only after the work, error or not.
    ''' </summary>
    Private Sub _messageTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _messageTimer.Elapsed
        Me._messageTimer.Enabled = False
        Try
            ' Polls only while a connection is open. Users are refreshed on this thread, then
            ' RefreshUserStatus runs on the UI thread. Invoke blocks until it ends, so Finally
            ' does not re-enable the timer early.
            If Not Application.Database.DatabaseObject.Connection Is Nothing Then
                Me._userManager.RefreshUsers(True)

                If Me.InvokeRequired Then
                    Dim d As New RefreshUserStatusDelegate(AddressOf RefreshUserStatus)
                    Me.Invoke(d, True)
                Else
                    RefreshUserStatus(True)
                End If
            End If
        Catch ex As System.Exception
            ' Any failure in the poll is reported in a message box, and polling continues on the
            ' next interval.
            MessageBox.Show(ex.Message, Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me._messageTimer.Enabled = True
        End Try
    End Sub

#End Region

#Region " Away Messages Management "

    ''' <summary>
    ''' Rebuilds the away-message combo from the AwayMessages object, which is loaded only on the
    ''' first call and reused afterwards. If several messages are marked default, the last one is
    ''' selected.
    ''' </summary>
    Private Sub RetrieveAwayMessages()
        Dim defaultMessage As Janus.Windows.EditControls.UIComboBoxItem = Nothing

        Me.AwayMessagesCombo.Items.Clear()

        If Me._awayMessages Is Nothing Then
            Me._awayMessages = New AwayMessages
            Me._awayMessages.Load()
        End If

        Dim item As Janus.Windows.EditControls.UIComboBoxItem
        For Each savedMessage As AwayMessage In Me._awayMessages.Messages
            item = Me.AwayMessagesCombo.Items.Add(savedMessage)
            If savedMessage.IsDefault Then
                item.Image = Graphics.Star
                defaultMessage = item
            Else
                item.Image = Graphics.AwayMessage
            End If
        Next

        If defaultMessage IsNot Nothing Then
            ' The selection is set before the checkbox is checked. When CheckedChanged fires, it
            ' already sees the default message and copies its text to CurrentUser.
            Me.AwayMessagesCombo.SelectedItem = defaultMessage
            Me.AwayMessagesCheckbox.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The editor works on the same AwayMessages instance. On OK the combo is rebuilt, so edits and
    ''' a new default show up.
    ''' </summary>
    Private Sub AwayMessagesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AwayMessagesButton.Click
        Dim awayMessagesEditor As New AwayMessagesEditor(Me._awayMessages)

        If awayMessagesEditor.ShowDialog() = DialogResult.OK Then
            RetrieveAwayMessages()
        End If
        awayMessagesEditor.Dispose()
    End Sub

    ''' <summary>
    ''' The combo is usable only while the box is checked. The selection logic is then rerun, so
    ''' unchecking clears the away message and checking applies the selected one.
    ''' </summary>
    Private Sub AwayMessagesCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AwayMessagesCheckbox.CheckedChanged
        Me.AwayMessagesCombo.Enabled = Me.AwayMessagesCheckbox.Checked
        AwayMessagesCombo_SelectedItemChanged(Nothing, New EventArgs)
    End Sub

    ''' <summary>
    ''' The result is an empty away message when the box is unchecked or nothing is selected, and
    ''' otherwise the selected AwayMessage's Message text.
    ''' </summary>
    Private Sub AwayMessagesCombo_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AwayMessagesCombo.SelectedItemChanged
        If Me.AwayMessagesCheckbox.Checked Then
            If Me.AwayMessagesCombo.SelectedItem Is Nothing Then
                CurrentUser.AwayMessage = ""
            Else
                CurrentUser.AwayMessage = CType(Me.AwayMessagesCombo.SelectedItem.Value, AwayMessage).Message
            End If
        Else
            CurrentUser.AwayMessage = ""
        End If

        'Tooltip will display full text in case of long message
        Me._awayMessagesComboTooltip.SetToolTip(Me.AwayMessagesCombo, Me.AwayMessagesCombo.Text)
    End Sub

#End Region

#Region " Hidden Users Management "

    ''' <summary>
    ''' Always starts from a new empty table, so a reconnect does not keep the previous user's
    ''' entries. With no row or a NULL column the table stays empty.
    ''' </summary>
    Private Sub RetrieveHiddenUsers()
        Me._hiddenUsers = New Hashtable()

        Dim sql As String = "SELECT HiddenUsers FROM DynaUsers WHERE UserGuid = @1"
        Dim dt As DataTable = Application.Database.GetDataTable(sql, Nothing, Nothing, Application.Security.CurrentUser.GUID)

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            If Not dt.Rows(0).IsNull("HiddenUsers") Then
                ' The column holds names separated by semicolons. For example, "ann;bob" adds the
                ' keys ann and bob. A name that appears twice makes Hashtable.Add throw
                ' ArgumentException.
                Dim hiddenUsers() As String = CType(dt.Rows(0)("HiddenUsers"), String).Split(";"c)
                For Each userName As String In hiddenUsers
                    Me._hiddenUsers.Add(userName, userName)
                Next
            End If
        End If
    End Sub

#End Region

#Region "Users Management"

    ''' <summary>
    ''' Recreates every item from _userManager.Users in collection order, and each item's Tag holds
    ''' its User, which the rest of the form reads back. With updateStatus False, items get only the
    ''' display name and keep their default visibility.
    ''' </summary>
    Private Sub RefreshUserList(Optional ByVal updateStatus As Boolean = True)
        ' We do not use Janus.Windows.ButtonBar.ButtonBarItemCollection.Clear()
        ' Otherwise we get a button bar flikering
        Dim items As Janus.Windows.ButtonBar.ButtonBarItemCollection = Me.UsersButtonBar.Groups(0).Items

        If updateStatus Then
            'Update menus status
            If Me._useHiddenUsers Then
                Me.CommandManager.Commands("UseCustomUserList").Checked = Janus.Windows.UI.InheritableBoolean.True
            Else
                Me.CommandManager.Commands("UseCustomUserList").Checked = Janus.Windows.UI.InheritableBoolean.False
            End If

            ' All three filter marks are cleared first, so exactly one is checked again by the
            ' Select below.
            Me.AllUsers1.Checked = Janus.Windows.UI.InheritableBoolean.False
            Me.OnlineUsers1.Checked = Janus.Windows.UI.InheritableBoolean.False
            Me.OfflineUsers1.Checked = Janus.Windows.UI.InheritableBoolean.False

            'Set groups title and icon
            Select Case Me._userListFilterMode
                Case Main.UserListFilterMode.AllUsers
                    Me.UsersButtonBar.Groups(0).Image = Graphics.Users
                    Me.UsersButtonBar.Groups(0).Text = Resources.GetText(52, "Common")
                    Me.AllUsers1.Checked = Janus.Windows.UI.InheritableBoolean.True
                Case Main.UserListFilterMode.OnlineUsers
                    Me.UsersButtonBar.Groups(0).Image = Graphics.OnlineUser
                    Me.UsersButtonBar.Groups(0).Text = Resources.GetText(53, "Common")
                    Me.OnlineUsers1.Checked = Janus.Windows.UI.InheritableBoolean.True
                Case Main.UserListFilterMode.OfflineUsers
                    Me.UsersButtonBar.Groups(0).Image = Graphics.OfflineUser
                    Me.UsersButtonBar.Groups(0).Text = Resources.GetText(54, "Common")
                    Me.OfflineUsers1.Checked = Janus.Windows.UI.InheritableBoolean.True
            End Select
        End If

        'Clear existing list before refresh
        items.Clear()

        'Refresh users list
        If Me._userManager IsNot Nothing Then
            For Each contact As User In Me._userManager.Users
                Dim item As New Janus.Windows.ButtonBar.ButtonBarItem(contact.DisplayName)
                item.Tag = contact

                If updateStatus Then
                    UpdateButtonBarUser(item, contact)
                End If

                items.Add(item)
            Next
        End If
    End Sub

    Private Sub RefreshUserStatus(ByVal displayNotifications As Boolean)
        ' The Static history lasts for the form's lifetime. It holds the ids of invitations and
        ' messages already notified, so a message still pending on the next tick gives no second
        ' popup. HandleNotifications empties it once no user has anything pending.
        Static notificationHistory As New ArrayList

        Dim notifiableUsers As New UsersCollection
        'Is at least one message to display
        Dim playMessageSound As Boolean
        Dim unreadMessages As Integer

        'Handle pending messages etc.
        For Each item As Janus.Windows.ButtonBar.ButtonBarItem In Me.UsersButtonBar.Groups(0).Items
            Dim contact As User = CType(item.Tag, User)

            'Handle messages
            If contact.PendingMessages.Count > 0 Then
                'Create conversations/multiChats
                Me._conversationManager.DispatchMessages(contact, notificationHistory, Form.ActiveForm, playMessageSound)

                'Check for unread messages/invitations
                If contact.PendingMessages.UserMessages.Count > 0 Then
                    'Add number of unread messages
                    unreadMessages = unreadMessages + contact.PendingMessages.UserMessages.Count
                    ' Only user messages add to the tray count. A contact with only invitations is
                    ' still listed for notification, so its invitation popups appear.
                    notifiableUsers.Add(contact)
                ElseIf contact.PendingMessages.Invitations.Count > 0 Then
                    notifiableUsers.Add(contact)
                End If
            End If

            UpdateButtonBarUser(item, contact)
        Next

        'Update notification icon
        UpdateNotifyIcon(unreadMessages)
        'Handle notification : play sounds, display popups etc.
        HandleNotifications(notifiableUsers, displayNotifications, notificationHistory, playMessageSound)

        ' Idle time from APIUtils is compared with the idle setting. Only Online becomes Idle, and
        ' only Idle returns to Online, so a status chosen from the menu is never changed here.
        If APIUtils.IdleTime >= CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerIdleTime), Integer) Then
            If CurrentUser.Status = User.UserStatus.Online Then
                SetUserStatus(User.UserStatus.Idle)
            End If
        Else
            If CurrentUser.Status = User.UserStatus.Idle Then
                SetUserStatus(User.UserStatus.Online)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sets one item's icon, text and boldness from its contact's unread messages, or from the
    ''' status picture when there are none. Visibility is then the hidden-users test combined with
    ''' the filter.
    ''' </summary>
    Private Sub UpdateButtonBarUser(ByVal item As Janus.Windows.ButtonBar.ButtonBarItem, _
                                    ByVal contact As User)
        Me.UsersButtonBar.SuspendLayout()

        ' Update user status icon (online, away, etc.) or pending messages icon
        If contact.PendingMessages.UserMessages.Count > 0 Then
            item.Image = Graphics.MessageSmall
            item.FormatStyle.FontBold = Janus.Windows.ButtonBar.TriState.True
            If contact.PendingMessages.UserMessages.Count > 1 Then
                item.Text = String.Format(Globalization.CultureInfo.CurrentCulture, Resources.GetText(37, "Common"), contact.DisplayName, contact.PendingMessages.UserMessages.Count)
            Else
                item.Text = String.Format(Globalization.CultureInfo.CurrentCulture, Resources.GetText(38, "Common"), contact.DisplayName)
            End If
        Else
            item.Image = contact.StatusPicture
            item.FormatStyle.FontBold = Janus.Windows.ButtonBar.TriState.False
            item.Text = contact.DisplayName
        End If

        ' Apply users filters
        Dim userOk As Boolean  ' User is in list or is not ignored
        ' AndAlso keeps _hiddenUsers from being read when the custom list is off. For example, in
        ' OnlineUsers mode a contact that is not hidden but is offline becomes invisible.
        If Me._useHiddenUsers AndAlso Me._hiddenUsers.Contains(contact.UserName) Then
            userOk = False
        Else
            userOk = True
        End If

        Select Case Me._userListFilterMode
            Case Main.UserListFilterMode.AllUsers
                item.Visible = userOk
            Case Main.UserListFilterMode.OnlineUsers
                item.Visible = userOk AndAlso contact.Online
            Case Main.UserListFilterMode.OfflineUsers
                item.Visible = userOk AndAlso Not contact.Online
        End Select

        Me.UsersButtonBar.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Only the first group, which holds the users, reacts. Each click moves to the next filter
    ''' mode and rebuilds the list with its title, icon and check marks.
    ''' </summary>
    Private Sub UsersButtonBar_GroupClick(ByVal sender As System.Object, ByVal e As Janus.Windows.ButtonBar.GroupEventArgs) Handles UsersButtonBar.GroupClick
        If e.Group.Index = 0 Then   ' Users
            ' Alternate users filter (all, online, offline)
            Select Case Me._userListFilterMode
                Case Main.UserListFilterMode.AllUsers
                    Me._userListFilterMode = Main.UserListFilterMode.OnlineUsers
                Case Main.UserListFilterMode.OnlineUsers
                    Me._userListFilterMode = Main.UserListFilterMode.OfflineUsers
                Case Main.UserListFilterMode.OfflineUsers
                    Me._userListFilterMode = Main.UserListFilterMode.AllUsers
            End Select

            RefreshUserList()
        End If
    End Sub

#End Region

#Region " Users Keyboard And Mouse Selection "

    <System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' On every key-down outside the command bar, this builds the list of visible items and
        ' moves focus to the users bar. The key is always passed on to the base class afterwards,
        ' so it still gets its normal handling.
        If Not Me.ActiveControl Is CommandBar AndAlso msg.Msg = APIUtils.WM_KEYDOWN Then
            'Select users buttonbar
            Dim list As New ArrayList
            For Each item As Janus.Windows.ButtonBar.ButtonBarItem In Me.UsersButtonBar.Groups(0).Items
                If item.Visible Then
                    list.Add(item)
                End If
            Next
            Me.UsersButtonBar.Select()

            Select Case keyData
                Case Keys.Up
                    ' With nothing selected, Up picks the last visible item and Down the first.
                    ' Otherwise the selection moves by one and stops at either end without
                    ' wrapping.
                    If Me.UsersButtonBar.SelectedItem Is Nothing Then
                        If list.Count > 0 Then
                            Me.UsersButtonBar.SelectedItem = CType(list.Item(list.Count - 1), Janus.Windows.ButtonBar.ButtonBarItem)
                            Me.UsersButtonBar.EnsureVisible(Me.UsersButtonBar.SelectedItem)
                        End If
                    Else
                        ' A selected item that is no longer visible gives index -1. Up then does
                        ' nothing, while Down moves to index 0, the first visible item.
                        Dim index As Integer = list.IndexOf(Me.UsersButtonBar.SelectedItem)
                        If index > 0 Then
                            index = index - 1
                            Me.UsersButtonBar.SelectedItem = CType(list.Item(index), Janus.Windows.ButtonBar.ButtonBarItem)
                            Me.UsersButtonBar.EnsureVisible(Me.UsersButtonBar.SelectedItem)
                        End If
                    End If
                Case Keys.Down
                    If Me.UsersButtonBar.SelectedItem Is Nothing Then
                        If list.Count > 0 Then
                            Me.UsersButtonBar.SelectedItem = CType(list.Item(0), Janus.Windows.ButtonBar.ButtonBarItem)
                            Me.UsersButtonBar.EnsureVisible(Me.UsersButtonBar.SelectedItem)
                        End If
                    Else
                        Dim index As Integer = list.IndexOf(Me.UsersButtonBar.SelectedItem)
                        If index < list.Count - 1 Then
                            index = index + 1
                            Me.UsersButtonBar.SelectedItem = CType(list.Item(index), Janus.Windows.ButtonBar.ButtonBarItem)
                            Me.UsersButtonBar.EnsureVisible(Me.UsersButtonBar.SelectedItem)
                        End If
                    End If

                Case Keys.Enter
                    If Not Me.UsersButtonBar.SelectedItem Is Nothing Then
                        InitiateConversation(CType(Me.UsersButtonBar.SelectedItem.Tag, User), False)
                    End If
                ' The Apps key opens the users context menu under the selected item rather than at
                ' the cursor.
                Case Keys.Apps
                    If Not Me.UsersButtonBar.SelectedItem Is Nothing Then
                        ShowUsersContextMenu(CType(Me.UsersButtonBar.SelectedItem.Tag, User), False)
                    End If
            End Select

        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function


    ' This timer is used to keep track of consecutives characters
    ' entered by the user with the keyboard.
    Private Sub _keyboardSelectionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _keyboardSelectionTimer.Tick
        ' Ends the type-ahead sequence, so the next character starts a new prefix.
        Me._keyboardSelectionTimer.Enabled = False
        Me._keyboardSelectionValue = String.Empty
    End Sub

    <System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        ' The Static pattern is built once and accepts a single word or whitespace character.
        ' Other characters leave the prefix unchanged but still restart the timer.
        Static selectionPattern As New System.Text.RegularExpressions.Regex("[\s\w]")

        'Reset timer
        Me._keyboardSelectionTimer.Enabled = False

        If Not Me.ActiveControl Is CommandBar AndAlso selectionPattern.IsMatch(charCode) Then
            'The user has just pressed a character and we need to add this character to a character string
            'then search the users list to see if one match the character string. Doing this, users search with characters
            'is possible using the keyboard if the user press character speed.
            Me._keyboardSelectionValue = Me._keyboardSelectionValue & charCode.ToString.ToLower(Globalization.CultureInfo.InvariantCulture)

            For Each item As Janus.Windows.ButtonBar.ButtonBarItem In Me.UsersButtonBar.Groups(0).Items
                If item.Visible Then
                    ' The first visible item in list order whose text starts with the prefix is
                    ' selected and scrolled into view. With no match the selection stays as it
                    ' was.
                    If item.Text.ToLower(Globalization.CultureInfo.InvariantCulture).StartsWith(Me._keyboardSelectionValue) Then
                        Me.UsersButtonBar.SelectedItem = item
                        Me.UsersButtonBar.EnsureVisible(Me.UsersButtonBar.SelectedItem)
                        Exit For
                    End If
                End If
            Next
        End If

        'Restart timer
        Me._keyboardSelectionTimer.Enabled = True

        Return MyBase.ProcessDialogChar(charCode)
    End Function

#End Region

#Region "User Status"

    ''' <summary>
    ''' CurrentUser.Status keeps the exact value passed, including Idle, which RefreshUserStatus
    ''' relies on to detect a return from idle. Only the picture, the label and the value written to
    ''' the database use Away in its place.
    ''' </summary>
    Private Sub SetUserStatus(ByVal userStatus As User.UserStatus)
        'Update user corresponding property
        CurrentUser.Status = userStatus

        Select Case userStatus
            Case User.UserStatus.Online
                Me.StatusPicture.Image = Graphics.OnlineUser
                Me.StatusLabel.Text = Resources.GetText(378, "Common")
            Case User.UserStatus.Away, User.UserStatus.Idle
                'Here we set the status as away if the status is idle
                userStatus = User.UserStatus.Away
                Me.StatusPicture.Image = Graphics.Away
                Me.StatusLabel.Text = Resources.GetText(379, "Common")
            Case User.UserStatus.DoNotDisturb
                Me.StatusPicture.Image = Graphics.DoNotDisturb
                Me.StatusLabel.Text = Resources.GetText(380, "Common")
            Case User.UserStatus.Unavailable
                Me.StatusPicture.Image = Graphics.Unavailable
                Me.StatusLabel.Text = Resources.GetText(381, "Common")
            Case User.UserStatus.Offline
                Me.StatusPicture.Image = Graphics.OfflineUser
                Me.StatusLabel.Text = Resources.GetText(382, "Common")
        End Select

        'Update database corresponding preoperty
        UpdateUserStatus(userStatus)
    End Sub

    ''' <summary>
    ''' Writes the status as its integer value to the current user's DynaUsers row. With no
    ''' connection nothing is written, which is why a status set during ConnectionClosed reaches
    ''' only the UI.
    ''' </summary>
    Private Shared Sub UpdateUserStatus(ByVal s As User.UserStatus)
        If Not Application.Database.Connection Is Nothing Then
            Application.Database.ExecuteNonQuery("UPDATE DynaUsers SET MessengerStatus = @1 WHERE UserGuid = @2", Nothing, CType(s, Integer), Application.Security.CurrentUser.GUID)
        End If
    End Sub

    Private Sub StatusPicture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusPicture.Click
        ' The Static menu is built once, on the first click, with five commands whose Tag holds
        ' the status they set. Idle is never offered.
        Static statusPopupMenu As Tordezo.Common.Components.ContextMenu

        If statusPopupMenu Is Nothing Then
            statusPopupMenu = New Tordezo.Common.Components.ContextMenu
            statusPopupMenu.Commands.Add(CreateStatusCommand(User.UserStatus.Online))
            statusPopupMenu.Commands.Add(CreateStatusCommand(User.UserStatus.Away))
            statusPopupMenu.Commands.Add(CreateStatusCommand(User.UserStatus.DoNotDisturb))
            statusPopupMenu.Commands.Add(CreateStatusCommand(User.UserStatus.Unavailable))
            statusPopupMenu.Commands.Add(CreateStatusCommand(User.UserStatus.Offline))
        End If

        Dim menuLocation As Point
        menuLocation = Me.StatusPicture.Location
        ' The menu is placed 8 pixels below the status picture. The point is converted to screen
        ' coordinates through ButtonBarContainerControl2.
        menuLocation.Offset(0, Me.StatusPicture.Height + 8)
        menuLocation = Me.ButtonBarContainerControl2.PointToScreen(menuLocation)
        Dim theCommand As Janus.Windows.UI.CommandBars.UICommand = statusPopupMenu.Show(menuLocation)

        ' Show returns Nothing when the menu is dismissed, and in that case the status stays
        ' unchanged.
        If Not theCommand Is Nothing Then
            SetUserStatus(CType(theCommand.Tag, User.UserStatus))
        End If
    End Sub

    Private Sub StatusLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusLabel.Click
        ' Clicking the status label or its background opens the same status menu.
        StatusPicture_Click(sender, e)
    End Sub

    Private Sub StatusBackgroundLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBackgroundLabel.Click
        StatusPicture_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Builds a menu command with the status's image, key and caption, and stores the status in Tag
    ''' for StatusPicture_Click to read back. A status not listed, such as Idle, gives a command
    ''' with only its Tag set.
    ''' </summary>
    Private Shared Function CreateStatusCommand(ByVal userStatus As User.UserStatus) As Janus.Windows.UI.CommandBars.UICommand
        Dim command As New Janus.Windows.UI.CommandBars.UICommand()

        Select Case userStatus
            Case User.UserStatus.Online
                command.Image = Graphics.OnlineUser
                command.Key = "online"
                command.Text = Resources.GetText(378, "Common")
            Case User.UserStatus.Away
                command.Image = Graphics.Away
                command.Key = "away"
                command.Text = Resources.GetText(379, "Common")
            Case User.UserStatus.DoNotDisturb
                command.Image = Graphics.DoNotDisturb
                command.Key = "donotdisturb"
                command.Text = Resources.GetText(380, "Common")
            Case User.UserStatus.Unavailable
                command.Image = Graphics.Unavailable
                command.Key = "unavailable"
                command.Text = Resources.GetText(381, "Common")
            Case User.UserStatus.Offline
                command.Image = Graphics.OfflineUser
                command.Key = "offline"
                command.Text = Resources.GetText(382, "Common")
        End Select

        command.Tag = userStatus

        Return command
    End Function

#End Region

#Region "Select Avatar"

    ''' <summary>
    ''' Loads the stored avatar bytes into the picture, or shows the default picture when the column
    ''' is NULL. When no row comes back, the current image is left as it is.
    ''' </summary>
    Private Sub RetrieveAvatar()
        Dim dt As DataTable = Application.Database.GetDataTable("SELECT Avatar FROM DynaUsers WHERE UserGuid = @1", Nothing, Nothing, Application.Security.CurrentUser.GUID)

        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            If dt.Rows(0).IsNull("Avatar") Then
                Me.UserPicture.Image = Graphics.User
            Else
                Dim stream As New IO.MemoryStream(CType(dt.Rows(0)("Avatar"), Byte()))
                Me.UserPicture.Image = Image.FromStream(stream)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose an image file, shrinks it to fit the stored avatar size, shows it,
    ''' saves it to the current user's row, and on success sends it to every online contact.
    ''' </summary>
    Private Sub SelectAvatar()
        Dim browseDialog As New OpenFileDialog
        Dim newImage As Image
        Dim sourceImage As Image
        Dim newStream As IO.MemoryStream
        Dim myCallBack As Image.GetThumbnailImageAbort

        'We create the openfiledialog
        browseDialog.Title = Resources.GetText(388, "Common")
        ' Three filters: all supported types, raster types and metafiles. Their labels come from
        ' resources 389 to 391.
        browseDialog.Filter = String.Format(Globalization.CultureInfo.CurrentCulture, "{0}(*.bmp,*.gif,*.jpg,*.jpeg,*.png,*.ico,*.emf,*.wmf)|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico;*.emf;*.wmf|{1}(*.bmp,*.gif,*.jpg,*.jpeg,*.png,*.ico)|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico|{2}(*.emf,*.wmf)|*.emf;*.wmf", Resources.GetText(389, "Common"), Resources.GetText(390, "Common"), Resources.GetText(391, "Common"))
        'And if we press "OK" in the dialog then...
        If browseDialog.ShowDialog = DialogResult.OK Then
            'We create the stream that we will use to store the image
            newStream = New IO.MemoryStream
            ' GetThumbnailImage requires an abort callback. ThumbnailImageAbort returns False, so
            ' the thumbnail is never aborted.
            myCallBack = New Image.GetThumbnailImageAbort(AddressOf ThumbnailImageAbort)
            Try
                'We load in memory the image
                sourceImage = Image.FromFile(browseDialog.FileName)
            Catch ex As Exception
                MessageBox.Show(Resources.GetText(392, "Common"), Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try
            'If the size is bigger than 48x48 we resize it as we can only store 48x48 images
            If (sourceImage.Height > 48 Or sourceImage.Width > 48) And Not Application.Utils.UtilsObject.KeyControlIsDown Then
                newImage = sourceImage.GetThumbnailImage(48, 48, myCallBack, IntPtr.Zero)
            Else
                newImage = sourceImage
            End If
            Try
                'We save the image to the stream (icons are stored as png)
                If sourceImage.RawFormat.Equals(Imaging.ImageFormat.Icon) Then
                    newImage.Save(newStream, Imaging.ImageFormat.Png)
                Else
                    newImage.Save(newStream, sourceImage.RawFormat)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.ToString, Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                newImage.Dispose()
                sourceImage.Dispose()
                Exit Sub
            End Try
            'We release the images
            newImage.Dispose()
            sourceImage.Dispose()

            ' The stream is rewound after saving. Without this, Image.FromStream and the later
            ' ToArray-based save would start reading at the end of the data.
            newStream.Position = 0
            Me.UserPicture.Image = Image.FromStream(newStream)
            If SaveAvatar(newStream) Then
                For Each contact As User In Me._userManager.Users
                    If contact.Online Then
                        contact.SendAvatar()
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the stream's bytes as a binary parameter to the current user's Avatar column and
    ''' returns the result of ExecuteNonQuery. With no connection no Return runs, so the result is
    ''' False.
    ''' </summary>
    Private Shared Function SaveAvatar(ByVal stream As IO.MemoryStream) As Boolean
        If Not Application.Database.Connection Is Nothing Then
            With Application.Database
                Dim cmd As IDbCommand = .Connection.CreateCommand
                cmd.CommandText = "UPDATE DynaUsers SET Avatar = @1 WHERE UserGuid = @2"
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add(.GetNewParameterObject("@1", stream.ToArray, DbType.Binary))
                cmd.Parameters.Add(.GetNewParameterObject("@2", Application.Security.CurrentUser.GUID))
                Return .ExecuteNonQuery(cmd)
            End With
        End If
    End Function

    Private Function ThumbnailImageAbort() As Boolean
        Return False
    End Function

    Private Sub UserPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserPicture.Click
        SelectAvatar()
    End Sub

#End Region

#Region " Menu State "

    ''' <summary>
    ''' Enables or shows the File and Tools commands according to whether a connection exists.
    ''' Changing user also needs more than one user, and purging history needs a power user.
    ''' </summary>
    Private Sub SetMenuState()
        Dim valueIsEnabled As Boolean = Not (Application.Database.Connection Is Nothing)
        Dim value As Janus.Windows.UI.InheritableBoolean

        If valueIsEnabled Then
            value = Janus.Windows.UI.InheritableBoolean.[True]
        Else
            value = Janus.Windows.UI.InheritableBoolean.[False]
        End If

        With Me.CommandManager.Commands

            'File.CloseDatabase: enabled if user is logged on
            .Item("FileCloseDatabase").Enabled = value

            'File.ChangeUser: enabled if user is logged on and if there's more than 1 user
            If valueIsEnabled AndAlso Application.Security.UserCount > 1 Then
                .Item("FileChangeUser").Enabled = value
            Else
                .Item("FileChangeUser").Enabled = Janus.Windows.UI.InheritableBoolean.[False]
            End If

            'Tools.PurgeHistory
            If (value = Janus.Windows.UI.InheritableBoolean.[True]) AndAlso Application.Security.CurrentUser.PowerUser Then
                .Item("PurgeHistory").Visible = value
            Else
                .Item("PurgeHistory").Visible = Janus.Windows.UI.InheritableBoolean.False
            End If

        End With
    End Sub

#End Region

#Region "Conversation History"
    ''' <summary>
    ''' Opens the history for the selected contact and then clears the selection.
    ''' </summary>
    Private Sub ShowHistory()
        Dim contact As User = CType(UsersButtonBar.SelectedItem.Tag, User)
        Dim historyForm As New ConversationHistory()
        historyForm.Display(contact.UserName, contact.DisplayName)
        UsersButtonBar.SelectedItem = Nothing
    End Sub
#End Region

#Region "Send Broadcast Message"
    ''' <summary>
    ''' Passes the selected contact, or Nothing when none is selected, together with all users, to
    ''' the broadcast form. The selection is cleared afterwards.
    ''' </summary>
    Private Sub SendBroadcast()
        Dim contact As User
        If UsersButtonBar.SelectedItem Is Nothing Then
            contact = Nothing
        Else
            contact = CType(UsersButtonBar.SelectedItem.Tag, User)
        End If
        Dim broadcastForm As New Broadcast()
        broadcastForm.Display(contact, Me._userManager.Users)
        UsersButtonBar.SelectedItem = Nothing
    End Sub
#End Region

#Region " Notifications "

    ''' <summary>
    ''' Shows the unread-message icon and adds a count line to the tooltip when messages are
    ''' waiting. For example, 3 unread gives the caption, a new line, and resource 39 formatted with
    ''' 3. Exactly 1 uses resource 40.
    ''' </summary>
    Private Sub UpdateNotifyIcon(ByVal unreadMessages As Integer)
        Dim previousIcon As Icon = Me.NotifyIcon.Icon
        Me.NotifyIcon.Text = Me.Text

        If unreadMessages > 0 Then
            Me.NotifyIcon.Icon = GetNotifyUnreadMessageIcon()
            If unreadMessages > 1 Then
                Me.NotifyIcon.Text = Me.NotifyIcon.Text & Environment.NewLine & String.Format(Globalization.CultureInfo.CurrentCulture, Resources.GetText(39, "Common"), unreadMessages)
            Else
                Me.NotifyIcon.Text = Me.NotifyIcon.Text & Environment.NewLine & Resources.GetText(40, "Common")
            End If
        Else
            Me.NotifyIcon.Icon = GetNotifyIcon()
        End If

        ' A new Icon object is created on every call, so the previous one is disposed to release
        ' its handle. The form's own Icon is never disposed because other forms share it.
        If previousIcon IsNot Nothing AndAlso previousIcon IsNot Me.Icon Then
            previousIcon.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Uses the icon file named in the registry when the value is set and the file exists.
    ''' Otherwise it falls back to the "app.ico" resource, which is found through the namespace of
    ''' this form's type.
    ''' </summary>
    Private Function GetNotifyIcon() As Icon
        Dim fileName As String = CType(Foundation.Instances.Registry.GetValue(Registry.Location.CurrentUser, "Messenger\", "NotifyIcon", ""), String)

        If fileName = "" Then
            Return New Icon(Me.GetType, "app.ico")
        Else
            If IO.File.Exists(fileName) Then
                Return New Icon(fileName)
            Else
                Return New Icon(Me.GetType, "app.ico")
            End If
        End If
    End Function

    ''' <summary>
    ''' Works like GetNotifyIcon, with the NotifyUnreadMessageIcon value and the
    ''' "unreadmessages.ico" resource as the fallback.
    ''' </summary>
    Private Function GetNotifyUnreadMessageIcon() As Icon
        Dim fileName As String = CType(Foundation.Instances.Registry.GetValue(Registry.Location.CurrentUser, "Messenger\", "NotifyUnreadMessageIcon", ""), String)

        If fileName = "" Then
            Return New Icon(Me.GetType, "unreadmessages.ico")
        Else
            If IO.File.Exists(fileName) Then
                Return New Icon(fileName)
            Else
                Return New Icon(Me.GetType, "unreadmessages.ico")
            End If
        End If
    End Function

    ''' <summary>
    ''' Runs after each status pass. It plays at most one invitation sound and at most one message
    ''' sound per call, opens one popup for each newly seen invitation, and reacts once per contact
    ''' with new unread messages as the new-message setting says.
    ''' </summary>
    Private Sub HandleNotifications(ByVal users As UsersCollection, ByVal displayNotifications As Boolean, ByVal notificationHistory As ArrayList, ByVal playMessageSound As Boolean)
        Dim messageSoundFile As String
        Dim playInvitationSound As Boolean = True
        Dim invitationSoundFile As String

        messageSoundFile = CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerMessageSound), String)
        invitationSoundFile = CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerInvitationSound), String)

        ' The flag is inverted here. If it arrives True, the message sound plays now and later
        ' contacts play none. If it arrives False, the first contact with a newly seen message
        ' plays it below.
        If playMessageSound Then
            If messageSoundFile <> "" Then Common.Utils.PlaySound(messageSoundFile)
            playMessageSound = False
        Else
            playMessageSound = True
        End If

        If users.Count() = 0 Then
            ' Once no user has anything pending, the history is emptied, so it only holds ids of
            ' items still waiting.
            notificationHistory.Clear()
        Else
            Dim displayPopup As Boolean
            For Each contact As User In users
                displayPopup = False

                'Handle invitations
                For Each invitation As Message In contact.PendingMessages.Invitations
                    ' Only invitation ids not yet in the history cause a popup. All of the
                    ' contact's invitations are then cleared, including ones notified earlier.
                    If Not notificationHistory.Contains(invitation.Id) Then
                        If playInvitationSound AndAlso invitationSoundFile <> "" Then
                            Common.Utils.PlaySound(invitationSoundFile)
                            playInvitationSound = False
                        End If
                        notificationHistory.Add(invitation.Id)
                        Dim popup As New NotificationPopup(contact)
                        AddHandler popup.Closed, AddressOf HandlePopupClosed
                        popup.ShowInvitation(invitation)
                    End If
                Next
                contact.PendingMessages.Invitations.Clear()

                'Handle unread messages
                For Each unreadMessage As Message In contact.PendingMessages.UserMessages
                    ' A contact triggers the reaction below only when at least one of its unread
                    ' message ids is new to the history.
                    If Not notificationHistory.Contains(unreadMessage.Id) Then
                        notificationHistory.Add(unreadMessage.Id)
                        displayPopup = True
                    End If
                Next

                If displayPopup Then
                    If playMessageSound AndAlso messageSoundFile <> "" Then
                        Common.Utils.PlaySound(messageSoundFile)
                        playMessageSound = False
                    End If
                    ' The sound plays whatever displayNotifications is, but windows and popups
                    ' appear only when the caller asked for notifications. AlwaysUseMessengerBox
                    ' and DoNotShowPopup do nothing here.
                    If displayNotifications Then
                        Select Case CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerNewMessageNotification), Integer)
                            Case DisplayNotificationsOptions.AlwaysUseMessengerBox
                            Case DisplayNotificationsOptions.BestCompact
                                ' InitiateConversation calls RefreshUserStatus(False) again. That
                                ' nested pass shares the history and opens nothing further.
                                InitiateConversation(contact, False)
                            Case DisplayNotificationsOptions.BestMaximized
                                ' BestMaximized passes True as the ShowMinimized argument, while
                                ' BestCompact passes False.
                                InitiateConversation(contact, True)
                            Case DisplayNotificationsOptions.DoNotShowPopup
                            Case DisplayNotificationsOptions.ShowPopup
                                Dim popup As New NotificationPopup(contact)
                                AddHandler popup.Closed, AddressOf HandlePopupClosed
                                popup.ShowMessageNotification()
                        End Select
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Called whenever a conversation opens or closes. It uses the in-conversation delay while at
    ''' least one conversation exists and the normal delay otherwise, both read as milliseconds.
    ''' </summary>
    Private Sub UpdateMessageTimerDelay()
        If Me._conversationManager.Conversations.Count > 0 Then
            'At least one conversation is opened, thus we retrieve messages very quickly
            Me._messageTimer.Interval = CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerTimerInConversationDelay), Double)
        Else
            'No conversation is opened, thus we retrieve messages less frequently 
            Me._messageTimer.Interval = CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerTimerDelay), Double)
        End If
    End Sub

#End Region

#Region " Conversations Management"

    ''' <summary>
    ''' After the manager opens the window, a status pass runs without popups so the item icons
    ''' match, and the button bar selection is cleared.
    ''' </summary>
    Private Sub InitiateConversation(ByVal contact As User, ByVal ShowMinimized As Boolean)
        'Open a new conversation/multichat
        Me._conversationManager.InitiateConversation(contact, ShowMinimized)
        'Update user status : when a conversation window is open, an open icon is displayed
        ' and we must check for pending messages in order to close window gracefully
        RefreshUserStatus(False)
        'Deselect selected user
        UsersButtonBar.SelectedItem = Nothing
    End Sub

#End Region

#Region " Online Notification Management "

    ''' <summary>
    ''' Shows an online popup that has no message. If the user accepts it, HandlePopupClosed opens a
    ''' plain conversation.
    ''' </summary>
    Private Sub DisplayOnlineNotification(ByVal contact As User)
        Dim popup As New NotificationPopup(contact)
        AddHandler popup.Closed, AddressOf HandlePopupClosed
        popup.ShowOnlineNotification()
    End Sub

#End Region

#Region " Notification Popup Management "
    ''' <summary>
    ''' Every popup's Closed event ends up here, and the popup is disposed on every path. When
    ''' accepted, a popup without a message opens a conversation, and one with a message joins or
    ''' starts a multichat session. When refused, a message-bearing popup sends a decline for its
    ''' session.
    ''' </summary>
    Private Sub HandlePopupClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim popup As NotificationPopup = CType(sender, NotificationPopup)
        'Did the user asked to open the conversation window
        If popup.Result Then
            If popup.Message Is Nothing Then
                'The user just wants to start a conversation
                InitiateConversation(popup.User, False)
            Else
                'The recipient asked a conversation with the user
                If _conversationManager.TerminatedMultiChatSessions.Contains(popup.Message.SessionId) Then
                    MessageBox.Show(Resources.GetText(367, "Common"), Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf _conversationManager.MultiChatSessions.Contains(popup.Message.SessionId) Then
                    'The popup comes from a multichat open the multichat window and transfert the message to the multichat window for it to be processed
                    _conversationManager.MultiChatSessions(popup.Message.SessionId).ReceiveMessage(popup.User, popup.Message)
                Else
                    _conversationManager.InitiateMultiChatSession(popup.User, popup.Message)
                End If
            End If
        Else
            'Check if the recipient asked a conversation with the user
            If popup.Message IsNot Nothing Then
                'User do not want to chat with the sender we send him a decline
                popup.User.SendDecline(popup.Message.SessionId)
            End If
        End If
        popup.Dispose()
    End Sub
#End Region

#Region "Context Menu"

    ''' <summary>
    ''' Sets which context commands apply to this contact before showing the menu. Broadcast is
    ''' visible only when the AllowMessengerBroadcast config value, default True, allows it and the
    ''' user holds the broadcast permission.
    ''' </summary>
    Private Sub ShowUsersContextMenu(ByVal contact As User, ByVal UseCursorPosition As Boolean)
        If contact.Email = "" Then
            Me.SendEmail.Enabled = Janus.Windows.UI.InheritableBoolean.False
        Else
            Me.SendEmail.Enabled = Janus.Windows.UI.InheritableBoolean.True
        End If

        'Allow broadcast message
        Dim allowBroadcast As Boolean = CType(Application.Config.GetProperty("AllowMessengerBroadcast", True), Boolean)
        If allowBroadcast Then
            If Application.Security.CheckSystemAccess(Application.Security.PERMISSION_MESSENGER_BROADCAST_GUID, "") Then
                Me.Broadcast.Visible = Janus.Windows.UI.InheritableBoolean.True
            Else
                Me.Broadcast.Visible = Janus.Windows.UI.InheritableBoolean.False
            End If
        Else
            Me.Broadcast.Visible = Janus.Windows.UI.InheritableBoolean.False
        End If

        If UseCursorPosition Then
            Me.UsersContextMenu.Show(Me.UsersButtonBar)
        Else
            ' Without the cursor position, the menu opens at the bottom-left corner of the
            ' selected item. This needs a selection, and the Apps key path checks for one.
            Me.UsersContextMenu.Show(Me.UsersButtonBar, New Point(Me.UsersButtonBar.SelectedItem.Bounds.X, Me.UsersButtonBar.SelectedItem.Bounds.Bottom))
        End If
    End Sub

    Private Sub UsersButtonBar_ItemClick(ByVal sender As Object, ByVal e As Janus.Windows.ButtonBar.ItemEventArgs) Handles UsersButtonBar.ItemClick
        ' Clicking a user item opens a conversation with that user.
        InitiateConversation(CType(e.Item.Tag, User), False)
    End Sub

    Private Sub UsersButtonBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UsersButtonBar.MouseDown
        ' A left click on empty space clears the selection.
        If e.Button = MouseButtons.Left Then
            Dim item As Janus.Windows.ButtonBar.ButtonBarItem = Me.UsersButtonBar.GetItemFromPoint(e.X, e.Y)
            If item Is Nothing Then
                Me.UsersButtonBar.SelectedItem = Nothing
            End If
        End If
    End Sub

    Private Sub UsersButtonBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UsersButtonBar.MouseUp
        'Select item from mouse location
        If e.Button = MouseButtons.Right Then
            Dim item As Janus.Windows.ButtonBar.ButtonBarItem = Me.UsersButtonBar.GetItemFromPoint(e.X, e.Y)
            If Not item Is Nothing Then
                Me.UsersButtonBar.SelectedItem = item
                Dim contact As User = CType(item.Tag, User)
                ShowUsersContextMenu(contact, True)
            End If
        End If
    End Sub

#End Region

#Region " Conversation Events Handlers "

    Private Sub _conversationManager_ConversationOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles _conversationManager.ConversationOpened
        UpdateMessageTimerDelay()
    End Sub

    Private Sub _conversationManager_ConversationClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles _conversationManager.ConversationClosed
        UpdateMessageTimerDelay()
    End Sub

#End Region

#Region " User Manager Events Handlers "

    ''' <summary>
    ''' Reacts only when a user becomes Online. The popup is posted to the UI thread when the event
    ''' arrives on another thread. The online sound plays on the raising thread even when the popup
    ''' setting is off.
    ''' </summary>
    Private Sub _userManager_OnlineStatusChanged(ByVal sender As Object, ByVal e As UserEventArgs) Handles _userManager.OnlineStatusChanged
        If e.User.Status = User.UserStatus.Online Then
            Dim messageSoundFile As String
            If CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerShowOnlineNotification), Boolean) = True Then
                If Me.InvokeRequired Then
                    Dim d As New DisplayOnlineNotificationDelegate(AddressOf DisplayOnlineNotification)
                    Me.BeginInvoke(d, e.User)
                Else
                    DisplayOnlineNotification(e.User)
                End If
            End If
            messageSoundFile = CType(Application.Settings.GetSetting(RalleRix.DalbeDor.dasMessengerOnlineSound), String)
            If messageSoundFile <> "" Then Common.Utils.PlaySound(messageSoundFile)
        End If
    End Sub

#End Region

#Region " Mouse Wheel Messages "

    ' Request to show the running instance
    Private Const WM_SETINSTANCECALL As Integer = 1041
    ' Mouse wheel scroll (MS_WHEEL)
    Private Const WM_WHEELSCROLL As Integer = 1052
    ' System is requesting to close the program. (Examples: log off / shutdown)
    Private Const WM_QUERYENDSESSION As Integer = 17
    ' The session is ending
    Private Const WM_ENDSESSION As Integer = 22

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case WM_SETINSTANCECALL 'Start up mutli instance
                Me.Show()
                Me.Activate()
                MyBase.WndProc(m)
            Case WM_WHEELSCROLL
                MyBase.WndProc(m)
                ' After normal processing, the wheel message result is set to 1.
                m.Result = New System.IntPtr(1)
            Case WM_QUERYENDSESSION, WM_ENDSESSION
                'In case of system shutdown
                Me._allowClose = True
                MyBase.WndProc(m)
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' A language change rebuilds the items so group titles and texts use the new resources. A
    ''' status pass then restores pending-message texts and icons without raising popups.
    ''' </summary>
    Private Sub Main_RefreshLanguageEvent(ByVal onLanguageChange As Boolean) Handles MyBase.RefreshLanguageEvent
        'Refresh users listview (i.e. refresh users status)
        RefreshUserList()
        'Refresh users list statusbar
        RefreshUserStatus(False)
    End Sub

End Class
