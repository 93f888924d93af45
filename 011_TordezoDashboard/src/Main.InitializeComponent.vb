Option Strict On
Option Explicit On 

Imports System.IO
Imports dotNetCharting.WinForms
Imports Tordezo.Interop

Imports Tordezo.Core
Imports Tordezo.Core.Common
Imports Tordezo.Foundation
Imports Tordezo.Foundation.Graphics
Imports Microsoft.Win32

Imports ActiproSoftware.SyntaxEditor
Imports Janus.Windows.UI.CommandBars

Partial Public Class Main
    Inherits TranslatableForm
#Region " Designer Generated Code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Dim UICommandCategory1 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UICommandCategory2 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UICommandCategory3 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UICommandCategory4 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UICommandCategory5 As Janus.Windows.UI.CommandBars.UICommandCategory = New Janus.Windows.UI.CommandBars.UICommandCategory()
        Dim UIStatusBarPanel1 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim UIStatusBarPanel2 As Janus.Windows.UI.StatusBar.UIStatusBarPanel = New Janus.Windows.UI.StatusBar.UIStatusBarPanel()
        Dim ChartCopyPNGToClipboard2 As Janus.Windows.UI.CommandBars.UICommand = New Janus.Windows.UI.CommandBars.UICommand("ChartCopyPNGToClipboard")
        Me.StatusBar = New Janus.Windows.UI.StatusBar.UIStatusBar()
        Me.CommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.jcbMenu = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.File1 = New Janus.Windows.UI.CommandBars.UICommand("File")
        Me.Edit1 = New Janus.Windows.UI.CommandBars.UICommand("Edit")
        Me.Layout1 = New Janus.Windows.UI.CommandBars.UICommand("Layout")
        Me.Chart1 = New Janus.Windows.UI.CommandBars.UICommand("Chart")
        Me.Tools1 = New Janus.Windows.UI.CommandBars.UICommand("Tools")
        Me.Help2 = New Janus.Windows.UI.CommandBars.UICommand("Help")
        Me.StandardToolbar = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.LayoutNew2 = New Janus.Windows.UI.CommandBars.UICommand("LayoutNew")
        Me.LayoutOpen2 = New Janus.Windows.UI.CommandBars.UICommand("LayoutOpen")
        Me.LayoutSave2 = New Janus.Windows.UI.CommandBars.UICommand("LayoutSave")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.LayoutNewPanel2 = New Janus.Windows.UI.CommandBars.UICommand("LayoutNewPanel")
        Me.LayoutRemovePanel2 = New Janus.Windows.UI.CommandBars.UICommand("LayoutRemovePanel")
        Me.Separator11 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartNew2 = New Janus.Windows.UI.CommandBars.UICommand("ChartNew")
        Me.ChartRemove2 = New Janus.Windows.UI.CommandBars.UICommand("ChartRemove")
        Me.Separator10 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartRefresh2 = New Janus.Windows.UI.CommandBars.UICommand("ChartRefresh")
        Me.ChartRefreshAll2 = New Janus.Windows.UI.CommandBars.UICommand("ChartRefreshAll")
        Me.ChartStopRefresh2 = New Janus.Windows.UI.CommandBars.UICommand("ChartStopRefresh")
        Me.Separator13 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartProperties2 = New Janus.Windows.UI.CommandBars.UICommand("ChartProperties")
        Me.Separator9 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartLevelUp2 = New Janus.Windows.UI.CommandBars.UICommand("ChartLevelUp")
        Me.Separator14 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ToolsOptions2 = New Janus.Windows.UI.CommandBars.UICommand("ToolsOptions")
        Me.File = New Janus.Windows.UI.CommandBars.UICommand("File")
        Me.Open1 = New Janus.Windows.UI.CommandBars.UICommand("FileOpenDatabase")
        Me.FileCloseDatabase1 = New Janus.Windows.UI.CommandBars.UICommand("FileCloseDatabase")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.FileChangeUser1 = New Janus.Windows.UI.CommandBars.UICommand("FileChangeUser")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.FileWelcome1 = New Janus.Windows.UI.CommandBars.UICommand("FileWelcome")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.FileExot1 = New Janus.Windows.UI.CommandBars.UICommand("FileExit")
        Me.FileOpenDatabase = New Janus.Windows.UI.CommandBars.UICommand("FileOpenDatabase")
        Me.FileCloseDatabase = New Janus.Windows.UI.CommandBars.UICommand("FileCloseDatabase")
        Me.FileChangeUser = New Janus.Windows.UI.CommandBars.UICommand("FileChangeUser")
        Me.FileWelcome = New Janus.Windows.UI.CommandBars.UICommand("FileWelcome")
        Me.FilExit = New Janus.Windows.UI.CommandBars.UICommand("FileExit")
        Me.Tools = New Janus.Windows.UI.CommandBars.UICommand("Tools")
        Me.Options1 = New Janus.Windows.UI.CommandBars.UICommand("ToolsOptions")
        Me.ToolsOptions = New Janus.Windows.UI.CommandBars.UICommand("ToolsOptions")
        Me.LayoutMenu = New Janus.Windows.UI.CommandBars.UICommand("Layout")
        Me.LayoutNew1 = New Janus.Windows.UI.CommandBars.UICommand("LayoutNew")
        Me.LayoutOpen1 = New Janus.Windows.UI.CommandBars.UICommand("LayoutOpen")
        Me.LayoutClose1 = New Janus.Windows.UI.CommandBars.UICommand("LayoutClose")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.LayoutSave1 = New Janus.Windows.UI.CommandBars.UICommand("LayoutSave")
        Me.LayoutSaveAs1 = New Janus.Windows.UI.CommandBars.UICommand("LayoutSaveAs")
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.LayoutNewPanel1 = New Janus.Windows.UI.CommandBars.UICommand("LayoutNewPanel")
        Me.LayoutRemovePanel1 = New Janus.Windows.UI.CommandBars.UICommand("LayoutRemovePanel")
        Me.LayoutRenamePanel1 = New Janus.Windows.UI.CommandBars.UICommand("LayoutRenamePanel")
        Me.LayoutNew = New Janus.Windows.UI.CommandBars.UICommand("LayoutNew")
        Me.LayoutOpen = New Janus.Windows.UI.CommandBars.UICommand("LayoutOpen")
        Me.LayoutClose = New Janus.Windows.UI.CommandBars.UICommand("LayoutClose")
        Me.LayoutSave = New Janus.Windows.UI.CommandBars.UICommand("LayoutSave")
        Me.LayoutSaveAs = New Janus.Windows.UI.CommandBars.UICommand("LayoutSaveAs")
        Me.LayoutNewPanel = New Janus.Windows.UI.CommandBars.UICommand("LayoutNewPanel")
        Me.LayoutRemovePanel = New Janus.Windows.UI.CommandBars.UICommand("LayoutRemovePanel")
        Me.Chart = New Janus.Windows.UI.CommandBars.UICommand("Chart")
        Me.ChartNew1 = New Janus.Windows.UI.CommandBars.UICommand("ChartNew")
        Me.ChartRemove1 = New Janus.Windows.UI.CommandBars.UICommand("ChartRemove")
        Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartRefresh1 = New Janus.Windows.UI.CommandBars.UICommand("ChartRefresh")
        Me.ChartRefreshAll1 = New Janus.Windows.UI.CommandBars.UICommand("ChartRefreshAll")
        Me.ChartStopRefresh1 = New Janus.Windows.UI.CommandBars.UICommand("ChartStopRefresh")
        Me.Separator12 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartExport1 = New Janus.Windows.UI.CommandBars.UICommand("ChartExport")
        Me.ChartCopyPNGToClipboard1 = New Janus.Windows.UI.CommandBars.UICommand("ChartCopyPNGToClipboard")
        Me.Separator16 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartProperties1 = New Janus.Windows.UI.CommandBars.UICommand("ChartProperties")
        Me.Separator15 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartLevelUp3 = New Janus.Windows.UI.CommandBars.UICommand("ChartLevelUp")
        Me.ChartNew = New Janus.Windows.UI.CommandBars.UICommand("ChartNew")
        Me.ChartRemove = New Janus.Windows.UI.CommandBars.UICommand("ChartRemove")
        Me.ChartRefresh = New Janus.Windows.UI.CommandBars.UICommand("ChartRefresh")
        Me.ChartRefreshAll = New Janus.Windows.UI.CommandBars.UICommand("ChartRefreshAll")
        Me.ChartProperties = New Janus.Windows.UI.CommandBars.UICommand("ChartProperties")
        Me.LayoutRenamePanel = New Janus.Windows.UI.CommandBars.UICommand("LayoutRenamePanel")
        Me.ChartLevelUp = New Janus.Windows.UI.CommandBars.UICommand("ChartLevelUp")
        Me.ChartCopy = New Janus.Windows.UI.CommandBars.UICommand("ChartCopy")
        Me.ChartCut = New Janus.Windows.UI.CommandBars.UICommand("ChartCut")
        Me.ChartPaste = New Janus.Windows.UI.CommandBars.UICommand("ChartPaste")
        Me.Edit = New Janus.Windows.UI.CommandBars.UICommand("Edit")
        Me.ChartCut1 = New Janus.Windows.UI.CommandBars.UICommand("ChartCut")
        Me.ChartCopy1 = New Janus.Windows.UI.CommandBars.UICommand("ChartCopy")
        Me.ChartPaste1 = New Janus.Windows.UI.CommandBars.UICommand("ChartPaste")
        Me.ChartExport = New Janus.Windows.UI.CommandBars.UICommand("ChartExport")
        Me.OpenDashboard = New Janus.Windows.UI.CommandBars.UICommand("OpenDashboard")
        Me.ChartCopyPNGToClipboard = New Janus.Windows.UI.CommandBars.UICommand("ChartCopyPNGToClipboard")
        Me.ChartStopRefresh = New Janus.Windows.UI.CommandBars.UICommand("ChartStopRefresh")
        Me.Help = New Janus.Windows.UI.CommandBars.UICommand("Help")
        Me.HelpHelp2 = New Janus.Windows.UI.CommandBars.UICommand("HelpHelp")
        Me.HelpHelp = New Janus.Windows.UI.CommandBars.UICommand("HelpHelp")
        Me.ChartContextMenu = New Janus.Windows.UI.CommandBars.UIContextMenu()
        Me.ChartLevelUp1 = New Janus.Windows.UI.CommandBars.UICommand("ChartLevelUp")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartRemove3 = New Janus.Windows.UI.CommandBars.UICommand("ChartRemove")
        Me.Separator18 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartRefresh3 = New Janus.Windows.UI.CommandBars.UICommand("ChartRefresh")
        Me.Separator19 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartCut2 = New Janus.Windows.UI.CommandBars.UICommand("ChartCut")
        Me.ChartCopy2 = New Janus.Windows.UI.CommandBars.UICommand("ChartCopy")
        Me.Separator21 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartExport3 = New Janus.Windows.UI.CommandBars.UICommand("ChartExport")
        Me.Separator20 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ChartProperties3 = New Janus.Windows.UI.CommandBars.UICommand("ChartProperties")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.ToolsOptions1 = New Janus.Windows.UI.CommandBars.UICommand("ToolsOptions")
        Me.PanelManager = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.ChartExport2 = New Janus.Windows.UI.CommandBars.UICommand("ChartExport")
        Me.Separator17 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.NotifyIcon = New Tordezo.Common.Components.NotifyIcon(Me.components)
        Me.TrayContextMenu = New Tordezo.Common.Components.ContextMenu()
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.jcbMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StandardToolbar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartContextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrayContextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 418)
        Me.StatusBar.Name = "StatusBar"
        UIStatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        UIStatusBarPanel1.BorderColor = System.Drawing.Color.Empty
        UIStatusBarPanel1.Key = ""
        UIStatusBarPanel1.ProgressBarValue = 0
        UIStatusBarPanel1.Width = 501
        UIStatusBarPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        UIStatusBarPanel2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        UIStatusBarPanel2.BorderColor = System.Drawing.Color.Empty
        UIStatusBarPanel2.Key = ""
        UIStatusBarPanel2.MinWidth = 100
        UIStatusBarPanel2.ProgressBarValue = 0
        Me.StatusBar.Panels.AddRange(New Janus.Windows.UI.StatusBar.UIStatusBarPanel() {UIStatusBarPanel1, UIStatusBarPanel2})
        Me.StatusBar.PanelsBorderColor = System.Drawing.SystemColors.ControlDark
        Me.StatusBar.Size = New System.Drawing.Size(624, 20)
        Me.StatusBar.TabIndex = 8
        Me.StatusBar.TabStop = False
        Me.StatusBar.Text = "uiStatusBar1"
        '
        'CommandManager
        '
        Me.CommandManager.AllowMerge = False
        Me.CommandManager.BottomRebar = Me.BottomRebar1
        UICommandCategory1.CategoryName = "File"
        UICommandCategory2.CategoryName = "Tools"
        UICommandCategory3.CategoryName = "Layout"
        UICommandCategory4.CategoryName = "Chart"
        UICommandCategory5.CategoryName = "Help"
        Me.CommandManager.Categories.AddRange(New Janus.Windows.UI.CommandBars.UICommandCategory() {UICommandCategory1, UICommandCategory2, UICommandCategory3, UICommandCategory4, UICommandCategory5})
        Me.CommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.jcbMenu, Me.StandardToolbar})
        Me.CommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.File, Me.FileOpenDatabase, Me.FileCloseDatabase, Me.FileChangeUser, Me.FileWelcome, Me.FilExit, Me.Tools, Me.ToolsOptions, Me.LayoutMenu, Me.LayoutNew, Me.LayoutOpen, Me.LayoutClose, Me.LayoutSave, Me.LayoutSaveAs, Me.LayoutNewPanel, Me.LayoutRemovePanel, Me.Chart, Me.ChartNew, Me.ChartRemove, Me.ChartRefresh, Me.ChartRefreshAll, Me.ChartProperties, Me.LayoutRenamePanel, Me.ChartLevelUp, Me.ChartCopy, Me.ChartCut, Me.ChartPaste, Me.Edit, Me.ChartExport, Me.OpenDashboard, Me.ChartCopyPNGToClipboard, Me.ChartStopRefresh, Me.Help, Me.HelpHelp})
        Me.CommandManager.ContainerControl = Me
        Me.CommandManager.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.ChartContextMenu})
        Me.CommandManager.DaysForInfrequency = 5
        Me.CommandManager.Id = New System.Guid("a954a9b9-f7a5-4b1d-b682-7a2f90c2b978")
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
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 410)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(712, 0)
        Me.BottomRebar1.TabIndex = 19
        '
        'jcbMenu
        '
        Me.jcbMenu.CommandBarType = Janus.Windows.UI.CommandBars.CommandBarType.Menu
        Me.jcbMenu.CommandManager = Me.CommandManager
        Me.jcbMenu.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.File1, Me.Edit1, Me.Layout1, Me.Chart1, Me.Tools1, Me.Help2})
        Me.jcbMenu.Key = "Menu"
        Me.jcbMenu.Location = New System.Drawing.Point(0, 0)
        Me.jcbMenu.LockCommandBar = Janus.Windows.UI.InheritableBoolean.[True]
        Me.jcbMenu.Name = "jcbMenu"
        Me.jcbMenu.RowIndex = 0
        Me.jcbMenu.Size = New System.Drawing.Size(624, 24)
        Me.jcbMenu.TabIndex = 0
        Me.jcbMenu.Text = "Menu"
        '
        'File1
        '
        Me.File1.Key = "File"
        Me.File1.Name = "File1"
        '
        'Edit1
        '
        Me.Edit1.Key = "Edit"
        Me.Edit1.Name = "Edit1"
        '
        'Layout1
        '
        Me.Layout1.Key = "Layout"
        Me.Layout1.Name = "Layout1"
        '
        'Chart1
        '
        Me.Chart1.Key = "Chart"
        Me.Chart1.Name = "Chart1"
        '
        'Tools1
        '
        Me.Tools1.Key = "Tools"
        Me.Tools1.Name = "Tools1"
        '
        'Help2
        '
        Me.Help2.Key = "Help"
        Me.Help2.Name = "Help2"
        '
        'StandardToolbar
        '
        Me.StandardToolbar.AllowClose = Janus.Windows.UI.InheritableBoolean.[False]
        Me.StandardToolbar.AllowCustomize = Janus.Windows.UI.InheritableBoolean.[False]
        Me.StandardToolbar.CommandManager = Me.CommandManager
        Me.StandardToolbar.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.LayoutNew2, Me.LayoutOpen2, Me.LayoutSave2, Me.Separator5, Me.LayoutNewPanel2, Me.LayoutRemovePanel2, Me.Separator11, Me.ChartNew2, Me.ChartRemove2, Me.Separator10, Me.ChartRefresh2, Me.ChartRefreshAll2, Me.ChartStopRefresh2, Me.Separator13, Me.ChartProperties2, Me.Separator9, Me.ChartLevelUp2, Me.Separator14, Me.ToolsOptions2})
        Me.StandardToolbar.CommandsStyle = Janus.Windows.UI.CommandBars.CommandStyle.ImageOnly
        Me.StandardToolbar.Key = "StandardToolbar"
        Me.StandardToolbar.Location = New System.Drawing.Point(0, 24)
        Me.StandardToolbar.LockCommandBar = Janus.Windows.UI.InheritableBoolean.[True]
        Me.StandardToolbar.Name = "StandardToolbar"
        Me.StandardToolbar.RowIndex = 1
        Me.StandardToolbar.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.StandardToolbar.Size = New System.Drawing.Size(624, 26)
        Me.StandardToolbar.TabIndex = 1
        Me.StandardToolbar.Text = "StandardToolbar"
        Me.StandardToolbar.Wrappable = Janus.Windows.UI.InheritableBoolean.[True]
        '
        'LayoutNew2
        '
        Me.LayoutNew2.Key = "LayoutNew"
        Me.LayoutNew2.Name = "LayoutNew2"
        '
        'LayoutOpen2
        '
        Me.LayoutOpen2.Key = "LayoutOpen"
        Me.LayoutOpen2.Name = "LayoutOpen2"
        '
        'LayoutSave2
        '
        Me.LayoutSave2.Key = "LayoutSave"
        Me.LayoutSave2.Name = "LayoutSave2"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        '
        'LayoutNewPanel2
        '
        Me.LayoutNewPanel2.Key = "LayoutNewPanel"
        Me.LayoutNewPanel2.Name = "LayoutNewPanel2"
        '
        'LayoutRemovePanel2
        '
        Me.LayoutRemovePanel2.Key = "LayoutRemovePanel"
        Me.LayoutRemovePanel2.Name = "LayoutRemovePanel2"
        '
        'Separator11
        '
        Me.Separator11.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator11.Key = "Separator"
        Me.Separator11.Name = "Separator11"
        '
        'ChartNew2
        '
        Me.ChartNew2.Key = "ChartNew"
        Me.ChartNew2.Name = "ChartNew2"
        '
        'ChartRemove2
        '
        Me.ChartRemove2.Key = "ChartRemove"
        Me.ChartRemove2.Name = "ChartRemove2"
        '
        'Separator10
        '
        Me.Separator10.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator10.Key = "Separator"
        Me.Separator10.Name = "Separator10"
        '
        'ChartRefresh2
        '
        Me.ChartRefresh2.Key = "ChartRefresh"
        Me.ChartRefresh2.Name = "ChartRefresh2"
        '
        'ChartRefreshAll2
        '
        Me.ChartRefreshAll2.Key = "ChartRefreshAll"
        Me.ChartRefreshAll2.Name = "ChartRefreshAll2"
        '
        'ChartStopRefresh2
        '
        Me.ChartStopRefresh2.Key = "ChartStopRefresh"
        Me.ChartStopRefresh2.Name = "ChartStopRefresh2"
        '
        'Separator13
        '
        Me.Separator13.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator13.Key = "Separator"
        Me.Separator13.Name = "Separator13"
        '
        'ChartProperties2
        '
        Me.ChartProperties2.Key = "ChartProperties"
        Me.ChartProperties2.Name = "ChartProperties2"
        '
        'Separator9
        '
        Me.Separator9.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator9.Key = "Separator"
        Me.Separator9.Name = "Separator9"
        '
        'ChartLevelUp2
        '
        Me.ChartLevelUp2.Key = "ChartLevelUp"
        Me.ChartLevelUp2.Name = "ChartLevelUp2"
        '
        'Separator14
        '
        Me.Separator14.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator14.Key = "Separator"
        Me.Separator14.Name = "Separator14"
        '
        'ToolsOptions2
        '
        Me.ToolsOptions2.Key = "ToolsOptions"
        Me.ToolsOptions2.Name = "ToolsOptions2"
        '
        'File
        '
        Me.File.CategoryName = "File"
        Me.File.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Open1, Me.FileCloseDatabase1, Me.Separator2, Me.FileChangeUser1, Me.Separator3, Me.FileWelcome1, Me.Separator4, Me.FileExot1})
        Me.File.Key = "File"
        Me.File.Name = "File"
        Me.File.TagString = "lng=20"
        Me.File.Text = "&File"
        '
        'Open1
        '
        Me.Open1.Key = "FileOpenDatabase"
        Me.Open1.Name = "Open1"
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
        'FileChangeUser1
        '
        Me.FileChangeUser1.Key = "FileChangeUser"
        Me.FileChangeUser1.Name = "FileChangeUser1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'FileWelcome1
        '
        Me.FileWelcome1.Key = "FileWelcome"
        Me.FileWelcome1.Name = "FileWelcome1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'FileExot1
        '
        Me.FileExot1.Key = "FileExit"
        Me.FileExot1.Name = "FileExot1"
        '
        'FileOpenDatabase
        '
        Me.FileOpenDatabase.CategoryName = "File"
        Me.FileOpenDatabase.ImageIndex = 1
        Me.FileOpenDatabase.Key = "FileOpenDatabase"
        Me.FileOpenDatabase.Name = "FileOpenDatabase"
        Me.FileOpenDatabase.TagString = "lng=21"
        Me.FileOpenDatabase.Text = "&Open Company"
        '
        'FileCloseDatabase
        '
        Me.FileCloseDatabase.CategoryName = "File"
        Me.FileCloseDatabase.ImageIndex = 2
        Me.FileCloseDatabase.Key = "FileCloseDatabase"
        Me.FileCloseDatabase.Name = "FileCloseDatabase"
        Me.FileCloseDatabase.TagString = "lng=22"
        Me.FileCloseDatabase.Text = "&Close Company"
        '
        'FileChangeUser
        '
        Me.FileChangeUser.CategoryName = "File"
        Me.FileChangeUser.ImageIndex = 5
        Me.FileChangeUser.Key = "FileChangeUser"
        Me.FileChangeUser.Name = "FileChangeUser"
        Me.FileChangeUser.TagString = "lng=23"
        Me.FileChangeUser.Text = "Change &User"
        '
        'FileWelcome
        '
        Me.FileWelcome.CategoryName = "File"
        Me.FileWelcome.Key = "FileWelcome"
        Me.FileWelcome.Name = "FileWelcome"
        Me.FileWelcome.Shortcut = System.Windows.Forms.Shortcut.CtrlF12
        Me.FileWelcome.TagString = "lng=24"
        Me.FileWelcome.Text = "&Welcome"
        '
        'FilExit
        '
        Me.FilExit.CategoryName = "File"
        Me.FilExit.ImageIndex = 6
        Me.FilExit.Key = "FileExit"
        Me.FilExit.Name = "FilExit"
        Me.FilExit.TagString = "lng=25"
        Me.FilExit.Text = "E&xit"
        '
        'Tools
        '
        Me.Tools.CategoryName = "Tools"
        Me.Tools.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Options1})
        Me.Tools.Key = "Tools"
        Me.Tools.Name = "Tools"
        Me.Tools.TagString = "lng=27"
        Me.Tools.Text = "&Tools"
        '
        'Options1
        '
        Me.Options1.Key = "ToolsOptions"
        Me.Options1.Name = "Options1"
        '
        'ToolsOptions
        '
        Me.ToolsOptions.CategoryName = "Tools"
        Me.ToolsOptions.ImageIndex = 7
        Me.ToolsOptions.Key = "ToolsOptions"
        Me.ToolsOptions.Name = "ToolsOptions"
        Me.ToolsOptions.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.ToolsOptions.TagString = "lng=28;ttl=56"
        Me.ToolsOptions.Text = "&Options"
        Me.ToolsOptions.ToolTipText = "Options"
        '
        'LayoutMenu
        '
        Me.LayoutMenu.CategoryName = "Layout"
        Me.LayoutMenu.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.LayoutNew1, Me.LayoutOpen1, Me.LayoutClose1, Me.Separator6, Me.LayoutSave1, Me.LayoutSaveAs1, Me.Separator7, Me.LayoutNewPanel1, Me.LayoutRemovePanel1, Me.LayoutRenamePanel1})
        Me.LayoutMenu.Key = "Layout"
        Me.LayoutMenu.Name = "LayoutMenu"
        Me.LayoutMenu.TagString = "Lng=55"
        Me.LayoutMenu.Text = "&Layout"
        '
        'LayoutNew1
        '
        Me.LayoutNew1.Key = "LayoutNew"
        Me.LayoutNew1.Name = "LayoutNew1"
        '
        'LayoutOpen1
        '
        Me.LayoutOpen1.Key = "LayoutOpen"
        Me.LayoutOpen1.Name = "LayoutOpen1"
        '
        'LayoutClose1
        '
        Me.LayoutClose1.Key = "LayoutClose"
        Me.LayoutClose1.Name = "LayoutClose1"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        '
        'LayoutSave1
        '
        Me.LayoutSave1.Key = "LayoutSave"
        Me.LayoutSave1.Name = "LayoutSave1"
        '
        'LayoutSaveAs1
        '
        Me.LayoutSaveAs1.Key = "LayoutSaveAs"
        Me.LayoutSaveAs1.Name = "LayoutSaveAs1"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator7.Key = "Separator"
        Me.Separator7.Name = "Separator7"
        '
        'LayoutNewPanel1
        '
        Me.LayoutNewPanel1.Key = "LayoutNewPanel"
        Me.LayoutNewPanel1.Name = "LayoutNewPanel1"
        '
        'LayoutRemovePanel1
        '
        Me.LayoutRemovePanel1.Key = "LayoutRemovePanel"
        Me.LayoutRemovePanel1.Name = "LayoutRemovePanel1"
        '
        'LayoutRenamePanel1
        '
        Me.LayoutRenamePanel1.Key = "LayoutRenamePanel"
        Me.LayoutRenamePanel1.Name = "LayoutRenamePanel1"
        '
        'LayoutNew
        '
        Me.LayoutNew.CategoryName = "Layout"
        Me.LayoutNew.ImageIndex = 0
        Me.LayoutNew.Key = "LayoutNew"
        Me.LayoutNew.Name = "LayoutNew"
        Me.LayoutNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.LayoutNew.TagString = "lng=57;ttl=58"
        Me.LayoutNew.Text = "&New"
        Me.LayoutNew.ToolTipText = "New Layout"
        '
        'LayoutOpen
        '
        Me.LayoutOpen.CategoryName = "Layout"
        Me.LayoutOpen.ImageIndex = 1
        Me.LayoutOpen.Key = "LayoutOpen"
        Me.LayoutOpen.Name = "LayoutOpen"
        Me.LayoutOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.LayoutOpen.TagString = "lng=59;ttl=60"
        Me.LayoutOpen.Text = "&Open"
        Me.LayoutOpen.ToolTipText = "Open Layout"
        '
        'LayoutClose
        '
        Me.LayoutClose.CategoryName = "Layout"
        Me.LayoutClose.ImageIndex = 2
        Me.LayoutClose.Key = "LayoutClose"
        Me.LayoutClose.Name = "LayoutClose"
        Me.LayoutClose.TagString = "lng=61"
        Me.LayoutClose.Text = "&Close"
        '
        'LayoutSave
        '
        Me.LayoutSave.CategoryName = "Layout"
        Me.LayoutSave.ImageIndex = 3
        Me.LayoutSave.Key = "LayoutSave"
        Me.LayoutSave.Name = "LayoutSave"
        Me.LayoutSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.LayoutSave.TagString = "lng=62;ttl=63"
        Me.LayoutSave.Text = "&Save"
        Me.LayoutSave.ToolTipText = "Save Layout"
        '
        'LayoutSaveAs
        '
        Me.LayoutSaveAs.CategoryName = "Layout"
        Me.LayoutSaveAs.Key = "LayoutSaveAs"
        Me.LayoutSaveAs.Name = "LayoutSaveAs"
        Me.LayoutSaveAs.TagString = "lng=64"
        Me.LayoutSaveAs.Text = "Save &As..."
        '
        'LayoutNewPanel
        '
        Me.LayoutNewPanel.CategoryName = "Layout"
        Me.LayoutNewPanel.ImageIndex = 9
        Me.LayoutNewPanel.Key = "LayoutNewPanel"
        Me.LayoutNewPanel.Name = "LayoutNewPanel"
        Me.LayoutNewPanel.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.LayoutNewPanel.TagString = "lng=65;ttl=66"
        Me.LayoutNewPanel.Text = "New &Panel"
        Me.LayoutNewPanel.ToolTipText = "New Panel"
        '
        'LayoutRemovePanel
        '
        Me.LayoutRemovePanel.CategoryName = "Layout"
        Me.LayoutRemovePanel.ImageIndex = 10
        Me.LayoutRemovePanel.Key = "LayoutRemovePanel"
        Me.LayoutRemovePanel.Name = "LayoutRemovePanel"
        Me.LayoutRemovePanel.Shortcut = System.Windows.Forms.Shortcut.CtrlF8
        Me.LayoutRemovePanel.TagString = "lng=67;ttl=68"
        Me.LayoutRemovePanel.Text = "&Remove Panel"
        Me.LayoutRemovePanel.ToolTipText = "Remove Panel"
        '
        'Chart
        '
        Me.Chart.CategoryName = "Chart"
        Me.Chart.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ChartNew1, Me.ChartRemove1, Me.Separator8, Me.ChartRefresh1, Me.ChartRefreshAll1, Me.ChartStopRefresh1, Me.Separator12, Me.ChartExport1, Me.ChartCopyPNGToClipboard1, Me.Separator16, Me.ChartProperties1, Me.Separator15, Me.ChartLevelUp3})
        Me.Chart.Key = "Chart"
        Me.Chart.Name = "Chart"
        Me.Chart.TagString = "lng=69"
        Me.Chart.Text = "&Indicator"
        '
        'ChartNew1
        '
        Me.ChartNew1.Key = "ChartNew"
        Me.ChartNew1.Name = "ChartNew1"
        Me.ChartNew1.Shortcut = System.Windows.Forms.Shortcut.Ins
        '
        'ChartRemove1
        '
        Me.ChartRemove1.Key = "ChartRemove"
        Me.ChartRemove1.Name = "ChartRemove1"
        '
        'Separator8
        '
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator8.Key = "Separator"
        Me.Separator8.Name = "Separator8"
        '
        'ChartRefresh1
        '
        Me.ChartRefresh1.Key = "ChartRefresh"
        Me.ChartRefresh1.Name = "ChartRefresh1"
        '
        'ChartRefreshAll1
        '
        Me.ChartRefreshAll1.Key = "ChartRefreshAll"
        Me.ChartRefreshAll1.Name = "ChartRefreshAll1"
        '
        'ChartStopRefresh1
        '
        Me.ChartStopRefresh1.Key = "ChartStopRefresh"
        Me.ChartStopRefresh1.Name = "ChartStopRefresh1"
        '
        'Separator12
        '
        Me.Separator12.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator12.Key = "Separator"
        Me.Separator12.Name = "Separator12"
        '
        'ChartExport1
        '
        Me.ChartExport1.Key = "ChartExport"
        Me.ChartExport1.Name = "ChartExport1"
        '
        'ChartCopyPNGToClipboard1
        '
        Me.ChartCopyPNGToClipboard1.Key = "ChartCopyPNGToClipboard"
        Me.ChartCopyPNGToClipboard1.Name = "ChartCopyPNGToClipboard1"
        '
        'Separator16
        '
        Me.Separator16.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator16.Key = "Separator"
        Me.Separator16.Name = "Separator16"
        '
        'ChartProperties1
        '
        Me.ChartProperties1.Key = "ChartProperties"
        Me.ChartProperties1.Name = "ChartProperties1"
        '
        'Separator15
        '
        Me.Separator15.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator15.Key = "Separator"
        Me.Separator15.Name = "Separator15"
        '
        'ChartLevelUp3
        '
        Me.ChartLevelUp3.Key = "ChartLevelUp"
        Me.ChartLevelUp3.Name = "ChartLevelUp3"
        '
        'ChartNew
        '
        Me.ChartNew.CategoryName = "Chart"
        Me.ChartNew.ImageIndex = 8
        Me.ChartNew.Key = "ChartNew"
        Me.ChartNew.Name = "ChartNew"
        Me.ChartNew.Shortcut = System.Windows.Forms.Shortcut.Ins
        Me.ChartNew.TagString = "lng=57;ttl=71"
        Me.ChartNew.Text = "&New"
        Me.ChartNew.ToolTipText = "New Indicator"
        '
        'ChartRemove
        '
        Me.ChartRemove.CategoryName = "Chart"
        Me.ChartRemove.ImageIndex = 13
        Me.ChartRemove.Key = "ChartRemove"
        Me.ChartRemove.Name = "ChartRemove"
        Me.ChartRemove.Shortcut = System.Windows.Forms.Shortcut.CtrlF7
        Me.ChartRemove.TagString = "lng=72;ttl=73"
        Me.ChartRemove.Text = "&Remove"
        Me.ChartRemove.ToolTipText = "Remove Indicator"
        '
        'ChartRefresh
        '
        Me.ChartRefresh.CategoryName = "Chart"
        Me.ChartRefresh.ImageIndex = 12
        Me.ChartRefresh.Key = "ChartRefresh"
        Me.ChartRefresh.Name = "ChartRefresh"
        Me.ChartRefresh.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.ChartRefresh.TagString = "lng=74;ttl=12"
        Me.ChartRefresh.Text = "&Refresh"
        Me.ChartRefresh.ToolTipText = "Refresh"
        '
        'ChartRefreshAll
        '
        Me.ChartRefreshAll.CategoryName = "Chart"
        Me.ChartRefreshAll.ImageIndex = 11
        Me.ChartRefreshAll.Key = "ChartRefreshAll"
        Me.ChartRefreshAll.Name = "ChartRefreshAll"
        Me.ChartRefreshAll.Shortcut = System.Windows.Forms.Shortcut.CtrlF5
        Me.ChartRefreshAll.TagString = "lng=75;ttl=76"
        Me.ChartRefreshAll.Text = "Refresh &All"
        Me.ChartRefreshAll.ToolTipText = "Refresh All"
        '
        'ChartProperties
        '
        Me.ChartProperties.CategoryName = "Chart"
        Me.ChartProperties.ImageIndex = 14
        Me.ChartProperties.Key = "ChartProperties"
        Me.ChartProperties.Name = "ChartProperties"
        Me.ChartProperties.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.ChartProperties.TagString = "lng=77;ttl=78"
        Me.ChartProperties.Text = "&Properties"
        Me.ChartProperties.ToolTipText = "Indicator Properties"
        '
        'LayoutRenamePanel
        '
        Me.LayoutRenamePanel.CategoryName = "Layout"
        Me.LayoutRenamePanel.ImageIndex = 15
        Me.LayoutRenamePanel.Key = "LayoutRenamePanel"
        Me.LayoutRenamePanel.Name = "LayoutRenamePanel"
        Me.LayoutRenamePanel.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.LayoutRenamePanel.TagString = "lng=79"
        Me.LayoutRenamePanel.Text = "Rename &Panel"
        '
        'ChartLevelUp
        '
        Me.ChartLevelUp.CategoryName = "Chart"
        Me.ChartLevelUp.ImageIndex = 16
        Me.ChartLevelUp.Key = "ChartLevelUp"
        Me.ChartLevelUp.Name = "ChartLevelUp"
        Me.ChartLevelUp.Shortcut = System.Windows.Forms.Shortcut.AltBksp
        Me.ChartLevelUp.TagString = "lng=80;ttl=81"
        Me.ChartLevelUp.Text = "&Up"
        Me.ChartLevelUp.ToolTipText = "Up"
        '
        'ChartCopy
        '
        Me.ChartCopy.CategoryName = "Chart"
        Me.ChartCopy.ImageIndex = 18
        Me.ChartCopy.Key = "ChartCopy"
        Me.ChartCopy.Name = "ChartCopy"
        Me.ChartCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.ChartCopy.TagString = "lng=8"
        Me.ChartCopy.Text = "&Copy"
        '
        'ChartCut
        '
        Me.ChartCut.CategoryName = "Chart"
        Me.ChartCut.ImageIndex = 17
        Me.ChartCut.Key = "ChartCut"
        Me.ChartCut.Name = "ChartCut"
        Me.ChartCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.ChartCut.TagString = "lng=82"
        Me.ChartCut.Text = "C&ut"
        '
        'ChartPaste
        '
        Me.ChartPaste.CategoryName = "Chart"
        Me.ChartPaste.ImageIndex = 19
        Me.ChartPaste.Key = "ChartPaste"
        Me.ChartPaste.Name = "ChartPaste"
        Me.ChartPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.ChartPaste.TagString = "lng=83"
        Me.ChartPaste.Text = "&Paste"
        '
        'Edit
        '
        Me.Edit.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ChartCut1, Me.ChartCopy1, Me.ChartPaste1})
        Me.Edit.Key = "Edit"
        Me.Edit.Name = "Edit"
        Me.Edit.TagString = "lng=84"
        Me.Edit.Text = "&Edit"
        '
        'ChartCut1
        '
        Me.ChartCut1.Key = "ChartCut"
        Me.ChartCut1.Name = "ChartCut1"
        '
        'ChartCopy1
        '
        Me.ChartCopy1.Key = "ChartCopy"
        Me.ChartCopy1.Name = "ChartCopy1"
        '
        'ChartPaste1
        '
        Me.ChartPaste1.Key = "ChartPaste"
        Me.ChartPaste1.Name = "ChartPaste1"
        '
        'ChartExport
        '
        Me.ChartExport.CategoryName = "Chart"
        Me.ChartExport.ImageIndex = 20
        Me.ChartExport.Key = "ChartExport"
        Me.ChartExport.Name = "ChartExport"
        Me.ChartExport.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.ChartExport.TagString = "lng=85;ttl=86"
        Me.ChartExport.Text = "&Export To File..."
        Me.ChartExport.ToolTipText = "Export To File..."
        '
        'OpenDashboard
        '
        Me.OpenDashboard.CategoryName = "File"
        Me.OpenDashboard.Key = "OpenDashboard"
        Me.OpenDashboard.Name = "OpenDashboard"
        Me.OpenDashboard.TagString = "lng=87"
        Me.OpenDashboard.Text = "Open Tordezo Dashboard"
        '
        'ChartCopyPNGToClipboard
        '
        Me.ChartCopyPNGToClipboard.CategoryName = "Chart"
        Me.ChartCopyPNGToClipboard.Key = "ChartCopyPNGToClipboard"
        Me.ChartCopyPNGToClipboard.Name = "ChartCopyPNGToClipboard"
        Me.ChartCopyPNGToClipboard.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.ChartCopyPNGToClipboard.TagString = "lng=470"
        Me.ChartCopyPNGToClipboard.Text = "Copy PNG To Clipboard"
        '
        'ChartStopRefresh
        '
        Me.ChartStopRefresh.CategoryName = "Chart"
        Me.ChartStopRefresh.Key = "ChartStopRefresh"
        Me.ChartStopRefresh.Name = "ChartStopRefresh"
        Me.ChartStopRefresh.Shortcut = System.Windows.Forms.Shortcut.CtrlF9
        Me.ChartStopRefresh.TagString = "lng=473;ttl=473"
        Me.ChartStopRefresh.Text = "Stop"
        '
        'Help
        '
        Me.Help.CategoryName = "Help"
        Me.Help.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.HelpHelp2})
        Me.Help.Key = "Help"
        Me.Help.Name = "Help"
        Me.Help.TagString = "lng=440"
        Me.Help.Text = "Help"
        '
        'HelpHelp2
        '
        Me.HelpHelp2.Key = "HelpHelp"
        Me.HelpHelp2.Name = "HelpHelp2"
        '
        'HelpHelp
        '
        Me.HelpHelp.CategoryName = "Help"
        Me.HelpHelp.Key = "HelpHelp"
        Me.HelpHelp.Name = "HelpHelp"
        Me.HelpHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.HelpHelp.TagString = "lng=440"
        Me.HelpHelp.Text = "Help"
        '
        'ChartContextMenu
        '
        Me.ChartContextMenu.CommandManager = Me.CommandManager
        ChartCopyPNGToClipboard2.Key = "ChartCopyPNGToClipboard"
        ChartCopyPNGToClipboard2.Name = "ChartCopyPNGToClipboard2"
        Me.ChartContextMenu.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ChartLevelUp1, Me.Separator1, Me.ChartRemove3, Me.Separator18, Me.ChartRefresh3, Me.Separator19, Me.ChartCut2, Me.ChartCopy2, Me.Separator21, Me.ChartExport3, ChartCopyPNGToClipboard2, Me.Separator20, Me.ChartProperties3})
        Me.ChartContextMenu.Key = "ChartContextMenu"
        '
        'ChartLevelUp1
        '
        Me.ChartLevelUp1.Key = "ChartLevelUp"
        Me.ChartLevelUp1.Name = "ChartLevelUp1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'ChartRemove3
        '
        Me.ChartRemove3.Key = "ChartRemove"
        Me.ChartRemove3.Name = "ChartRemove3"
        '
        'Separator18
        '
        Me.Separator18.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator18.Key = "Separator"
        Me.Separator18.Name = "Separator18"
        '
        'ChartRefresh3
        '
        Me.ChartRefresh3.Key = "ChartRefresh"
        Me.ChartRefresh3.Name = "ChartRefresh3"
        '
        'Separator19
        '
        Me.Separator19.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator19.Key = "Separator"
        Me.Separator19.Name = "Separator19"
        '
        'ChartCut2
        '
        Me.ChartCut2.Key = "ChartCut"
        Me.ChartCut2.Name = "ChartCut2"
        '
        'ChartCopy2
        '
        Me.ChartCopy2.Key = "ChartCopy"
        Me.ChartCopy2.Name = "ChartCopy2"
        '
        'Separator21
        '
        Me.Separator21.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator21.Key = "Separator"
        Me.Separator21.Name = "Separator21"
        '
        'ChartExport3
        '
        Me.ChartExport3.Key = "ChartExport"
        Me.ChartExport3.Name = "ChartExport3"
        '
        'Separator20
        '
        Me.Separator20.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator20.Key = "Separator"
        Me.Separator20.Name = "Separator20"
        '
        'ChartProperties3
        '
        Me.ChartProperties3.Key = "ChartProperties"
        Me.ChartProperties3.Name = "ChartProperties3"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.CommandManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 24)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 406)
        Me.LeftRebar1.TabIndex = 20
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.CommandManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(712, 24)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 406)
        Me.RightRebar1.TabIndex = 21
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.jcbMenu, Me.StandardToolbar})
        Me.TopRebar1.CommandManager = Me.CommandManager
        Me.TopRebar1.Controls.Add(Me.jcbMenu)
        Me.TopRebar1.Controls.Add(Me.StandardToolbar)
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(624, 50)
        Me.TopRebar1.TabIndex = 18
        '
        'ToolsOptions1
        '
        Me.ToolsOptions1.Key = "ToolsOptions"
        Me.ToolsOptions1.Name = "ToolsOptions1"
        '
        'PanelManager
        '
        Me.PanelManager.BackColorGradientAutoHideStrip = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelManager.ContainerControl = Me
        Me.PanelManager.TabbedMdi = True
        '
        'ChartExport2
        '
        Me.ChartExport2.Key = "ChartExport"
        Me.ChartExport2.Name = "ChartExport2"
        '
        'Separator17
        '
        Me.Separator17.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator17.Key = "Separator"
        Me.Separator17.Name = "Separator17"
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Nothing
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Tordezo Dashboard"
        '
        'TrayContextMenu
        '
        Me.TrayContextMenu.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(624, 438)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.TopRebar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "Main"
        Me.Text = "Dashboard"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.CommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.jcbMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StandardToolbar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartContextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.PanelManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrayContextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
