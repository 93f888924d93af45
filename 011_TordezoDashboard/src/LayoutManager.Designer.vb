Imports System.Resources
Imports Janus.Windows.UI.CommandBars

Partial Class LayoutManager
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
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
    Private WithEvents NameColumn As System.Windows.Forms.ColumnHeader
    Private WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Private WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Private WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Private WithEvents NewCommand1 As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents PropertiesCommand As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents DeleteCommand As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents ImportCommand As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents ExportCommand As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents PropertiesCommand1 As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents DeleteCommand1 As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents ImportCommand1 As Janus.Windows.UI.CommandBars.UICommand
    Private WithEvents ExportCommand1 As Janus.Windows.UI.CommandBars.UICommand
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(LayoutManager))
        Me.LayoutsList = New System.Windows.Forms.ListView()
        Me.NameColumn = New System.Windows.Forms.ColumnHeader()
        Me.LayoutImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.UiCommandBar1 = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.NewCommand1 = New Janus.Windows.UI.CommandBars.UICommand("NewCommand")
        Me.PropertiesCommand1 = New Janus.Windows.UI.CommandBars.UICommand("PropertiesCommand")
        Me.DeleteCommand1 = New Janus.Windows.UI.CommandBars.UICommand("DeleteCommand")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ImportCommand1 = New Janus.Windows.UI.CommandBars.UICommand("ImportCommand")
        Me.ExportCommand1 = New Janus.Windows.UI.CommandBars.UICommand("ExportCommand")
        Me.NewCommand = New Janus.Windows.UI.CommandBars.UICommand("NewCommand")
        Me.PropertiesCommand = New Janus.Windows.UI.CommandBars.UICommand("PropertiesCommand")
        Me.DeleteCommand = New Janus.Windows.UI.CommandBars.UICommand("DeleteCommand")
        Me.ImportCommand = New Janus.Windows.UI.CommandBars.UICommand("ImportCommand")
        Me.ExportCommand = New Janus.Windows.UI.CommandBars.UICommand("ExportCommand")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TitleLabel = New System.Windows.Forms.Label()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiCommandBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LayoutsList
        '
        Me.LayoutsList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LayoutsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameColumn})
        Me.LayoutsList.FullRowSelect = True
        Me.LayoutsList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LayoutsList.HideSelection = False
        Me.LayoutsList.Location = New System.Drawing.Point(4, 32)
        Me.LayoutsList.MultiSelect = False
        Me.LayoutsList.Name = "LayoutsList"
        Me.LayoutsList.Size = New System.Drawing.Size(548, 264)
        Me.LayoutsList.SmallImageList = Me.LayoutImageList
        Me.LayoutsList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.LayoutsList.TabIndex = 0
        Me.LayoutsList.View = System.Windows.Forms.View.Details
        '
        'NameColumn
        '
        Me.NameColumn.Text = "Name"
        Me.NameColumn.Width = 290
        '
        'LayoutImageList
        '
        Me.LayoutImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.LayoutImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.LayoutImageList.ImageStream = CType(resources.GetObject("LayoutImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.LayoutImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CloseButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(476, 300)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(77, 22)
        Me.CloseButton.TabIndex = 7
        Me.CloseButton.Tag = "lng=2"
        Me.CloseButton.Text = "&Cancel"
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(392, 300)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(77, 22)
        Me.OKButton.TabIndex = 6
        Me.OKButton.Tag = "lng=59"
        Me.OKButton.Text = "&Open"
        '
        'CommandManager
        '
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        Me.CommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBar1})
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.NewCommand, Me.PropertiesCommand, Me.DeleteCommand, Me.ImportCommand, Me.ExportCommand})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.DaysForInfrequency = 5
        Me.CommandManager.Id = New System.Guid("a954a9b9-f7a5-4b1d-b682-7a2f90c2b978")
        Me.CommandManager.ImageList = Me.LayoutImageList
        Me.CommandManager.LeftRebar = Me.LeftRebar1
        Me.CommandManager.RightRebar = Me.RightRebar1
        Me.CommandManager.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.CommandManager.ShowQuickCustomizeMenu = False
        Me.CommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.CommandManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 290)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(624, 0)
        Me.BottomRebar1.TabIndex = 13
        '
        'UiCommandBar1
        '
        Me.UiCommandBar1.AllowClose = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBar1.AllowCustomize = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBar1.CommandManager = Me.CommandManager
        Me.UiCommandBar1.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.NewCommand1, Me.PropertiesCommand1, Me.DeleteCommand1, Me.Separator1, Me.ImportCommand1, Me.ExportCommand1})
        Me.UiCommandBar1.CommandsStyle = Janus.Windows.UI.CommandBars.CommandStyle.Image
        Me.UiCommandBar1.Key = "CommandBar1"
        Me.UiCommandBar1.Location = New System.Drawing.Point(0, 0)
        Me.UiCommandBar1.LockCommandBar = Janus.Windows.UI.InheritableBoolean.[True]
        Me.UiCommandBar1.Name = "UiCommandBar1"
        Me.UiCommandBar1.RowIndex = 0
        Me.UiCommandBar1.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.UiCommandBar1.Size = New System.Drawing.Size(556, 26)
        Me.UiCommandBar1.TabIndex = 0
        Me.UiCommandBar1.Text = "CommandBar1"
        Me.UiCommandBar1.Wrappable = Janus.Windows.UI.InheritableBoolean.[True]
        '
        'NewCommand1
        '
        Me.NewCommand1.Key = "NewCommand"
        Me.NewCommand1.Name = "NewCommand1"
        '
        'PropertiesCommand1
        '
        Me.PropertiesCommand1.Key = "PropertiesCommand"
        Me.PropertiesCommand1.Name = "PropertiesCommand1"
        '
        'DeleteCommand1
        '
        Me.DeleteCommand1.Key = "DeleteCommand"
        Me.DeleteCommand1.Name = "DeleteCommand1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'ImportCommand1
        '
        Me.ImportCommand1.Key = "ImportCommand"
        Me.ImportCommand1.Name = "ImportCommand1"
        '
        'ExportCommand1
        '
        Me.ExportCommand1.Key = "ExportCommand"
        Me.ExportCommand1.Name = "ExportCommand1"
        '
        'NewCommand
        '
        Me.NewCommand.ImageIndex = 3
        Me.NewCommand.Key = "NewCommand"
        Me.NewCommand.Name = "NewCommand"
        Me.NewCommand.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.NewCommand.TagString = "ttl=235"
        Me.NewCommand.ToolTipText = "New"
        '
        'PropertiesCommand
        '
        Me.PropertiesCommand.ImageIndex = 4
        Me.PropertiesCommand.Key = "PropertiesCommand"
        Me.PropertiesCommand.Name = "PropertiesCommand"
        Me.PropertiesCommand.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.PropertiesCommand.TagString = "ttl=236"
        Me.PropertiesCommand.ToolTipText = "Properties"
        '
        'DeleteCommand
        '
        Me.DeleteCommand.ImageIndex = 5
        Me.DeleteCommand.Key = "DeleteCommand"
        Me.DeleteCommand.Name = "DeleteCommand"
        Me.DeleteCommand.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.DeleteCommand.TagString = "ttl=237"
        Me.DeleteCommand.ToolTipText = "Delete"
        '
        'ImportCommand
        '
        Me.ImportCommand.ImageIndex = 6
        Me.ImportCommand.Key = "ImportCommand"
        Me.ImportCommand.Name = "ImportCommand"
        Me.ImportCommand.TagString = "ttl=238"
        Me.ImportCommand.ToolTipText = "Import"
        '
        'ExportCommand
        '
        Me.ExportCommand.ImageIndex = 7
        Me.ExportCommand.Key = "ExportCommand"
        Me.ExportCommand.Name = "ExportCommand"
        Me.ExportCommand.TagString = "ttl=239"
        Me.ExportCommand.ToolTipText = "Export"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 26)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 264)
        Me.LeftRebar1.TabIndex = 14
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(624, 26)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 264)
        Me.RightRebar1.TabIndex = 15
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.UiCommandBar1})
        Me.TopRebar1.CommandManager = Me.CommandManager
        Me.TopRebar1.Controls.Add(Me.UiCommandBar1)
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(556, 26)
        Me.TopRebar1.TabIndex = 12
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.Location = New System.Drawing.Point(8, 304)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(272, 16)
        Me.TitleLabel.TabIndex = 13
        '
        'LayoutManager
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(556, 326)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.LayoutsList)
        Me.Controls.Add(Me.TopRebar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 300)
        Me.Name = "LayoutManager"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=133"
        Me.Text = "Open Layout"
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiCommandBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents LayoutsList As System.Windows.Forms.ListView
    Private WithEvents CloseButton As System.Windows.Forms.Button
    Private WithEvents OKButton As System.Windows.Forms.Button
    Private WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Private WithEvents TitleLabel As System.Windows.Forms.Label
    Private WithEvents LayoutImageList As System.Windows.Forms.ImageList
    Private WithEvents CommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Private WithEvents UiCommandBar1 As Janus.Windows.UI.CommandBars.UICommandBar
    Private WithEvents NewCommand As Janus.Windows.UI.CommandBars.UICommand
End Class
