Partial Class MultiChat
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PanelManager As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents UsersPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents UsersPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents MessagePanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents MessagePanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents MessageGroupBox As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents SendButton As Janus.Windows.EditControls.UIButton
    Friend WithEvents MessageEditBox As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents HistoryPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents HistoryPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents HistoryUiGroupBox As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents HistoryRichTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents InvitationButtonBar As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents OnlineUsersButtonBar As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents ConversationContextMenu As Tordezo.Common.Components.ContextMenu

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim InvitationsGroup As Janus.Windows.ButtonBar.ButtonBarGroup = New Janus.Windows.ButtonBar.ButtonBarGroup
        Dim OnlineUsersGroup As Janus.Windows.ButtonBar.ButtonBarGroup
        Dim ButtonBarItem1 As Janus.Windows.ButtonBar.ButtonBarItem = New Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem2 As Janus.Windows.ButtonBar.ButtonBarItem
        Dim ButtonBarItem3 As Janus.Windows.ButtonBar.ButtonBarItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MultiChat))
        ButtonBarItem2 = New Janus.Windows.ButtonBar.ButtonBarItem
        ButtonBarItem3 = New Janus.Windows.ButtonBar.ButtonBarItem
        OnlineUsersGroup = New Janus.Windows.ButtonBar.ButtonBarGroup
        Me.PanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.UsersPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.UsersPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.InvitationButtonBar = New Janus.Windows.ButtonBar.ButtonBar
        Me.OnlineUsersButtonBar = New Janus.Windows.ButtonBar.ButtonBar
        Me.MessagePanel = New Janus.Windows.UI.Dock.UIPanel
        Me.MessagePanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.MessageGroupBox = New Janus.Windows.EditControls.UIGroupBox
        Me.SendButton = New Janus.Windows.EditControls.UIButton
        Me.MessageEditBox = New Janus.Windows.GridEX.EditControls.EditBox
        Me.HistoryPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.HistoryPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.HistoryUiGroupBox = New Janus.Windows.EditControls.UIGroupBox
        Me.HistoryRichTextBox = New System.Windows.Forms.RichTextBox
        Me.ConversationContextMenu = New Tordezo.Common.Components.ContextMenu
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UsersPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UsersPanel.SuspendLayout()
        Me.UsersPanelContainer.SuspendLayout()
        CType(Me.InvitationButtonBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OnlineUsersButtonBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessagePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessagePanel.SuspendLayout()
        Me.MessagePanelContainer.SuspendLayout()
        CType(Me.MessageGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessageGroupBox.SuspendLayout()
        CType(Me.HistoryPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HistoryPanel.SuspendLayout()
        Me.HistoryPanelContainer.SuspendLayout()
        CType(Me.HistoryUiGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HistoryUiGroupBox.SuspendLayout()
        CType(Me.ConversationContextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelManager
        '
        Me.PanelManager.BackColorGradientAutoHideStrip = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelManager.ContainerControl = Me
        Me.UsersPanel.Id = New System.Guid("addb239e-31fb-475e-86c1-ff9ca379e4a2")
        Me.PanelManager.Panels.Add(Me.UsersPanel)
        Me.MessagePanel.Id = New System.Guid("081c60de-a0af-453d-a59b-c04ef8e2508e")
        Me.PanelManager.Panels.Add(Me.MessagePanel)
        Me.HistoryPanel.Id = New System.Guid("aa8a2552-38aa-44d8-b338-0fac5603cc1b")
        Me.PanelManager.Panels.Add(Me.HistoryPanel)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("addb239e-31fb-475e-86c1-ff9ca379e4a2"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(165, 384), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("081c60de-a0af-453d-a59b-c04ef8e2508e"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(421, 101), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("aa8a2552-38aa-44d8-b338-0fac5603cc1b"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(421, 283), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("1ebc192f-7aa6-4ad7-af40-98a3f113616c"), Janus.Windows.UI.Dock.PanelGroupStyle.TabbedMdi, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("f71490bb-fa7a-47ae-a3de-786ec453926c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("7ba2d543-6865-4788-ab9f-d7fb953b0704"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("081c60de-a0af-453d-a59b-c04ef8e2508e"), New System.Drawing.Point(22, 29), New System.Drawing.Size(194, 194), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("aa8a2552-38aa-44d8-b338-0fac5603cc1b"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("addb239e-31fb-475e-86c1-ff9ca379e4a2"), New System.Drawing.Point(44, 58), New System.Drawing.Size(194, 194), False)
        Me.PanelManager.EndPanelInfo()
        '
        'UsersPanel
        '
        Me.UsersPanel.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UsersPanel.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UsersPanel.BorderPanel = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UsersPanel.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.TabbedMdi
        Me.UsersPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UsersPanel.FloatingLocation = New System.Drawing.Point(44, 58)
        Me.UsersPanel.FloatingSize = New System.Drawing.Size(194, 194)
        Me.UsersPanel.InnerContainer = Me.UsersPanelContainer
        Me.UsersPanel.Location = New System.Drawing.Point(424, 3)
        Me.UsersPanel.Name = "UsersPanel"
        Me.UsersPanel.Size = New System.Drawing.Size(165, 384)
        Me.UsersPanel.TabIndex = 4
        Me.UsersPanel.Tag = "lng=34;"
        Me.UsersPanel.Text = "Users"
        '
        'UsersPanelContainer
        '
        Me.UsersPanelContainer.Controls.Add(Me.InvitationButtonBar)
        Me.UsersPanelContainer.Controls.Add(Me.OnlineUsersButtonBar)
        Me.UsersPanelContainer.Location = New System.Drawing.Point(4, 23)
        Me.UsersPanelContainer.Name = "UsersPanelContainer"
        Me.UsersPanelContainer.Size = New System.Drawing.Size(161, 361)
        Me.UsersPanelContainer.TabIndex = 0
        '
        'InvitationButtonBar
        '
        Me.InvitationButtonBar.Dock = System.Windows.Forms.DockStyle.Fill
        ButtonBarItem1.Image = CType(resources.GetObject("ButtonBarItem1.Image"), System.Drawing.Image)
        ButtonBarItem1.Key = "Item1"
        ButtonBarItem1.Text = "New Item"
        ButtonBarItem2.Key = "Item2"
        ButtonBarItem2.Text = "New Item"
        ButtonBarItem3.Key = "Item3"
        ButtonBarItem3.Text = "New Item"
        InvitationsGroup.Items.AddRange(New Janus.Windows.ButtonBar.ButtonBarItem() {ButtonBarItem1, ButtonBarItem2, ButtonBarItem3})
        InvitationsGroup.Key = "Invitations"
        InvitationsGroup.TagString = "lng=353;"
        InvitationsGroup.Text = "Invitations"
        InvitationsGroup.View = Janus.Windows.ButtonBar.ButtonBarView.SmallIcon
        Me.InvitationButtonBar.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {InvitationsGroup})
        Me.InvitationButtonBar.KeepSelection = False
        Me.InvitationButtonBar.Location = New System.Drawing.Point(0, 24)
        Me.InvitationButtonBar.Name = "InvitationButtonBar"
        Me.InvitationButtonBar.SelectionArea = Janus.Windows.ButtonBar.SelectionArea.HeaderAndGroup
        Me.InvitationButtonBar.Size = New System.Drawing.Size(161, 337)
        Me.InvitationButtonBar.TabIndex = 5
        Me.InvitationButtonBar.VisualStyle = Janus.Windows.ButtonBar.VisualStyle.Office2003
        '
        'OnlineUsersButtonBar
        '
        Me.OnlineUsersButtonBar.Dock = System.Windows.Forms.DockStyle.Top
        OnlineUsersGroup.Key = "OnlineUsers"
        OnlineUsersGroup.TagString = "lng=352;"
        OnlineUsersGroup.Text = "Online Users"
        OnlineUsersGroup.View = Janus.Windows.ButtonBar.ButtonBarView.SmallIcon
        Me.OnlineUsersButtonBar.Groups.AddRange(New Janus.Windows.ButtonBar.ButtonBarGroup() {OnlineUsersGroup})
        Me.OnlineUsersButtonBar.KeepSelection = False
        Me.OnlineUsersButtonBar.Location = New System.Drawing.Point(0, 0)
        Me.OnlineUsersButtonBar.Name = "OnlineUsersButtonBar"
        Me.OnlineUsersButtonBar.SelectionArea = Janus.Windows.ButtonBar.SelectionArea.HeaderAndGroup
        Me.OnlineUsersButtonBar.Size = New System.Drawing.Size(161, 24)
        Me.OnlineUsersButtonBar.TabIndex = 4
        Me.OnlineUsersButtonBar.VisualStyle = Janus.Windows.ButtonBar.VisualStyle.Office2003
        '
        'MessagePanel
        '
        Me.MessagePanel.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.[False]
        Me.MessagePanel.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
        Me.MessagePanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.MessagePanel.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.TabbedMdi
        Me.MessagePanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.MessagePanel.FloatingLocation = New System.Drawing.Point(22, 29)
        Me.MessagePanel.FloatingSize = New System.Drawing.Size(194, 194)
        Me.MessagePanel.InnerContainer = Me.MessagePanelContainer
        Me.MessagePanel.Location = New System.Drawing.Point(3, 286)
        Me.MessagePanel.MinimumSize = New System.Drawing.Size(-1, 60)
        Me.MessagePanel.Name = "MessagePanel"
        Me.MessagePanel.Size = New System.Drawing.Size(421, 101)
        Me.MessagePanel.TabIndex = 4
        Me.MessagePanel.Tag = "lng=351;"
        Me.MessagePanel.Text = "Message"
        '
        'MessagePanelContainer
        '
        Me.MessagePanelContainer.Controls.Add(Me.MessageGroupBox)
        Me.MessagePanelContainer.Location = New System.Drawing.Point(1, 27)
        Me.MessagePanelContainer.Name = "MessagePanelContainer"
        Me.MessagePanelContainer.Size = New System.Drawing.Size(419, 73)
        Me.MessagePanelContainer.TabIndex = 0
        '
        'MessageGroupBox
        '
        Me.MessageGroupBox.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.ButtonFace
        Me.MessageGroupBox.Controls.Add(Me.SendButton)
        Me.MessageGroupBox.Controls.Add(Me.MessageEditBox)
        Me.MessageGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessageGroupBox.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.MessageGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.MessageGroupBox.Name = "MessageGroupBox"
        Me.MessageGroupBox.Size = New System.Drawing.Size(419, 73)
        Me.MessageGroupBox.TabIndex = 0
        Me.MessageGroupBox.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'SendButton
        '
        Me.SendButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendButton.Enabled = False
        Me.SendButton.Location = New System.Drawing.Point(341, 4)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(73, 65)
        Me.SendButton.TabIndex = 1
        Me.SendButton.Tag = "lng=7;"
        Me.SendButton.Text = "&Send"
        Me.SendButton.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'MessageEditBox
        '
        Me.MessageEditBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessageEditBox.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.MessageEditBox.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.MessageEditBox.Location = New System.Drawing.Point(4, 4)
        Me.MessageEditBox.Multiline = True
        Me.MessageEditBox.Name = "MessageEditBox"
        Me.MessageEditBox.Size = New System.Drawing.Size(331, 65)
        Me.MessageEditBox.TabIndex = 0
        Me.MessageEditBox.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        Me.MessageEditBox.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'HistoryPanel
        '
        Me.HistoryPanel.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.[False]
        Me.HistoryPanel.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
        Me.HistoryPanel.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.TabbedMdi
        Me.HistoryPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.HistoryPanel.InnerContainer = Me.HistoryPanelContainer
        Me.HistoryPanel.Location = New System.Drawing.Point(3, 3)
        Me.HistoryPanel.Name = "HistoryPanel"
        Me.HistoryPanel.Size = New System.Drawing.Size(421, 283)
        Me.HistoryPanel.TabIndex = 4
        Me.HistoryPanel.Tag = "lng=350;"
        Me.HistoryPanel.Text = "Message History"
        '
        'HistoryPanelContainer
        '
        Me.HistoryPanelContainer.Controls.Add(Me.HistoryUiGroupBox)
        Me.HistoryPanelContainer.Location = New System.Drawing.Point(1, 23)
        Me.HistoryPanelContainer.Name = "HistoryPanelContainer"
        Me.HistoryPanelContainer.Size = New System.Drawing.Size(419, 259)
        Me.HistoryPanelContainer.TabIndex = 0
        '
        'HistoryUiGroupBox
        '
        Me.HistoryUiGroupBox.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.ButtonFace
        Me.HistoryUiGroupBox.Controls.Add(Me.HistoryRichTextBox)
        Me.HistoryUiGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HistoryUiGroupBox.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.HistoryUiGroupBox.Location = New System.Drawing.Point(0, 0)
        Me.HistoryUiGroupBox.Name = "HistoryUiGroupBox"
        Me.HistoryUiGroupBox.Size = New System.Drawing.Size(419, 259)
        Me.HistoryUiGroupBox.TabIndex = 1
        Me.HistoryUiGroupBox.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'HistoryRichTextBox
        '
        Me.HistoryRichTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.HistoryRichTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HistoryRichTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HistoryRichTextBox.HideSelection = False
        Me.HistoryRichTextBox.Location = New System.Drawing.Point(0, 0)
        Me.HistoryRichTextBox.Name = "HistoryRichTextBox"
        Me.HistoryRichTextBox.ReadOnly = True
        Me.HistoryRichTextBox.Size = New System.Drawing.Size(419, 259)
        Me.HistoryRichTextBox.TabIndex = 3
        Me.HistoryRichTextBox.Text = ""
        '
        'ConversationContextMenu
        '
        Me.ConversationContextMenu.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'MultiChat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(592, 390)
        Me.Controls.Add(Me.HistoryPanel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.UsersPanel)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(468, 296)
        Me.Name = "MultiChat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=349;"
        Me.Text = "Multi-User Chat"
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UsersPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UsersPanel.ResumeLayout(False)
        Me.UsersPanelContainer.ResumeLayout(False)
        CType(Me.InvitationButtonBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OnlineUsersButtonBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessagePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanelContainer.ResumeLayout(False)
        CType(Me.MessageGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MessageGroupBox.ResumeLayout(False)
        CType(Me.HistoryPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HistoryPanel.ResumeLayout(False)
        Me.HistoryPanelContainer.ResumeLayout(False)
        CType(Me.HistoryUiGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HistoryUiGroupBox.ResumeLayout(False)
        CType(Me.ConversationContextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
