Partial Class Main
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileOpenDatabase1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileCloseDatabase1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileChangeUser1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileWelcome1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator5 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileExit1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents File As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileOpenDatabase As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileCloseDatabase As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileChangeUser As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileWelcome As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FileExit As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator6 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator7 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator8 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator9 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator10 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator12 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator13 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator14 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents File1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents CommandBar As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents StatusBar As Janus.Windows.UI.StatusBar.UIStatusBar
    Friend WithEvents ButtonBarContainerControl1 As Janus.Windows.ButtonBar.ButtonBarContainerControl
    Friend WithEvents ButtonBarContainerControl2 As Janus.Windows.ButtonBar.ButtonBarContainerControl
    Friend WithEvents MeButtonBar As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents UsersButtonBar As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents OpenTordezoMessenger As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Tools As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ToolsOptions As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Tools1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ToolsOptions1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents NotifyIcon As Tordezo.Common.Components.NotifyIcon
    Friend WithEvents UsersContextMenu As Janus.Windows.UI.CommandBars.UIContextMenu
    Friend WithEvents History As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents SendEmail As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Broadcast As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Message As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Message1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Broadcast1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator16 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents History1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents SendEmail1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TrayContextMenu As Tordezo.Common.Components.ContextMenu
    Friend WithEvents UserPicture As System.Windows.Forms.PictureBox
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents PurgeHistory As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents PurgeHistory1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator15 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents MultiChat As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents MultiChat1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents StatusPicture As System.Windows.Forms.PictureBox
    Friend WithEvents StatusBackgroundLabel As System.Windows.Forms.Label
    Friend WithEvents Users1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents AllUsers As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents OnlineUsers As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents OfflineUsers As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents AllUsers1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents OnlineUsers1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents OfflineUsers1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents View As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator17 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UseCustomUserList As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CustomUserList As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CustomUserList1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UseCustomUserList1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Broadcast2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Help As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Help1 As Janus.Windows.UI.CommandBars.UICommand

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ButtonBarGroup2 As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup()
        Dim UIStatusBarPanel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim ButtonBarGroup1 As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.ButtonBarContainerControl2 = New Janus.Windows.ButtonBar.ButtonBarContainerControl()
        Me.AwayMessagesButton = New Janus.Windows.EditControls.UIButton()
        Me.AwayMessagesCheckbox = New Janus.Windows.EditControls.UICheckBox()
        Me.AwayMessagesCombo = New Janus.Windows.EditControls.UIComboBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.StatusPicture = New System.Windows.Forms.PictureBox()
        Me.UserPicture = New System.Windows.Forms.PictureBox()
        Me.UserNameLabel = New System.Windows.Forms.Label()
        Me.StatusBackgroundLabel = New System.Windows.Forms.Label()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.CommandBar = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.File1 = New Janus.Windows.UI.CommandBars.UICommand("File")
        Me.Users1 = New Janus.Windows.UI.CommandBars.UICommand("View")
        Me.Tools1 = New Janus.Windows.UI.CommandBars.UICommand("Tools")
        Me.Help1 = New Janus.Windows.UI.CommandBars.UICommand("Help")
        Me.File = New Janus.Windows.UI.CommandBars.UICommand("File")
        Me.FileOpenDatabase1 = New Janus.Windows.UI.CommandBars.UICommand("FileOpenDatabase")
        Me.FileCloseDatabase1 = New Janus.Windows.UI.CommandBars.UICommand("FileCloseDatabase")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.FileChangeUser1 = New Janus.Windows.UI.CommandBars.UICommand("FileChangeUser")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.FileWelcome1 = New Janus.Windows.UI.CommandBars.UICommand("FileWelcome")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.FileExit1 = New Janus.Windows.UI.CommandBars.UICommand("FileExit")
        Me.FileOpenDatabase = New Janus.Windows.UI.CommandBars.UICommand("FileOpenDatabase")
        Me.FileCloseDatabase = New Janus.Windows.UI.CommandBars.UICommand("FileCloseDatabase")
        Me.FileChangeUser = New Janus.Windows.UI.CommandBars.UICommand("FileChangeUser")
        Me.FileWelcome = New Janus.Windows.UI.CommandBars.UICommand("FileWelcome")
        Me.FileExit = New Janus.Windows.UI.CommandBars.UICommand("FileExit")
        Me.OpenTordezoMessenger = New Janus.Windows.UI.CommandBars.UICommand("OpenTordezoMessenger")
        Me.Tools = New Janus.Windows.UI.CommandBars.UICommand("Tools")
        Me.CustomUserList1 = New Janus.Windows.UI.CommandBars.UICommand("CustomUserList")
        Me.Broadcast2 = New Janus.Windows.UI.CommandBars.UICommand("Broadcast")
        Me.MultiChat1 = New Janus.Windows.UI.CommandBars.UICommand("MultiChat")
        Me.PurgeHistory1 = New Janus.Windows.UI.CommandBars.UICommand("PurgeHistory")
        Me.Separator15 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ToolsOptions1 = New Janus.Windows.UI.CommandBars.UICommand("ToolsOptions")
        Me.ToolsOptions = New Janus.Windows.UI.CommandBars.UICommand("ToolsOptions")
        Me.History = New Janus.Windows.UI.CommandBars.UICommand("History")
        Me.SendEmail = New Janus.Windows.UI.CommandBars.UICommand("SendEmail")
        Me.Broadcast = New Janus.Windows.UI.CommandBars.UICommand("Broadcast")
        Me.Message = New Janus.Windows.UI.CommandBars.UICommand("Message")
        Me.PurgeHistory = New Janus.Windows.UI.CommandBars.UICommand("PurgeHistory")
        Me.MultiChat = New Janus.Windows.UI.CommandBars.UICommand("MultiChat")
        Me.View = New Janus.Windows.UI.CommandBars.UICommand("View")
        Me.AllUsers1 = New Janus.Windows.UI.CommandBars.UICommand("AllUsers")
        Me.OnlineUsers1 = New Janus.Windows.UI.CommandBars.UICommand("OnlineUsers")
        Me.OfflineUsers1 = New Janus.Windows.UI.CommandBars.UICommand("OfflineUsers")
        Me.Separator17 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.UseCustomUserList1 = New Janus.Windows.UI.CommandBars.UICommand("UseCustomUserList")
        Me.AllUsers = New Janus.Windows.UI.CommandBars.UICommand("AllUsers")
        Me.OnlineUsers = New Janus.Windows.UI.CommandBars.UICommand("OnlineUsers")
        Me.OfflineUsers = New Janus.Windows.UI.CommandBars.UICommand("OfflineUsers")
        Me.UseCustomUserList = New Janus.Windows.UI.CommandBars.UICommand("UseCustomUserList")
        Me.CustomUserList = New Janus.Windows.UI.CommandBars.UICommand("CustomUserList")
        Me.Help = New Janus.Windows.UI.CommandBars.UICommand("Help")
        Me.UsersContextMenu = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.Message1 = New Janus.Windows.UI.CommandBars.UICommand("Message")
        Me.SendEmail1 = New Janus.Windows.UI.CommandBars.UICommand("SendEmail")
        Me.Broadcast1 = New Janus.Windows.UI.CommandBars.UICommand("Broadcast")
        Me.Separator16 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.History1 = New Janus.Windows.UI.CommandBars.UICommand("History")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.UsersButtonBar = New Janus.Windows.ButtonBar.ButtonBar()
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator9 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator10 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator11 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator12 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator13 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator14 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.StatusBar = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.ButtonBarContainerControl1 = New Janus.Windows.ButtonBar.ButtonBarContainerControl()
        Me.MeButtonBar = New Janus.Windows.ButtonBar.ButtonBar()
        Me.NotifyIcon = New Tordezo.Common.Components.NotifyIcon(Me.components)
        Me.TrayContextMenu = New Tordezo.Common.Components.ContextMenu()
        Me.Help11 = New Janus.Windows.UI.CommandBars.UICommand("Help1")
        Me.Help12 = New Janus.Windows.UI.CommandBars.UICommand("Help1")
        Me.ButtonBarContainerControl2.SuspendLayout()
        CType(Me.StatusPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CommandBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsersContextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.UsersButtonBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MeButtonBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MeButtonBar.SuspendLayout()
        CType(Me.TrayContextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonBarContainerControl2
        '
        Me.ButtonBarContainerControl2.Controls.Add(Me.AwayMessagesButton)
        Me.ButtonBarContainerControl2.Controls.Add(Me.AwayMessagesCheckbox)
        Me.ButtonBarContainerControl2.Controls.Add(Me.AwayMessagesCombo)
        Me.ButtonBarContainerControl2.Controls.Add(Me.StatusLabel)
        Me.ButtonBarContainerControl2.Controls.Add(Me.StatusPicture)
        Me.ButtonBarContainerControl2.Controls.Add(Me.UserPicture)
        Me.ButtonBarContainerControl2.Controls.Add(Me.UserNameLabel)
        Me.ButtonBarContainerControl2.Controls.Add(Me.StatusBackgroundLabel)
        Me.ButtonBarContainerControl2.Location = New System.Drawing.Point(1, 23)
        Me.ButtonBarContainerControl2.Name = "ButtonBarContainerControl2"
        Me.ButtonBarContainerControl2.Size = New System.Drawing.Size(265, 99)
        Me.ButtonBarContainerControl2.TabIndex = 2
        '
        'AwayMessagesButton
        '
        Me.AwayMessagesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AwayMessagesButton.Location = New System.Drawing.Point(241, 72)
        Me.AwayMessagesButton.Name = "AwayMessagesButton"
        Me.AwayMessagesButton.Size = New System.Drawing.Size(21, 21)
        Me.AwayMessagesButton.TabIndex = 14
        Me.AwayMessagesButton.Tag = "ttl=484;"
        Me.AwayMessagesButton.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'AwayMessagesCheckbox
        '
        Me.AwayMessagesCheckbox.BackColor = System.Drawing.Color.Transparent
        Me.AwayMessagesCheckbox.Location = New System.Drawing.Point(64, 50)
        Me.AwayMessagesCheckbox.Name = "AwayMessagesCheckbox"
        Me.AwayMessagesCheckbox.Size = New System.Drawing.Size(178, 16)
        Me.AwayMessagesCheckbox.TabIndex = 13
        Me.AwayMessagesCheckbox.Tag = "lng=483;"
        Me.AwayMessagesCheckbox.Text = "Utiliser la réponse automatique"
        Me.AwayMessagesCheckbox.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'AwayMessagesCombo
        '
        Me.AwayMessagesCombo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AwayMessagesCombo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.AwayMessagesCombo.Enabled = False
        Me.AwayMessagesCombo.Location = New System.Drawing.Point(64, 72)
        Me.AwayMessagesCombo.Name = "AwayMessagesCombo"
        Me.AwayMessagesCombo.Size = New System.Drawing.Size(171, 21)
        Me.AwayMessagesCombo.TabIndex = 12
        Me.AwayMessagesCombo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StatusLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(88, 28)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(38, 13)
        Me.StatusLabel.TabIndex = 10
        Me.StatusLabel.Text = "Status"
        '
        'StatusPicture
        '
        Me.StatusPicture.BackColor = System.Drawing.Color.Transparent
        Me.StatusPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StatusPicture.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusPicture.Location = New System.Drawing.Point(64, 28)
        Me.StatusPicture.Name = "StatusPicture"
        Me.StatusPicture.Size = New System.Drawing.Size(16, 16)
        Me.StatusPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.StatusPicture.TabIndex = 9
        Me.StatusPicture.TabStop = False
        '
        'UserPicture
        '
        Me.UserPicture.BackColor = System.Drawing.Color.Transparent
        Me.UserPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UserPicture.Location = New System.Drawing.Point(10, 6)
        Me.UserPicture.Name = "UserPicture"
        Me.UserPicture.Size = New System.Drawing.Size(48, 48)
        Me.UserPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UserPicture.TabIndex = 8
        Me.UserPicture.TabStop = False
        '
        'UserNameLabel
        '
        Me.UserNameLabel.AutoSize = True
        Me.UserNameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UserNameLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameLabel.Location = New System.Drawing.Point(64, 6)
        Me.UserNameLabel.Name = "UserNameLabel"
        Me.UserNameLabel.Size = New System.Drawing.Size(37, 16)
        Me.UserNameLabel.TabIndex = 7
        Me.UserNameLabel.Text = "User"
        '
        'StatusBackgroundLabel
        '
        Me.StatusBackgroundLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusBackgroundLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StatusBackgroundLabel.Location = New System.Drawing.Point(64, 28)
        Me.StatusBackgroundLabel.Name = "StatusBackgroundLabel"
        Me.StatusBackgroundLabel.Size = New System.Drawing.Size(24, 17)
        Me.StatusBackgroundLabel.TabIndex = 11
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.CommandBar})
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.File, Me.FileOpenDatabase, Me.FileCloseDatabase, Me.FileChangeUser, Me.FileWelcome, Me.FileExit, Me.OpenTordezoMessenger, Me.Tools, Me.ToolsOptions, Me.History, Me.SendEmail, Me.Broadcast, Me.Message, Me.PurgeHistory, Me.MultiChat, Me.View, Me.AllUsers, Me.OnlineUsers, Me.OfflineUsers, Me.UseCustomUserList, Me.CustomUserList, Me.Help, Me.Help12})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.UsersContextMenu})
        Me.CommandManager.DaysForInfrequency = 5
        Me.CommandManager.Id = New System.Guid("cf76c28c-bedb-4b72-8807-be0e631ff68d")
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.LockCommandBars = True
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.False
        Me.CommandManager.ShowQuickCustomizeMenu = False
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 0)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(0, 0)
        Me.BottomRebar1.TabIndex = 0
        '
        'CommandBar
        '
        Me.CommandBar.CommandBarType = Janus.Windows.UI.CommandBars.CommandBarType.Menu
        Me.CommandBar.CommandManager = Me.CommandManager
        Me.CommandBar.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.File1, Me.Users1, Me.Tools1, Me.Help1})
        Me.CommandBar.Key = "Menu"
        Me.CommandBar.Location = New System.Drawing.Point(0, 0)
        Me.CommandBar.Name = "CommandBar"
        Me.CommandBar.RowIndex = 0
        Me.CommandBar.Size = New System.Drawing.Size(267, 24)
        Me.CommandBar.TabIndex = 1
        Me.CommandBar.Text = "Menu"
        '
        'File1
        '
        Me.File1.Key = "File"
        Me.File1.Name = "File1"
        '
        'Users1
        '
        Me.Users1.Key = "View"
        Me.Users1.Name = "Users1"
        '
        'Tools1
        '
        Me.Tools1.Key = "Tools"
        Me.Tools1.Name = "Tools1"
        '
        'Help1
        '
        Me.Help1.Key = "Help"
        Me.Help1.Name = "Help1"
        '
        'File
        '
        Me.File.CategoryName = "File"
        Me.File.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.FileOpenDatabase1, Me.FileCloseDatabase1, Me.Separator2, Me.Separator3, Me.FileChangeUser1, Me.Separator4, Me.FileWelcome1, Me.Separator5, Me.FileExit1})
        Me.File.Key = "File"
        Me.File.Name = "File"
        Me.File.TagString = "lng=20;"
        Me.File.Text = "&File"
        '
        'FileOpenDatabase1
        '
        Me.FileOpenDatabase1.Key = "FileOpenDatabase"
        Me.FileOpenDatabase1.Name = "FileOpenDatabase1"
        '
        'FileCloseDatabase1
        '
        Me.FileCloseDatabase1.Key = "FileCloseDatabase"
        Me.FileCloseDatabase1.Name = "FileCloseDatabase1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'FileChangeUser1
        '
        Me.FileChangeUser1.Key = "FileChangeUser"
        Me.FileChangeUser1.Name = "FileChangeUser1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'FileWelcome1
        '
        Me.FileWelcome1.Key = "FileWelcome"
        Me.FileWelcome1.Name = "FileWelcome1"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        '
        'FileExit1
        '
        Me.FileExit1.Key = "FileExit"
        Me.FileExit1.Name = "FileExit1"
        '
        'FileOpenDatabase
        '
        Me.FileOpenDatabase.CategoryName = "File"
        Me.FileOpenDatabase.ImageIndex = 1
        Me.FileOpenDatabase.Key = "FileOpenDatabase"
        Me.FileOpenDatabase.Name = "FileOpenDatabase"
        Me.FileOpenDatabase.TagString = "lng=21;"
        Me.FileOpenDatabase.Text = "&Open Company"
        '
        'FileCloseDatabase
        '
        Me.FileCloseDatabase.CategoryName = "File"
        Me.FileCloseDatabase.ImageIndex = 2
        Me.FileCloseDatabase.Key = "FileCloseDatabase"
        Me.FileCloseDatabase.Name = "FileCloseDatabase"
        Me.FileCloseDatabase.TagString = "lng=22;"
        Me.FileCloseDatabase.Text = "&Close Company"
        '
        'FileChangeUser
        '
        Me.FileChangeUser.CategoryName = "File"
        Me.FileChangeUser.ImageIndex = 3
        Me.FileChangeUser.Key = "FileChangeUser"
        Me.FileChangeUser.Name = "FileChangeUser"
        Me.FileChangeUser.TagString = "lng=23;"
        Me.FileChangeUser.Text = "Change &User"
        '
        'FileWelcome
        '
        Me.FileWelcome.CategoryName = "File"
        Me.FileWelcome.Key = "FileWelcome"
        Me.FileWelcome.Name = "FileWelcome"
        Me.FileWelcome.Shortcut = System.Windows.Forms.Shortcut.CtrlF12
        Me.FileWelcome.TagString = "lng=24;"
        Me.FileWelcome.Text = "&Welcome"
        '
        'FileExit
        '
        Me.FileExit.CategoryName = "File"
        Me.FileExit.ImageIndex = 4
        Me.FileExit.Key = "FileExit"
        Me.FileExit.Name = "FileExit"
        Me.FileExit.TagString = "lng=25;"
        Me.FileExit.Text = "E&xit"
        '
        'OpenTordezoMessenger
        '
        Me.OpenTordezoMessenger.Key = "OpenTordezoMessenger"
        Me.OpenTordezoMessenger.Name = "OpenTordezoMessenger"
        Me.OpenTordezoMessenger.TagString = "lng=26;"
        Me.OpenTordezoMessenger.Text = "Open Tordezo Messenger"
        '
        'Tools
        '
        Me.Tools.CategoryName = "Tools"
        Me.Tools.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.CustomUserList1, Me.Broadcast2, Me.MultiChat1, Me.PurgeHistory1, Me.Separator15, Me.ToolsOptions1})
        Me.Tools.Key = "Tools"
        Me.Tools.Name = "Tools"
        Me.Tools.TagString = "lng=27;"
        Me.Tools.Text = "&Tools"
        '
        'CustomUserList1
        '
        Me.CustomUserList1.Key = "CustomUserList"
        Me.CustomUserList1.Name = "CustomUserList1"
        '
        'Broadcast2
        '
        Me.Broadcast2.Key = "Broadcast"
        Me.Broadcast2.Name = "Broadcast2"
        '
        'MultiChat1
        '
        Me.MultiChat1.Key = "MultiChat"
        Me.MultiChat1.Name = "MultiChat1"
        '
        'PurgeHistory1
        '
        Me.PurgeHistory1.Key = "PurgeHistory"
        Me.PurgeHistory1.Name = "PurgeHistory1"
        '
        'Separator15
        '
        Me.Separator15.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator15.Key = "Separator"
        Me.Separator15.Name = "Separator15"
        '
        'ToolsOptions1
        '
        Me.ToolsOptions1.Key = "ToolsOptions"
        Me.ToolsOptions1.Name = "ToolsOptions1"
        '
        'ToolsOptions
        '
        Me.ToolsOptions.CategoryName = "Tools"
        Me.ToolsOptions.ImageIndex = 5
        Me.ToolsOptions.Key = "ToolsOptions"
        Me.ToolsOptions.Name = "ToolsOptions"
        Me.ToolsOptions.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.ToolsOptions.TagString = "lng=28;"
        Me.ToolsOptions.Text = "&Options"
        '
        'History
        '
        Me.History.Key = "History"
        Me.History.Name = "History"
        Me.History.TagString = "lng=29;"
        Me.History.Text = "History"
        '
        'SendEmail
        '
        Me.SendEmail.Key = "SendEmail"
        Me.SendEmail.Name = "SendEmail"
        Me.SendEmail.TagString = "lng=30;"
        Me.SendEmail.Text = "Send a email"
        '
        'Broadcast
        '
        Me.Broadcast.Key = "Broadcast"
        Me.Broadcast.Name = "Broadcast"
        Me.Broadcast.TagString = "lng=31;"
        Me.Broadcast.Text = "Send a broadcast message"
        '
        'Message
        '
        Me.Message.Key = "Message"
        Me.Message.Name = "Message"
        Me.Message.TagString = "lng=32;"
        Me.Message.Text = "Message"
        '
        'PurgeHistory
        '
        Me.PurgeHistory.ImageIndex = 6
        Me.PurgeHistory.Key = "PurgeHistory"
        Me.PurgeHistory.Name = "PurgeHistory"
        Me.PurgeHistory.TagString = "lng=347;"
        Me.PurgeHistory.Text = "Purge History..."
        Me.PurgeHistory.Visible = Janus.Windows.UI.InheritableBoolean.False
        '
        'MultiChat
        '
        Me.MultiChat.Key = "MultiChat"
        Me.MultiChat.Name = "MultiChat"
        Me.MultiChat.TagString = "lng=348;"
        Me.MultiChat.Text = "Multi-User Chat"
        '
        'View
        '
        Me.View.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.AllUsers1, Me.OnlineUsers1, Me.OfflineUsers1, Me.Separator17, Me.UseCustomUserList1})
        Me.View.Key = "View"
        Me.View.Name = "View"
        Me.View.TagString = "lng=393;"
        Me.View.Text = "&View"
        '
        'AllUsers1
        '
        Me.AllUsers1.Checked = Janus.Windows.UI.InheritableBoolean.True
        Me.AllUsers1.Key = "AllUsers"
        Me.AllUsers1.Name = "AllUsers1"
        '
        'OnlineUsers1
        '
        Me.OnlineUsers1.Key = "OnlineUsers"
        Me.OnlineUsers1.Name = "OnlineUsers1"
        '
        'OfflineUsers1
        '
        Me.OfflineUsers1.Key = "OfflineUsers"
        Me.OfflineUsers1.Name = "OfflineUsers1"
        '
        'Separator17
        '
        Me.Separator17.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator17.Key = "Separator"
        Me.Separator17.Name = "Separator17"
        '
        'UseCustomUserList1
        '
        Me.UseCustomUserList1.Key = "UseCustomUserList"
        Me.UseCustomUserList1.Name = "UseCustomUserList1"
        '
        'AllUsers
        '
        Me.AllUsers.Key = "AllUsers"
        Me.AllUsers.Name = "AllUsers"
        Me.AllUsers.TagString = "lng=394;"
        Me.AllUsers.Text = "All Users"
        '
        'OnlineUsers
        '
        Me.OnlineUsers.Key = "OnlineUsers"
        Me.OnlineUsers.Name = "OnlineUsers"
        Me.OnlineUsers.TagString = "lng=395;"
        Me.OnlineUsers.Text = "Online Users"
        '
        'OfflineUsers
        '
        Me.OfflineUsers.Key = "OfflineUsers"
        Me.OfflineUsers.Name = "OfflineUsers"
        Me.OfflineUsers.TagString = "lng=396;"
        Me.OfflineUsers.Text = "OfflineUsers"
        '
        'UseCustomUserList
        '
        Me.UseCustomUserList.Key = "UseCustomUserList"
        Me.UseCustomUserList.Name = "UseCustomUserList"
        Me.UseCustomUserList.TagString = "lng=397;"
        Me.UseCustomUserList.Text = "Use Custom User List"
        '
        'CustomUserList
        '
        Me.CustomUserList.Key = "CustomUserList"
        Me.CustomUserList.Name = "CustomUserList"
        Me.CustomUserList.TagString = "lng=398;"
        Me.CustomUserList.Text = "Custom User List"
        '
        'Help
        '
        Me.Help.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Help11})
        Me.Help.Key = "Help"
        Me.Help.Name = "Help"
        Me.Help.TagString = "lng=440;"
        Me.Help.Text = "&Help"
        '
        'UsersContextMenu
        '
        Me.UsersContextMenu.CommandManager = Me.CommandManager
        Me.UsersContextMenu.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Message1, Me.SendEmail1, Me.Broadcast1, Me.Separator16, Me.History1})
        Me.UsersContextMenu.Key = "UsersContextMenu"
        '
        'Message1
        '
        Me.Message1.Key = "Message"
        Me.Message1.Name = "Message1"
        '
        'SendEmail1
        '
        Me.SendEmail1.Key = "SendEmail"
        Me.SendEmail1.Name = "SendEmail1"
        '
        'Broadcast1
        '
        Me.Broadcast1.Key = "Broadcast"
        Me.Broadcast1.Name = "Broadcast1"
        '
        'Separator16
        '
        Me.Separator16.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator16.Key = "Separator"
        Me.Separator16.Name = "Separator16"
        '
        'History1
        '
        Me.History1.Key = "History"
        Me.History1.Name = "History1"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 0)
        Me.LeftRebar1.TabIndex = 0
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(0, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 0)
        Me.RightRebar1.TabIndex = 0
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.CommandBar})
        Me.TopRebar1.CommandManager = Me.CommandManager
        Me.TopRebar1.Controls.Add(Me.CommandBar)
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(267, 24)
        Me.TopRebar1.TabIndex = 1
        '
        'UsersButtonBar
        '
        Me.UsersButtonBar.AllowDragGroups = False
        Me.UsersButtonBar.BackColor = System.Drawing.SystemColors.Control
        Me.UsersButtonBar.BackgroundImageDrawMode = Janus.Windows.ButtonBar.ImageDrawMode.Stretch
        Me.UsersButtonBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UsersButtonBar.DragMode = Janus.Windows.ButtonBar.DragMode.[Default]
        ButtonBarGroup2.BackGroundImageDrawMode = Janus.Windows.ButtonBar.ImageDrawMode.Crop
        ButtonBarGroup2.Key = "Group1"
        ButtonBarGroup2.TagString = "lng=52;"
        ButtonBarGroup2.Text = "Users"
        Me.UsersButtonBar.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup2})
        Me.UsersButtonBar.Location = New System.Drawing.Point(0, 147)
        Me.UsersButtonBar.Name = "UsersButtonBar"
        Me.UsersButtonBar.SelectionArea = Janus.Windows.ButtonBar.SelectionArea.VisibleOnly
        Me.UsersButtonBar.ShadowOnHover = True
        Me.UsersButtonBar.Size = New System.Drawing.Size(267, 252)
        Me.UsersButtonBar.TabIndex = 16
        Me.UsersButtonBar.Text = "ButtonBar1"
        Me.UsersButtonBar.ThemedAreas = CType(31, Janus.Windows.ButtonBar.ThemedArea)
        Me.UsersButtonBar.VisualStyleAreas.ItemsStyle = Janus.Windows.ButtonBar.VisualStyle.Office2003
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator7.Key = "Separator"
        Me.Separator7.Name = "Separator7"
        '
        'Separator8
        '
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator8.Key = "Separator"
        Me.Separator8.Name = "Separator8"
        '
        'Separator9
        '
        Me.Separator9.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator9.Key = "Separator"
        Me.Separator9.Name = "Separator9"
        '
        'Separator10
        '
        Me.Separator10.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator10.Key = "Separator"
        Me.Separator10.Name = "Separator10"
        '
        'Separator11
        '
        Me.Separator11.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator11.Key = "Separator"
        Me.Separator11.Name = "Separator11"
        '
        'Separator12
        '
        Me.Separator12.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator12.Key = "Separator"
        Me.Separator12.Name = "Separator12"
        '
        'Separator13
        '
        Me.Separator13.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator13.Key = "Separator"
        Me.Separator13.Name = "Separator13"
        '
        'Separator14
        '
        Me.Separator14.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator14.Key = "Separator"
        Me.Separator14.Name = "Separator14"
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 399)
        Me.StatusBar.Name = "StatusBar"
        UIStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        UIStatusBarPanel1.BorderColor = System.Drawing.Color.Empty
        UIStatusBarPanel1.DrawBorder = False
        UIStatusBarPanel1.Key = ""
        UIStatusBarPanel1.ProgressBarValue = 0
        UIStatusBarPanel1.Width = 10
        Me.StatusBar.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {UIStatusBarPanel1})
        Me.StatusBar.PanelsBorderColor = System.Drawing.SystemColors.ControlDark
        Me.StatusBar.Size = New System.Drawing.Size(267, 23)
        Me.StatusBar.TabIndex = 3
        '
        'ButtonBarContainerControl1
        '
        Me.ButtonBarContainerControl1.Location = New System.Drawing.Point(1, 23)
        Me.ButtonBarContainerControl1.Name = "ButtonBarContainerControl1"
        Me.ButtonBarContainerControl1.Size = New System.Drawing.Size(382, 24)
        Me.ButtonBarContainerControl1.TabIndex = 2
        '
        'MeButtonBar
        '
        Me.MeButtonBar.AllowDragGroups = False
        Me.MeButtonBar.Controls.Add(Me.ButtonBarContainerControl2)
        Me.MeButtonBar.Dock = System.Windows.Forms.DockStyle.Top
        ButtonBarGroup1.Container = True
        ButtonBarGroup1.ContainerControl = Me.ButtonBarContainerControl2
        ButtonBarGroup1.Key = "Group1"
        ButtonBarGroup1.TagString = "lng=33;"
        ButtonBarGroup1.Text = "Current User"
        Me.MeButtonBar.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {ButtonBarGroup1})
        Me.MeButtonBar.Location = New System.Drawing.Point(0, 24)
        Me.MeButtonBar.Name = "MeButtonBar"
        Me.MeButtonBar.Size = New System.Drawing.Size(267, 123)
        Me.MeButtonBar.TabIndex = 15
        Me.MeButtonBar.Text = "ButtonBar1"
        Me.MeButtonBar.Visible = False
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Nothing
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = ""
        Me.NotifyIcon.Visible = True
        '
        'TrayContextMenu
        '
        Me.TrayContextMenu.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Help11
        '
        Me.Help11.Key = "Help1"
        Me.Help11.Name = "Help11"
        Me.Help11.TagString = "lng=440;"
        '
        'Help12
        '
        Me.Help12.Key = "Help1"
        Me.Help12.Name = "Help12"
        Me.Help12.TagString = "lng=440;"
        Me.Help12.Text = "&Help"
        '
        'Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(267, 422)
        Me.Controls.Add(Me.UsersButtonBar)
        Me.Controls.Add(Me.MeButtonBar)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.TopRebar1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(275, 300)
        Me.Name = "Main"
        Me.Tag = "lng=49;"
        Me.Text = "Tordezo Messenger"
        Me.ButtonBarContainerControl2.ResumeLayout(False)
        Me.ButtonBarContainerControl2.PerformLayout()
        CType(Me.StatusPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CommandBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsersContextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.UsersButtonBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MeButtonBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MeButtonBar.ResumeLayout(False)
        CType(Me.TrayContextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AwayMessagesButton As Janus.Windows.EditControls.UIButton
    Friend WithEvents AwayMessagesCheckbox As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents AwayMessagesCombo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Help11 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Help12 As Janus.Windows.UI.CommandBars.UICommand

End Class
