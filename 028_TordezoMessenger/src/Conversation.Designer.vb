Partial Class Conversation

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Conversation))
        Me.UserInfoPanel = New Janus.Windows.EditControls.UIGroupBox
        Me.UserName = New System.Windows.Forms.Label
        Me.UserPicture = New System.Windows.Forms.PictureBox
        Me.ConversationText = New System.Windows.Forms.RichTextBox
        Me.ConversationContextMenu = New Tordezo.Common.Components.ContextMenu
        Me.PanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.MessagePanel = New Janus.Windows.UI.Dock.UIPanel
        Me.MessagePanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.MessageEditBox = New Janus.Windows.GridEX.EditControls.EditBox
        Me.SendButton = New Janus.Windows.EditControls.UIButton
        Me.HistoryPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.HistoryPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        CType(Me.UserInfoPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UserInfoPanel.SuspendLayout()
        CType(Me.UserPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConversationContextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MessagePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessagePanel.SuspendLayout()
        Me.MessagePanelContainer.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.HistoryPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HistoryPanel.SuspendLayout()
        Me.HistoryPanelContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'UserInfoPanel
        '
        Me.UserInfoPanel.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UserInfoPanel.Controls.Add(Me.UserName)
        Me.UserInfoPanel.Controls.Add(Me.UserPicture)
        Me.UserInfoPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.UserInfoPanel.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UserInfoPanel.Location = New System.Drawing.Point(0, 0)
        Me.UserInfoPanel.Name = "UserInfoPanel"
        Me.UserInfoPanel.Size = New System.Drawing.Size(480, 56)
        Me.UserInfoPanel.TabIndex = 9
        Me.UserInfoPanel.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'UserName
        '
        Me.UserName.AutoSize = True
        Me.UserName.BackColor = System.Drawing.Color.Transparent
        Me.UserName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserName.Location = New System.Drawing.Point(64, 16)
        Me.UserName.Name = "UserName"
        Me.UserName.Size = New System.Drawing.Size(37, 16)
        Me.UserName.TabIndex = 8
        Me.UserName.Text = "User"
        '
        'UserPicture
        '
        Me.UserPicture.BackColor = System.Drawing.Color.Transparent
        Me.UserPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UserPicture.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserPicture.Image = CType(resources.GetObject("UserPicture.Image"), System.Drawing.Image)
        Me.UserPicture.Location = New System.Drawing.Point(8, 2)
        Me.UserPicture.Name = "UserPicture"
        Me.UserPicture.Size = New System.Drawing.Size(48, 48)
        Me.UserPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UserPicture.TabIndex = 6
        Me.UserPicture.TabStop = False
        Me.UserPicture.Tag = "ttl=10;"
        '
        'ConversationText
        '
        Me.ConversationText.BackColor = System.Drawing.SystemColors.Window
        Me.ConversationText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ConversationText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConversationText.HideSelection = False
        Me.ConversationText.Location = New System.Drawing.Point(0, 0)
        Me.ConversationText.Name = "ConversationText"
        Me.ConversationText.ReadOnly = True
        Me.ConversationText.Size = New System.Drawing.Size(472, 108)
        Me.ConversationText.TabIndex = 5
        Me.ConversationText.Text = ""
        '
        'ConversationContextMenu
        '
        Me.ConversationContextMenu.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'PanelManager
        '
        Me.PanelManager.AllowPanelDrag = False
        Me.PanelManager.AllowPanelDrop = False
        Me.PanelManager.BackColorGradientAutoHideStrip = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelManager.ContainerControl = Me
        Me.MessagePanel.Id = New System.Guid("2e6eed79-76bf-43b5-a690-8f0ba0878205")
        Me.PanelManager.Panels.Add(Me.MessagePanel)
        Me.HistoryPanel.Id = New System.Guid("6de1913e-01ae-4c7b-95de-a30c7da5baea")
        Me.PanelManager.Panels.Add(Me.HistoryPanel)
        Me.PanelManager.BeginPanelInfo()
        Me.PanelManager.AddDockPanelInfo(New System.Guid("2e6eed79-76bf-43b5-a690-8f0ba0878205"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(474, 100), True)
        Me.PanelManager.AddDockPanelInfo(New System.Guid("6de1913e-01ae-4c7b-95de-a30c7da5baea"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(474, 132), True)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("2e6eed79-76bf-43b5-a690-8f0ba0878205"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.AddFloatingPanelInfo(New System.Guid("6de1913e-01ae-4c7b-95de-a30c7da5baea"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.PanelManager.EndPanelInfo()
        '
        'MessagePanel
        '
        Me.MessagePanel.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.True
        Me.MessagePanel.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.True
        Me.MessagePanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.MessagePanel.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.MessagePanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.MessagePanel.InnerContainer = Me.MessagePanelContainer
        Me.MessagePanel.Location = New System.Drawing.Point(3, 191)
        Me.MessagePanel.Name = "MessagePanel"
        Me.MessagePanel.Size = New System.Drawing.Size(474, 100)
        Me.MessagePanel.TabIndex = 4
        Me.MessagePanel.TabStop = False
        Me.MessagePanel.Tag = "lng=351;"
        Me.MessagePanel.Text = "Message"
        '
        'MessagePanelContainer
        '
        Me.MessagePanelContainer.Controls.Add(Me.UiGroupBox1)
        Me.MessagePanelContainer.Location = New System.Drawing.Point(1, 27)
        Me.MessagePanelContainer.Name = "MessagePanelContainer"
        Me.MessagePanelContainer.Size = New System.Drawing.Size(472, 72)
        Me.MessagePanelContainer.TabIndex = 3
        Me.MessagePanelContainer.TabStop = False
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox1.Controls.Add(Me.MessageEditBox)
        Me.UiGroupBox1.Controls.Add(Me.SendButton)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(472, 72)
        Me.UiGroupBox1.TabIndex = 2
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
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
        Me.MessageEditBox.Size = New System.Drawing.Size(388, 64)
        Me.MessageEditBox.TabIndex = 0
        Me.MessageEditBox.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        Me.MessageEditBox.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'SendButton
        '
        Me.SendButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SendButton.Enabled = False
        Me.SendButton.Location = New System.Drawing.Point(396, 4)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(72, 64)
        Me.SendButton.TabIndex = 1
        Me.SendButton.Tag = "lng=7;"
        Me.SendButton.Text = "Send"
        Me.SendButton.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'HistoryPanel
        '
        Me.HistoryPanel.AllowPanelDrag = Janus.Windows.UI.InheritableBoolean.True
        Me.HistoryPanel.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.True
        Me.HistoryPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.HistoryPanel.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.HistoryPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.HistoryPanel.InnerContainer = Me.HistoryPanelContainer
        Me.HistoryPanel.Location = New System.Drawing.Point(3, 59)
        Me.HistoryPanel.Name = "HistoryPanel"
        Me.HistoryPanel.Size = New System.Drawing.Size(474, 132)
        Me.HistoryPanel.TabIndex = 7
        Me.HistoryPanel.TabStop = False
        Me.HistoryPanel.Tag = "lng=350;"
        Me.HistoryPanel.Text = "History"
        '
        'HistoryPanelContainer
        '
        Me.HistoryPanelContainer.Controls.Add(Me.ConversationText)
        Me.HistoryPanelContainer.Location = New System.Drawing.Point(1, 23)
        Me.HistoryPanelContainer.Name = "HistoryPanelContainer"
        Me.HistoryPanelContainer.Size = New System.Drawing.Size(472, 108)
        Me.HistoryPanelContainer.TabIndex = 6
        Me.HistoryPanelContainer.TabStop = False
        '
        'Conversation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(480, 294)
        Me.Controls.Add(Me.HistoryPanel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.UserInfoPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(488, 280)
        Me.Name = "Conversation"
        Me.Tag = "lng=6;"
        Me.Text = "Conversation"
        CType(Me.UserInfoPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UserInfoPanel.ResumeLayout(False)
        Me.UserInfoPanel.PerformLayout()
        CType(Me.UserPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConversationContextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MessagePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanelContainer.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.HistoryPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HistoryPanel.ResumeLayout(False)
        Me.HistoryPanelContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UserName As System.Windows.Forms.Label
    Friend WithEvents UserInfoPanel As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents ConversationText As System.Windows.Forms.RichTextBox
    Friend WithEvents UserPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ConversationContextMenu As Tordezo.Common.Components.ContextMenu
    Friend WithEvents HistoryPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents HistoryPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents MessagePanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents MessagePanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents SendButton As Janus.Windows.EditControls.UIButton
    Friend WithEvents MessageEditBox As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents PanelManager As Janus.Windows.UI.Dock.UIPanelManager

End Class
