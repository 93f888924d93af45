<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConversationHistory
    Inherits Tordezo.Core.TranslatableForm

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ConversationHistory))
        Me.ToolbarImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.MainCommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.HistoryUICommandBar = New Janus.Windows.UI.CommandBars.UICommandBar
        Me.SaveCommand1 = New Janus.Windows.UI.CommandBars.UICommand("SaveCommand")
        Me.RefreshCommand1 = New Janus.Windows.UI.CommandBars.UICommand("RefreshCommand")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Period1 = New Janus.Windows.UI.CommandBars.UICommand("Period")
        Me.PrintCommand = New Janus.Windows.UI.CommandBars.UICommand("PrintCommand")
        Me.RefreshCommand = New Janus.Windows.UI.CommandBars.UICommand("RefreshCommand")
        Me.Period = New Janus.Windows.UI.CommandBars.UICommand("Period")
        Me.SaveCommand = New Janus.Windows.UI.CommandBars.UICommand("SaveCommand")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.History = New System.Windows.Forms.RichTextBox
        Me.HistoryContextMenu = New Tordezo.Common.Components.ContextMenu
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog
        CType(Me.MainCommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HistoryUICommandBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.HistoryContextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolbarImageList
        '
        Me.ToolbarImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ToolbarImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ToolbarImageList.ImageStream = CType(resources.GetObject("ToolbarImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ToolbarImageList.TransparentColor = System.Drawing.Color.Fuchsia
        '
        'MainCommandManager
        '
        Me.MainCommandManager.AllowClose = Janus.Windows.UI.InheritableBoolean.False
        Me.MainCommandManager.AllowCustomize = Janus.Windows.UI.InheritableBoolean.False
        Me.MainCommandManager.BottomRebar = Me.BottomRebar1
        Me.MainCommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.HistoryUICommandBar})
        Me.MainCommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.PrintCommand, Me.RefreshCommand, Me.Period, Me.SaveCommand})
        Me.MainCommandManager.ContainerControl = Me
        Me.MainCommandManager.Id = New System.Guid("e98c9024-e61c-4541-904c-9f65b4c7d9e2")
        Me.MainCommandManager.ImageList = Me.ToolbarImageList
        Me.MainCommandManager.LeftRebar = Me.LeftRebar1
        Me.MainCommandManager.RightRebar = Me.RightRebar1
        Me.MainCommandManager.ShowQuickCustomizeMenu = False
        Me.MainCommandManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.MainCommandManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 0)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.TabIndex = 0
        '
        'HistoryUICommandBar
        '
        Me.HistoryUICommandBar.AllowClose = Janus.Windows.UI.InheritableBoolean.False
        Me.HistoryUICommandBar.AllowCustomize = Janus.Windows.UI.InheritableBoolean.False
        Me.HistoryUICommandBar.AllowMerge = Janus.Windows.UI.InheritableBoolean.False
        Me.HistoryUICommandBar.CommandManager = Me.MainCommandManager
        Me.HistoryUICommandBar.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.SaveCommand1, Me.RefreshCommand1, Me.Separator3, Me.Period1})
        Me.HistoryUICommandBar.CommandsStyle = Janus.Windows.UI.CommandBars.CommandStyle.Text
        Me.HistoryUICommandBar.Key = "HistoryUICommandBar"
        Me.HistoryUICommandBar.Location = New System.Drawing.Point(0, 0)
        Me.HistoryUICommandBar.LockCommandBar = Janus.Windows.UI.InheritableBoolean.True
        Me.HistoryUICommandBar.Name = "HistoryUICommandBar"
        Me.HistoryUICommandBar.RowIndex = 0
        Me.HistoryUICommandBar.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.False
        Me.HistoryUICommandBar.Size = New System.Drawing.Size(480, 26)
        Me.HistoryUICommandBar.TabIndex = 0
        Me.HistoryUICommandBar.Text = "HistoryUICommandBar"
        Me.HistoryUICommandBar.View = Janus.Windows.UI.CommandBars.View.DropDown
        Me.HistoryUICommandBar.Wrappable = Janus.Windows.UI.InheritableBoolean.True
        '
        'SaveCommand1
        '
        Me.SaveCommand1.Key = "SaveCommand"
        Me.SaveCommand1.Name = "SaveCommand1"
        '
        'RefreshCommand1
        '
        Me.RefreshCommand1.Key = "RefreshCommand"
        Me.RefreshCommand1.Name = "RefreshCommand1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'Period1
        '
        Me.Period1.Key = "Period"
        Me.Period1.Name = "Period1"
        '
        'PrintCommand
        '
        Me.PrintCommand.ImageIndex = 1
        Me.PrintCommand.Key = "PrintCommand"
        Me.PrintCommand.Name = "PrintCommand"
        Me.PrintCommand.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.PrintCommand.TagString = "lng=11;"
        Me.PrintCommand.Text = "Print"
        '
        'RefreshCommand
        '
        Me.RefreshCommand.ImageIndex = 0
        Me.RefreshCommand.Key = "RefreshCommand"
        Me.RefreshCommand.Name = "RefreshCommand"
        Me.RefreshCommand.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.RefreshCommand.TagString = "lng=12;ttl=12;"
        Me.RefreshCommand.Text = "Refresh"
        '
        'Period
        '
        Me.Period.CommandType = Janus.Windows.UI.CommandBars.CommandType.Combo
        Me.Period.ControlWidth = 200
        Me.Period.IsEditableControl = Janus.Windows.UI.InheritableBoolean.True
        Me.Period.Key = "Period"
        Me.Period.Name = "Period"
        Me.Period.TagString = "lng=13;ttl=13;"
        Me.Period.Text = "Period"
        Me.Period.ToolTipText = "Period"
        '
        'SaveCommand
        '
        Me.SaveCommand.ImageIndex = 2
        Me.SaveCommand.Key = "SaveCommand"
        Me.SaveCommand.Name = "SaveCommand"
        Me.SaveCommand.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.SaveCommand.Tag = ""
        Me.SaveCommand.TagString = "lng=330;ttl=330;"
        Me.SaveCommand.Text = "Save History"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.MainCommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.TabIndex = 0
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.MainCommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(0, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.TabIndex = 0
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.HistoryUICommandBar})
        Me.TopRebar1.CommandManager = Me.MainCommandManager
        Me.TopRebar1.Controls.Add(Me.HistoryUICommandBar)
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(480, 26)
        Me.TopRebar1.TabIndex = 0
        '
        'History
        '
        Me.History.Dock = System.Windows.Forms.DockStyle.Fill
        Me.History.Location = New System.Drawing.Point(0, 26)
        Me.History.Name = "History"
        Me.History.ReadOnly = True
        Me.History.Size = New System.Drawing.Size(480, 380)
        Me.History.TabIndex = 1
        Me.History.Text = ""
        '
        'HistoryContextMenu
        '
        Me.HistoryContextMenu.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'SaveFile
        '
        Me.SaveFile.DefaultExt = "log"
        Me.SaveFile.Filter = "History Log Files (*.log)|*.log"
        '
        'ConversationHistory
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 406)
        Me.Controls.Add(Me.History)
        Me.Controls.Add(Me.TopRebar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ConversationHistory"
        Me.Tag = "lng=10;"
        Me.Text = "Message History"
        CType(Me.MainCommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HistoryUICommandBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.HistoryContextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolbarImageList As System.Windows.Forms.ImageList
    Friend WithEvents MainCommandManager As Janus.Windows.UI.CommandBars.UICommandManager
    Friend WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Friend WithEvents PrintCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents RefreshCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents RefreshCommand1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents History As System.Windows.Forms.RichTextBox
    Friend WithEvents Period As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Period1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents HistoryContextMenu As Tordezo.Common.Components.ContextMenu
    Friend WithEvents HistoryUICommandBar As Janus.Windows.UI.CommandBars.UICommandBar
    Friend WithEvents SaveCommand As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents SaveCommand1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
End Class
