<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AwayMessagesEditor
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim BackgroundGroupBox As Janus.Windows.EditControls.UIGroupBox
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("sfdgdfgs", 0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AwayMessagesEditor))
        Me.CancelUIButton = New Janus.Windows.EditControls.UIButton
        Me.OKUIButton = New Janus.Windows.EditControls.UIButton
        Me.MessagesListView = New System.Windows.Forms.ListView
        Me.MessageColHeader = New System.Windows.Forms.ColumnHeader
        Me.SmallImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.UiCommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.EditorToolbar = New Janus.Windows.UI.CommandBars.UICommandBar
        Me.NewToolbarCommand = New Janus.Windows.UI.CommandBars.UICommand("New")
        Me.EditToolbarCommand = New Janus.Windows.UI.CommandBars.UICommand("Edit")
        Me.DeleteToolbarCommand = New Janus.Windows.UI.CommandBars.UICommand("Delete")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.DefaultToolbarCommand = New Janus.Windows.UI.CommandBars.UICommand("Default")
        Me.NewCommand = New Janus.Windows.UI.CommandBars.UICommand("New")
        Me.EditCommand = New Janus.Windows.UI.CommandBars.UICommand("Edit")
        Me.DeleteCommand = New Janus.Windows.UI.CommandBars.UICommand("Delete")
        Me.DefaultCommand = New Janus.Windows.UI.CommandBars.UICommand("Default")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        BackgroundGroupBox = New Janus.Windows.EditControls.UIGroupBox
        CType(BackgroundGroupBox, System.ComponentModel.ISupportInitialize).BeginInit()
        BackgroundGroupBox.SuspendLayout()
        CType(Me.UiCommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EditorToolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundGroupBox
        '
        BackgroundGroupBox.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        BackgroundGroupBox.Controls.Add(Me.CancelUIButton)
        BackgroundGroupBox.Controls.Add(Me.OKUIButton)
        BackgroundGroupBox.Controls.Add(Me.MessagesListView)
        BackgroundGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        BackgroundGroupBox.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        BackgroundGroupBox.Location = New System.Drawing.Point(0, 26)
        BackgroundGroupBox.Name = "BackgroundGroupBox"
        BackgroundGroupBox.Size = New System.Drawing.Size(415, 251)
        BackgroundGroupBox.TabIndex = 0
        BackgroundGroupBox.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'CancelUIButton
        '
        Me.CancelUIButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelUIButton.Location = New System.Drawing.Point(337, 223)
        Me.CancelUIButton.Name = "CancelUIButton"
        Me.CancelUIButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelUIButton.TabIndex = 16
        Me.CancelUIButton.Tag = "lng=2;"
        Me.CancelUIButton.Text = "&Cancel"
        Me.CancelUIButton.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'OKUIButton
        '
        Me.OKUIButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKUIButton.Location = New System.Drawing.Point(257, 223)
        Me.OKUIButton.Name = "OKUIButton"
        Me.OKUIButton.Size = New System.Drawing.Size(75, 23)
        Me.OKUIButton.TabIndex = 15
        Me.OKUIButton.Tag = "lng=1;"
        Me.OKUIButton.Text = "&OK"
        Me.OKUIButton.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'MessagesListView
        '
        Me.MessagesListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessagesListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.MessageColHeader})
        Me.MessagesListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.MessagesListView.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.MessagesListView.LabelEdit = True
        Me.MessagesListView.Location = New System.Drawing.Point(3, 3)
        Me.MessagesListView.MultiSelect = False
        Me.MessagesListView.Name = "MessagesListView"
        Me.MessagesListView.ShowGroups = False
        Me.MessagesListView.Size = New System.Drawing.Size(409, 214)
        Me.MessagesListView.SmallImageList = Me.SmallImageList
        Me.MessagesListView.TabIndex = 3
        Me.MessagesListView.UseCompatibleStateImageBehavior = False
        Me.MessagesListView.View = System.Windows.Forms.View.Details
        '
        'MessageColHeader
        '
        Me.MessageColHeader.Text = "Message"
        '
        'SmallImageList
        '
        Me.SmallImageList.ImageStream = CType(resources.GetObject("SmallImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallImageList.Images.SetKeyName(0, "AwayMessage")
        Me.SmallImageList.Images.SetKeyName(1, "Star")
        '
        'UiCommandManager
        '
        Me.UiCommandManager.BottomRebar = Me.BottomRebar1
        Me.UiCommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.EditorToolbar})
        Me.UiCommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.NewCommand, Me.EditCommand, Me.DeleteCommand, Me.DefaultCommand})
        Me.UiCommandManager.ContainerControl = Me
        Me.UiCommandManager.Id = New System.Guid("f1806f75-a036-42c5-a71c-da56c8e2c61c")
        Me.UiCommandManager.LeftRebar = Me.LeftRebar1
        Me.UiCommandManager.RightRebar = Me.RightRebar1
        Me.UiCommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.UiCommandManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 0)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(0, 0)
        Me.BottomRebar1.TabIndex = 0
        '
        'EditorToolbar
        '
        Me.EditorToolbar.AllowClose = Janus.Windows.UI.InheritableBoolean.False
        Me.EditorToolbar.AllowCustomize = Janus.Windows.UI.InheritableBoolean.False
        Me.EditorToolbar.CommandManager = Me.UiCommandManager
        Me.EditorToolbar.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.NewToolbarCommand, Me.EditToolbarCommand, Me.DeleteToolbarCommand, Me.Separator1, Me.DefaultToolbarCommand})
        Me.EditorToolbar.Key = "EditorToolbar"
        Me.EditorToolbar.Location = New System.Drawing.Point(0, 0)
        Me.EditorToolbar.LockCommandBar = Janus.Windows.UI.InheritableBoolean.True
        Me.EditorToolbar.Name = "EditorToolbar"
        Me.EditorToolbar.RowIndex = 0
        Me.EditorToolbar.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.False
        Me.EditorToolbar.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.False
        Me.EditorToolbar.Size = New System.Drawing.Size(88, 26)
        Me.EditorToolbar.TabIndex = 0
        Me.EditorToolbar.Text = "EditorToolbar"
        '
        'NewToolbarCommand
        '
        Me.NewToolbarCommand.Key = "New"
        Me.NewToolbarCommand.Name = "NewToolbarCommand"
        '
        'EditToolbarCommand
        '
        Me.EditToolbarCommand.Key = "Edit"
        Me.EditToolbarCommand.Name = "EditToolbarCommand"
        '
        'DeleteToolbarCommand
        '
        Me.DeleteToolbarCommand.Key = "Delete"
        Me.DeleteToolbarCommand.Name = "DeleteToolbarCommand"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'DefaultToolbarCommand
        '
        Me.DefaultToolbarCommand.Key = "Default"
        Me.DefaultToolbarCommand.Name = "DefaultToolbarCommand"
        '
        'NewCommand
        '
        Me.NewCommand.Key = "New"
        Me.NewCommand.Name = "NewCommand"
        Me.NewCommand.TagString = "ttl=235;"
        '
        'EditCommand
        '
        Me.EditCommand.Key = "Edit"
        Me.EditCommand.Name = "EditCommand"
        Me.EditCommand.TagString = "ttl=486;"
        '
        'DeleteCommand
        '
        Me.DeleteCommand.Key = "Delete"
        Me.DeleteCommand.Name = "DeleteCommand"
        Me.DeleteCommand.TagString = "ttl=105;"
        '
        'DefaultCommand
        '
        Me.DefaultCommand.Key = "Default"
        Me.DefaultCommand.Name = "DefaultCommand"
        Me.DefaultCommand.TagString = "ttl=487;"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.UiCommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 0)
        Me.LeftRebar1.TabIndex = 0
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.UiCommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(0, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 0)
        Me.RightRebar1.TabIndex = 0
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.EditorToolbar})
        Me.TopRebar1.CommandManager = Me.UiCommandManager
        Me.TopRebar1.Controls.Add(Me.EditorToolbar)
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(415, 26)
        Me.TopRebar1.TabIndex = 1
        '
        'AwayMessagesEditor
        '
        Me.AcceptButton = Me.OKUIButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelUIButton
        Me.ClientSize = New System.Drawing.Size(415, 277)
        Me.Controls.Add(BackgroundGroupBox)
        Me.Controls.Add(Me.TopRebar1)
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "AwayMessagesEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "lng=485;"
        Me.Text = "AwayMessagesEditor"
        CType(BackgroundGroupBox, System.ComponentModel.ISupportInitialize).EndInit()
        BackgroundGroupBox.ResumeLayout(False)
        CType(Me.UiCommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EditorToolbar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MessagesListView As System.Windows.Forms.ListView
    Friend WithEvents SmallImageList As System.Windows.Forms.ImageList
    Friend WithEvents UiCommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents EditorToolbar As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents NewToolbarCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents EditToolbarCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DeleteToolbarCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DefaultToolbarCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents NewCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents EditCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DeleteCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents DefaultCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents CancelUIButton As Janus.Windows.EditControls.UIButton
    Friend WithEvents OKUIButton As Janus.Windows.EditControls.UIButton
    Friend WithEvents MessageColHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
End Class
