Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ScriptEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents editor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents intelliPromptImageList As System.Windows.Forms.ImageList
    Friend WithEvents imageList As System.Windows.Forms.ImageList
    Friend WithEvents saveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents toolBar As System.Windows.Forms.ToolBar
    Friend WithEvents fileNewButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents fileOpenButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents fileSaveButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents separator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents filePrintButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents filePrintPreviewButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents separator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents editCutButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents editCopyButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents editPasteButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents separator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents editUndoButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents editRedoButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents separator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents editOutdentButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents editIndentButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents separator5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents editCommentSelectionButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents editUncommentSelectionButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents separator6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents editToggleBookmarkButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents editNextBookmarkButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents editPreviousBookmarkButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents editClearBookmarksButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents statusBar As System.Windows.Forms.StatusBar
    Friend WithEvents positionPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents languagePanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents statePanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tokenPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents hierarchyLevelPanel As StatusBarPanel
    Friend WithEvents messagePanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents redoNames As System.Windows.Forms.ContextMenu
    Friend WithEvents redoName1MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents redoName2MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents redoName3MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents redoName4MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents redoName5MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents undoNames As System.Windows.Forms.ContextMenu
    Friend WithEvents undoName1MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents undoName2MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents undoName3MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents undoName4MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents undoName5MenuItem As System.Windows.Forms.MenuItem
    Private WithEvents mainMenu As System.Windows.Forms.MainMenu
    Private WithEvents fileMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents fileNewMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents fileOpenMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents fileSaveMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents filePrintMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents filePageSetupMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents filePrintPreviewMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents fileExitMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editUndoMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editRedoMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editSeparatorMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editCutMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editCopyMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editPasteMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editSeparator2MenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editIndentMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editOutdentMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editCommentSelectionMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editUncommentSelectionMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editMakeUppercaseMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editMakeLowercaseMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editDeleteHorizontalWhitespaceMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editSeparator3MenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editToggleBookmarkMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editNextBookmarkMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editPreviousBookmarkMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents editClearBookmarksMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents searchMenu As System.Windows.Forms.MenuItem
    Private WithEvents searchFindMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents searchBar1MenuItem As System.Windows.Forms.MenuItem
    Private WithEvents searchIncrementalSearchMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents searchUseBackwardIncrementalSearchMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents windowMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents windowSplitHorizontallyMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents windowSplitVerticallyMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents windowSplitFourWayMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents windowNoSplitsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents separator7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents paramBuilder As System.Windows.Forms.ToolBarButton
    Private WithEvents fileSeparator2MenuItem As System.Windows.Forms.MenuItem
    Private WithEvents optionsSaveToFileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents fileSeparator1MenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents optionsActionNameMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents optionsSaveAsHtmlMenuItem As System.Windows.Forms.MenuItem
    Private WithEvents optionsSaveAsRtfMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents optionsMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents fileSeparator3MenuItem As MenuItem
    Friend WithEvents fileSeparator4MenuItem As MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScriptEditor))
        Me.editor = New ActiproSoftware.SyntaxEditor.SyntaxEditor()
        Me.intelliPromptImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.imageList = New System.Windows.Forms.ImageList(Me.components)
        Me.saveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.mainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.fileMenuItem = New System.Windows.Forms.MenuItem()
        Me.fileNewMenuItem = New System.Windows.Forms.MenuItem()
        Me.fileOpenMenuItem = New System.Windows.Forms.MenuItem()
        Me.fileSeparator3MenuItem = New System.Windows.Forms.MenuItem()
        Me.optionsSaveToFileMenuItem = New System.Windows.Forms.MenuItem()
        Me.optionsSaveAsHtmlMenuItem = New System.Windows.Forms.MenuItem()
        Me.optionsSaveAsRtfMenuItem = New System.Windows.Forms.MenuItem()
        Me.fileSeparator4MenuItem = New System.Windows.Forms.MenuItem()
        Me.fileSaveMenuItem = New System.Windows.Forms.MenuItem()
        Me.fileSeparator1MenuItem = New System.Windows.Forms.MenuItem()
        Me.filePrintMenuItem = New System.Windows.Forms.MenuItem()
        Me.filePageSetupMenuItem = New System.Windows.Forms.MenuItem()
        Me.filePrintPreviewMenuItem = New System.Windows.Forms.MenuItem()
        Me.fileSeparator2MenuItem = New System.Windows.Forms.MenuItem()
        Me.fileExitMenuItem = New System.Windows.Forms.MenuItem()
        Me.editMenuItem = New System.Windows.Forms.MenuItem()
        Me.editUndoMenuItem = New System.Windows.Forms.MenuItem()
        Me.editRedoMenuItem = New System.Windows.Forms.MenuItem()
        Me.editSeparatorMenuItem = New System.Windows.Forms.MenuItem()
        Me.editCutMenuItem = New System.Windows.Forms.MenuItem()
        Me.editCopyMenuItem = New System.Windows.Forms.MenuItem()
        Me.editPasteMenuItem = New System.Windows.Forms.MenuItem()
        Me.editSeparator2MenuItem = New System.Windows.Forms.MenuItem()
        Me.editIndentMenuItem = New System.Windows.Forms.MenuItem()
        Me.editOutdentMenuItem = New System.Windows.Forms.MenuItem()
        Me.editCommentSelectionMenuItem = New System.Windows.Forms.MenuItem()
        Me.editUncommentSelectionMenuItem = New System.Windows.Forms.MenuItem()
        Me.editMakeUppercaseMenuItem = New System.Windows.Forms.MenuItem()
        Me.editMakeLowercaseMenuItem = New System.Windows.Forms.MenuItem()
        Me.editDeleteHorizontalWhitespaceMenuItem = New System.Windows.Forms.MenuItem()
        Me.editSeparator3MenuItem = New System.Windows.Forms.MenuItem()
        Me.editToggleBookmarkMenuItem = New System.Windows.Forms.MenuItem()
        Me.editNextBookmarkMenuItem = New System.Windows.Forms.MenuItem()
        Me.editPreviousBookmarkMenuItem = New System.Windows.Forms.MenuItem()
        Me.editClearBookmarksMenuItem = New System.Windows.Forms.MenuItem()
        Me.searchMenu = New System.Windows.Forms.MenuItem()
        Me.searchFindMenuItem = New System.Windows.Forms.MenuItem()
        Me.searchBar1MenuItem = New System.Windows.Forms.MenuItem()
        Me.searchIncrementalSearchMenuItem = New System.Windows.Forms.MenuItem()
        Me.searchUseBackwardIncrementalSearchMenuItem = New System.Windows.Forms.MenuItem()
        Me.optionsMenuItem = New System.Windows.Forms.MenuItem()
        Me.optionsActionNameMenuItem = New System.Windows.Forms.MenuItem()
        Me.windowMenuItem = New System.Windows.Forms.MenuItem()
        Me.windowSplitHorizontallyMenuItem = New System.Windows.Forms.MenuItem()
        Me.windowSplitVerticallyMenuItem = New System.Windows.Forms.MenuItem()
        Me.windowSplitFourWayMenuItem = New System.Windows.Forms.MenuItem()
        Me.windowNoSplitsMenuItem = New System.Windows.Forms.MenuItem()
        Me.openFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.toolBar = New System.Windows.Forms.ToolBar()
        Me.fileNewButton = New System.Windows.Forms.ToolBarButton()
        Me.fileOpenButton = New System.Windows.Forms.ToolBarButton()
        Me.fileSaveButton = New System.Windows.Forms.ToolBarButton()
        Me.separator1 = New System.Windows.Forms.ToolBarButton()
        Me.filePrintButton = New System.Windows.Forms.ToolBarButton()
        Me.filePrintPreviewButton = New System.Windows.Forms.ToolBarButton()
        Me.separator2 = New System.Windows.Forms.ToolBarButton()
        Me.editCutButton = New System.Windows.Forms.ToolBarButton()
        Me.editCopyButton = New System.Windows.Forms.ToolBarButton()
        Me.editPasteButton = New System.Windows.Forms.ToolBarButton()
        Me.separator3 = New System.Windows.Forms.ToolBarButton()
        Me.editUndoButton = New System.Windows.Forms.ToolBarButton()
        Me.undoNames = New System.Windows.Forms.ContextMenu()
        Me.undoName1MenuItem = New System.Windows.Forms.MenuItem()
        Me.undoName2MenuItem = New System.Windows.Forms.MenuItem()
        Me.undoName3MenuItem = New System.Windows.Forms.MenuItem()
        Me.undoName4MenuItem = New System.Windows.Forms.MenuItem()
        Me.undoName5MenuItem = New System.Windows.Forms.MenuItem()
        Me.editRedoButton = New System.Windows.Forms.ToolBarButton()
        Me.redoNames = New System.Windows.Forms.ContextMenu()
        Me.redoName1MenuItem = New System.Windows.Forms.MenuItem()
        Me.redoName2MenuItem = New System.Windows.Forms.MenuItem()
        Me.redoName3MenuItem = New System.Windows.Forms.MenuItem()
        Me.redoName4MenuItem = New System.Windows.Forms.MenuItem()
        Me.redoName5MenuItem = New System.Windows.Forms.MenuItem()
        Me.separator4 = New System.Windows.Forms.ToolBarButton()
        Me.editOutdentButton = New System.Windows.Forms.ToolBarButton()
        Me.editIndentButton = New System.Windows.Forms.ToolBarButton()
        Me.separator5 = New System.Windows.Forms.ToolBarButton()
        Me.editCommentSelectionButton = New System.Windows.Forms.ToolBarButton()
        Me.editUncommentSelectionButton = New System.Windows.Forms.ToolBarButton()
        Me.separator6 = New System.Windows.Forms.ToolBarButton()
        Me.editToggleBookmarkButton = New System.Windows.Forms.ToolBarButton()
        Me.editNextBookmarkButton = New System.Windows.Forms.ToolBarButton()
        Me.editPreviousBookmarkButton = New System.Windows.Forms.ToolBarButton()
        Me.editClearBookmarksButton = New System.Windows.Forms.ToolBarButton()
        Me.separator7 = New System.Windows.Forms.ToolBarButton()
        Me.paramBuilder = New System.Windows.Forms.ToolBarButton()
        Me.statusBar = New System.Windows.Forms.StatusBar()
        Me.positionPanel = New System.Windows.Forms.StatusBarPanel()
        Me.languagePanel = New System.Windows.Forms.StatusBarPanel()
        Me.statePanel = New System.Windows.Forms.StatusBarPanel()
        Me.tokenPanel = New System.Windows.Forms.StatusBarPanel()
        Me.hierarchyLevelPanel = New System.Windows.Forms.StatusBarPanel()
        Me.messagePanel = New System.Windows.Forms.StatusBarPanel()
        CType(Me.positionPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.languagePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tokenPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hierarchyLevelPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.messagePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'editor
        '
        Me.editor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.editor.BracketHighlightingVisible = True
        Me.editor.Font = New System.Drawing.Font("Courier New", 10.0!)
        Me.editor.IndentationGuidesVisible = False
        Me.editor.LineNumberMarginVisible = True
        Me.editor.Location = New System.Drawing.Point(0, 28)
        Me.editor.Name = "editor"
        Me.editor.Size = New System.Drawing.Size(792, 392)
        Me.editor.TabIndex = 2
        '
        'intelliPromptImageList
        '
        Me.intelliPromptImageList.ImageStream = CType(resources.GetObject("intelliPromptImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.intelliPromptImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.intelliPromptImageList.Images.SetKeyName(0, "")
        Me.intelliPromptImageList.Images.SetKeyName(1, "")
        Me.intelliPromptImageList.Images.SetKeyName(2, "")
        '
        'imageList
        '
        Me.imageList.ImageStream = CType(resources.GetObject("imageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList.TransparentColor = System.Drawing.Color.Transparent
        Me.imageList.Images.SetKeyName(0, "")
        Me.imageList.Images.SetKeyName(1, "")
        Me.imageList.Images.SetKeyName(2, "")
        Me.imageList.Images.SetKeyName(3, "")
        Me.imageList.Images.SetKeyName(4, "")
        Me.imageList.Images.SetKeyName(5, "")
        Me.imageList.Images.SetKeyName(6, "")
        Me.imageList.Images.SetKeyName(7, "")
        Me.imageList.Images.SetKeyName(8, "")
        Me.imageList.Images.SetKeyName(9, "")
        Me.imageList.Images.SetKeyName(10, "")
        Me.imageList.Images.SetKeyName(11, "")
        Me.imageList.Images.SetKeyName(12, "")
        Me.imageList.Images.SetKeyName(13, "")
        Me.imageList.Images.SetKeyName(14, "")
        Me.imageList.Images.SetKeyName(15, "")
        Me.imageList.Images.SetKeyName(16, "")
        Me.imageList.Images.SetKeyName(17, "")
        Me.imageList.Images.SetKeyName(18, "")
        Me.imageList.Images.SetKeyName(19, "")
        '
        'mainMenu
        '
        Me.mainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.fileMenuItem, Me.editMenuItem, Me.searchMenu, Me.optionsMenuItem, Me.windowMenuItem})
        '
        'fileMenuItem
        '
        Me.fileMenuItem.Index = 0
        Me.fileMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.fileNewMenuItem, Me.fileOpenMenuItem, Me.fileSeparator3MenuItem, Me.optionsSaveToFileMenuItem, Me.optionsSaveAsHtmlMenuItem, Me.optionsSaveAsRtfMenuItem, Me.fileSeparator4MenuItem, Me.fileSaveMenuItem, Me.fileSeparator1MenuItem, Me.filePrintMenuItem, Me.filePageSetupMenuItem, Me.filePrintPreviewMenuItem, Me.fileSeparator2MenuItem, Me.fileExitMenuItem})
        Me.fileMenuItem.Text = "&File"
        '
        'fileNewMenuItem
        '
        Me.fileNewMenuItem.Index = 0
        Me.fileNewMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.fileNewMenuItem.Text = "&New"
        Me.fileNewMenuItem.Visible = False
        '
        'fileOpenMenuItem
        '
        Me.fileOpenMenuItem.Index = 1
        Me.fileOpenMenuItem.Text = "&Import..."
        '
        'fileSeparator3MenuItem
        '
        Me.fileSeparator3MenuItem.Index = 2
        Me.fileSeparator3MenuItem.Text = "-"
        '
        'optionsSaveToFileMenuItem
        '
        Me.optionsSaveToFileMenuItem.Index = 3
        Me.optionsSaveToFileMenuItem.Text = "Export to Text File..."
        '
        'optionsSaveAsHtmlMenuItem
        '
        Me.optionsSaveAsHtmlMenuItem.Index = 4
        Me.optionsSaveAsHtmlMenuItem.Text = "Export to HTML..."
        '
        'optionsSaveAsRtfMenuItem
        '
        Me.optionsSaveAsRtfMenuItem.Index = 5
        Me.optionsSaveAsRtfMenuItem.Text = "Export to RTF..."
        '
        'fileSeparator4MenuItem
        '
        Me.fileSeparator4MenuItem.Index = 6
        Me.fileSeparator4MenuItem.Text = "-"
        '
        'fileSaveMenuItem
        '
        Me.fileSaveMenuItem.Index = 7
        Me.fileSaveMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.fileSaveMenuItem.Text = "&Save and Exit"
        '
        'fileSeparator1MenuItem
        '
        Me.fileSeparator1MenuItem.Index = 8
        Me.fileSeparator1MenuItem.Text = "-"
        '
        'filePrintMenuItem
        '
        Me.filePrintMenuItem.Index = 9
        Me.filePrintMenuItem.Text = "&Print..."
        Me.filePrintMenuItem.Visible = False
        '
        'filePageSetupMenuItem
        '
        Me.filePageSetupMenuItem.Index = 10
        Me.filePageSetupMenuItem.Text = "Page Se&tup..."
        Me.filePageSetupMenuItem.Visible = False
        '
        'filePrintPreviewMenuItem
        '
        Me.filePrintPreviewMenuItem.Index = 11
        Me.filePrintPreviewMenuItem.Text = "Print Previe&w..."
        Me.filePrintPreviewMenuItem.Visible = False
        '
        'fileSeparator2MenuItem
        '
        Me.fileSeparator2MenuItem.Index = 12
        Me.fileSeparator2MenuItem.Text = "-"
        Me.fileSeparator2MenuItem.Visible = False
        '
        'fileExitMenuItem
        '
        Me.fileExitMenuItem.Index = 13
        Me.fileExitMenuItem.Text = "E&xit"
        '
        'editMenuItem
        '
        Me.editMenuItem.Index = 1
        Me.editMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.editUndoMenuItem, Me.editRedoMenuItem, Me.editSeparatorMenuItem, Me.editCutMenuItem, Me.editCopyMenuItem, Me.editPasteMenuItem, Me.editSeparator2MenuItem, Me.editIndentMenuItem, Me.editOutdentMenuItem, Me.editCommentSelectionMenuItem, Me.editUncommentSelectionMenuItem, Me.editMakeUppercaseMenuItem, Me.editMakeLowercaseMenuItem, Me.editDeleteHorizontalWhitespaceMenuItem, Me.editSeparator3MenuItem, Me.editToggleBookmarkMenuItem, Me.editNextBookmarkMenuItem, Me.editPreviousBookmarkMenuItem, Me.editClearBookmarksMenuItem})
        Me.editMenuItem.Text = "&Edit"
        '
        'editUndoMenuItem
        '
        Me.editUndoMenuItem.Index = 0
        Me.editUndoMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.editUndoMenuItem.Text = "&Undo"
        '
        'editRedoMenuItem
        '
        Me.editRedoMenuItem.Index = 1
        Me.editRedoMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftZ
        Me.editRedoMenuItem.Text = "&Redo"
        '
        'editSeparatorMenuItem
        '
        Me.editSeparatorMenuItem.Index = 2
        Me.editSeparatorMenuItem.Text = "-"
        '
        'editCutMenuItem
        '
        Me.editCutMenuItem.Index = 3
        Me.editCutMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.editCutMenuItem.Text = "Cu&t"
        '
        'editCopyMenuItem
        '
        Me.editCopyMenuItem.Index = 4
        Me.editCopyMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.editCopyMenuItem.Text = "&Copy"
        '
        'editPasteMenuItem
        '
        Me.editPasteMenuItem.Index = 5
        Me.editPasteMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.editPasteMenuItem.Text = "&Paste"
        '
        'editSeparator2MenuItem
        '
        Me.editSeparator2MenuItem.Index = 6
        Me.editSeparator2MenuItem.Text = "-"
        '
        'editIndentMenuItem
        '
        Me.editIndentMenuItem.Index = 7
        Me.editIndentMenuItem.Text = "Indent"
        '
        'editOutdentMenuItem
        '
        Me.editOutdentMenuItem.Index = 8
        Me.editOutdentMenuItem.Text = "Outdent"
        '
        'editCommentSelectionMenuItem
        '
        Me.editCommentSelectionMenuItem.Index = 9
        Me.editCommentSelectionMenuItem.Text = "Comment Selection"
        '
        'editUncommentSelectionMenuItem
        '
        Me.editUncommentSelectionMenuItem.Index = 10
        Me.editUncommentSelectionMenuItem.Text = "Uncomment Selection"
        '
        'editMakeUppercaseMenuItem
        '
        Me.editMakeUppercaseMenuItem.Index = 11
        Me.editMakeUppercaseMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftU
        Me.editMakeUppercaseMenuItem.Text = "Make Uppercase"
        '
        'editMakeLowercaseMenuItem
        '
        Me.editMakeLowercaseMenuItem.Index = 12
        Me.editMakeLowercaseMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.editMakeLowercaseMenuItem.Text = "Make Lowercase"
        '
        'editDeleteHorizontalWhitespaceMenuItem
        '
        Me.editDeleteHorizontalWhitespaceMenuItem.Index = 13
        Me.editDeleteHorizontalWhitespaceMenuItem.Text = "Delete Horizontal Whitespace"
        '
        'editSeparator3MenuItem
        '
        Me.editSeparator3MenuItem.Index = 14
        Me.editSeparator3MenuItem.Text = "-"
        '
        'editToggleBookmarkMenuItem
        '
        Me.editToggleBookmarkMenuItem.Index = 15
        Me.editToggleBookmarkMenuItem.Text = "Toggle Bookmark"
        '
        'editNextBookmarkMenuItem
        '
        Me.editNextBookmarkMenuItem.Index = 16
        Me.editNextBookmarkMenuItem.Text = "Next Bookmark"
        '
        'editPreviousBookmarkMenuItem
        '
        Me.editPreviousBookmarkMenuItem.Index = 17
        Me.editPreviousBookmarkMenuItem.Text = "Previous Bookmark"
        '
        'editClearBookmarksMenuItem
        '
        Me.editClearBookmarksMenuItem.Index = 18
        Me.editClearBookmarksMenuItem.Text = "Clear Bookmarks"
        '
        'searchMenu
        '
        Me.searchMenu.Index = 2
        Me.searchMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.searchFindMenuItem, Me.searchBar1MenuItem, Me.searchIncrementalSearchMenuItem, Me.searchUseBackwardIncrementalSearchMenuItem})
        Me.searchMenu.Text = "&Search"
        '
        'searchFindMenuItem
        '
        Me.searchFindMenuItem.Index = 0
        Me.searchFindMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.searchFindMenuItem.Text = "&Find/Replace..."
        '
        'searchBar1MenuItem
        '
        Me.searchBar1MenuItem.Index = 1
        Me.searchBar1MenuItem.Text = "-"
        '
        'searchIncrementalSearchMenuItem
        '
        Me.searchIncrementalSearchMenuItem.Index = 2
        Me.searchIncrementalSearchMenuItem.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.searchIncrementalSearchMenuItem.Text = "&Incremental Search"
        '
        'searchUseBackwardIncrementalSearchMenuItem
        '
        Me.searchUseBackwardIncrementalSearchMenuItem.Index = 3
        Me.searchUseBackwardIncrementalSearchMenuItem.Text = "&Use Backward Incremental Search"
        '
        'optionsMenuItem
        '
        Me.optionsMenuItem.Index = 3
        Me.optionsMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.optionsActionNameMenuItem})
        Me.optionsMenuItem.Text = "&Options"
        '
        'optionsActionNameMenuItem
        '
        Me.optionsActionNameMenuItem.Index = 0
        Me.optionsActionNameMenuItem.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.optionsActionNameMenuItem.Text = "Script Name..."
        '
        'windowMenuItem
        '
        Me.windowMenuItem.Index = 4
        Me.windowMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.windowSplitHorizontallyMenuItem, Me.windowSplitVerticallyMenuItem, Me.windowSplitFourWayMenuItem, Me.windowNoSplitsMenuItem})
        Me.windowMenuItem.Text = "&Window"
        '
        'windowSplitHorizontallyMenuItem
        '
        Me.windowSplitHorizontallyMenuItem.Index = 0
        Me.windowSplitHorizontallyMenuItem.RadioCheck = True
        Me.windowSplitHorizontallyMenuItem.Text = "Split &Horizontally"
        '
        'windowSplitVerticallyMenuItem
        '
        Me.windowSplitVerticallyMenuItem.Index = 1
        Me.windowSplitVerticallyMenuItem.RadioCheck = True
        Me.windowSplitVerticallyMenuItem.Text = "Split &Vertically"
        '
        'windowSplitFourWayMenuItem
        '
        Me.windowSplitFourWayMenuItem.Index = 2
        Me.windowSplitFourWayMenuItem.RadioCheck = True
        Me.windowSplitFourWayMenuItem.Text = "Split &Four-Way"
        '
        'windowNoSplitsMenuItem
        '
        Me.windowNoSplitsMenuItem.Checked = True
        Me.windowNoSplitsMenuItem.Index = 3
        Me.windowNoSplitsMenuItem.RadioCheck = True
        Me.windowNoSplitsMenuItem.Text = "&No Splits"
        '
        'toolBar
        '
        Me.toolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.toolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.fileNewButton, Me.fileOpenButton, Me.fileSaveButton, Me.separator1, Me.filePrintButton, Me.filePrintPreviewButton, Me.separator2, Me.editCutButton, Me.editCopyButton, Me.editPasteButton, Me.separator3, Me.editUndoButton, Me.editRedoButton, Me.separator4, Me.editOutdentButton, Me.editIndentButton, Me.separator5, Me.editCommentSelectionButton, Me.editUncommentSelectionButton, Me.separator6, Me.editToggleBookmarkButton, Me.editNextBookmarkButton, Me.editPreviousBookmarkButton, Me.editClearBookmarksButton, Me.separator7, Me.paramBuilder})
        Me.toolBar.DropDownArrows = True
        Me.toolBar.ImageList = Me.imageList
        Me.toolBar.Location = New System.Drawing.Point(0, 0)
        Me.toolBar.Name = "toolBar"
        Me.toolBar.ShowToolTips = True
        Me.toolBar.Size = New System.Drawing.Size(792, 28)
        Me.toolBar.TabIndex = 10
        '
        'fileNewButton
        '
        Me.fileNewButton.ImageIndex = 0
        Me.fileNewButton.Name = "fileNewButton"
        Me.fileNewButton.Tag = "FileNew"
        Me.fileNewButton.ToolTipText = "New Document"
        Me.fileNewButton.Visible = False
        '
        'fileOpenButton
        '
        Me.fileOpenButton.ImageIndex = 1
        Me.fileOpenButton.Name = "fileOpenButton"
        Me.fileOpenButton.Tag = "FileOpen"
        Me.fileOpenButton.ToolTipText = "Open Document"
        Me.fileOpenButton.Visible = False
        '
        'fileSaveButton
        '
        Me.fileSaveButton.ImageIndex = 2
        Me.fileSaveButton.Name = "fileSaveButton"
        Me.fileSaveButton.Tag = "FileSave"
        Me.fileSaveButton.ToolTipText = "Save and Exit"
        Me.fileSaveButton.Visible = False
        '
        'separator1
        '
        Me.separator1.Name = "separator1"
        Me.separator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.separator1.Visible = False
        '
        'filePrintButton
        '
        Me.filePrintButton.ImageIndex = 3
        Me.filePrintButton.Name = "filePrintButton"
        Me.filePrintButton.Tag = "FilePrint"
        Me.filePrintButton.ToolTipText = "Print"
        Me.filePrintButton.Visible = False
        '
        'filePrintPreviewButton
        '
        Me.filePrintPreviewButton.ImageIndex = 4
        Me.filePrintPreviewButton.Name = "filePrintPreviewButton"
        Me.filePrintPreviewButton.Tag = "FilePrintPreview"
        Me.filePrintPreviewButton.ToolTipText = "Print Preview"
        Me.filePrintPreviewButton.Visible = False
        '
        'separator2
        '
        Me.separator2.Name = "separator2"
        Me.separator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.separator2.Visible = False
        '
        'editCutButton
        '
        Me.editCutButton.ImageIndex = 5
        Me.editCutButton.Name = "editCutButton"
        Me.editCutButton.Tag = "EditCut"
        Me.editCutButton.ToolTipText = "Cut"
        '
        'editCopyButton
        '
        Me.editCopyButton.ImageIndex = 6
        Me.editCopyButton.Name = "editCopyButton"
        Me.editCopyButton.Tag = "EditCopy"
        Me.editCopyButton.ToolTipText = "Copy"
        '
        'editPasteButton
        '
        Me.editPasteButton.ImageIndex = 7
        Me.editPasteButton.Name = "editPasteButton"
        Me.editPasteButton.Tag = "EditPaste"
        Me.editPasteButton.ToolTipText = "Paste"
        '
        'separator3
        '
        Me.separator3.Name = "separator3"
        Me.separator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'editUndoButton
        '
        Me.editUndoButton.DropDownMenu = Me.undoNames
        Me.editUndoButton.ImageIndex = 9
        Me.editUndoButton.Name = "editUndoButton"
        Me.editUndoButton.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.editUndoButton.Tag = "EditUndo"
        Me.editUndoButton.ToolTipText = "Undo"
        '
        'undoNames
        '
        Me.undoNames.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.undoName1MenuItem, Me.undoName2MenuItem, Me.undoName3MenuItem, Me.undoName4MenuItem, Me.undoName5MenuItem})
        '
        'undoName1MenuItem
        '
        Me.undoName1MenuItem.Index = 0
        Me.undoName1MenuItem.Text = "Undo1"
        '
        'undoName2MenuItem
        '
        Me.undoName2MenuItem.Index = 1
        Me.undoName2MenuItem.Text = "Undo2"
        '
        'undoName3MenuItem
        '
        Me.undoName3MenuItem.Index = 2
        Me.undoName3MenuItem.Text = "Undo3"
        '
        'undoName4MenuItem
        '
        Me.undoName4MenuItem.Index = 3
        Me.undoName4MenuItem.Text = "Undo4"
        '
        'undoName5MenuItem
        '
        Me.undoName5MenuItem.Index = 4
        Me.undoName5MenuItem.Text = "Undo5"
        '
        'editRedoButton
        '
        Me.editRedoButton.DropDownMenu = Me.redoNames
        Me.editRedoButton.ImageIndex = 10
        Me.editRedoButton.Name = "editRedoButton"
        Me.editRedoButton.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.editRedoButton.Tag = "EditRedo"
        Me.editRedoButton.ToolTipText = "Redo"
        '
        'redoNames
        '
        Me.redoNames.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.redoName1MenuItem, Me.redoName2MenuItem, Me.redoName3MenuItem, Me.redoName4MenuItem, Me.redoName5MenuItem})
        '
        'redoName1MenuItem
        '
        Me.redoName1MenuItem.Index = 0
        Me.redoName1MenuItem.Text = "Redo1"
        '
        'redoName2MenuItem
        '
        Me.redoName2MenuItem.Index = 1
        Me.redoName2MenuItem.Text = "Redo2"
        '
        'redoName3MenuItem
        '
        Me.redoName3MenuItem.Index = 2
        Me.redoName3MenuItem.Text = "Redo3"
        '
        'redoName4MenuItem
        '
        Me.redoName4MenuItem.Index = 3
        Me.redoName4MenuItem.Text = "Redo4"
        '
        'redoName5MenuItem
        '
        Me.redoName5MenuItem.Index = 4
        Me.redoName5MenuItem.Text = "Redo5"
        '
        'separator4
        '
        Me.separator4.Name = "separator4"
        Me.separator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'editOutdentButton
        '
        Me.editOutdentButton.ImageIndex = 11
        Me.editOutdentButton.Name = "editOutdentButton"
        Me.editOutdentButton.Tag = "EditOutdent"
        Me.editOutdentButton.ToolTipText = "Outdent"
        '
        'editIndentButton
        '
        Me.editIndentButton.ImageIndex = 12
        Me.editIndentButton.Name = "editIndentButton"
        Me.editIndentButton.Tag = "EditIndent"
        Me.editIndentButton.ToolTipText = "Indent"
        '
        'separator5
        '
        Me.separator5.Name = "separator5"
        Me.separator5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'editCommentSelectionButton
        '
        Me.editCommentSelectionButton.ImageIndex = 13
        Me.editCommentSelectionButton.Name = "editCommentSelectionButton"
        Me.editCommentSelectionButton.Tag = "EditCommentSelection"
        Me.editCommentSelectionButton.ToolTipText = "Comment Selection"
        '
        'editUncommentSelectionButton
        '
        Me.editUncommentSelectionButton.ImageIndex = 14
        Me.editUncommentSelectionButton.Name = "editUncommentSelectionButton"
        Me.editUncommentSelectionButton.Tag = "EditUncommentSelection"
        Me.editUncommentSelectionButton.ToolTipText = "Uncomment Selection"
        '
        'separator6
        '
        Me.separator6.Name = "separator6"
        Me.separator6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'editToggleBookmarkButton
        '
        Me.editToggleBookmarkButton.ImageIndex = 15
        Me.editToggleBookmarkButton.Name = "editToggleBookmarkButton"
        Me.editToggleBookmarkButton.Tag = "EditToggleBookmark"
        Me.editToggleBookmarkButton.ToolTipText = "Toggle Bookmark"
        '
        'editNextBookmarkButton
        '
        Me.editNextBookmarkButton.ImageIndex = 16
        Me.editNextBookmarkButton.Name = "editNextBookmarkButton"
        Me.editNextBookmarkButton.Tag = "EditNextBookmark"
        Me.editNextBookmarkButton.ToolTipText = "Next Bookmark"
        '
        'editPreviousBookmarkButton
        '
        Me.editPreviousBookmarkButton.ImageIndex = 17
        Me.editPreviousBookmarkButton.Name = "editPreviousBookmarkButton"
        Me.editPreviousBookmarkButton.Tag = "EditPreviousBookmark"
        Me.editPreviousBookmarkButton.ToolTipText = "Previous Bookmark"
        '
        'editClearBookmarksButton
        '
        Me.editClearBookmarksButton.ImageIndex = 18
        Me.editClearBookmarksButton.Name = "editClearBookmarksButton"
        Me.editClearBookmarksButton.Tag = "EditClearBookmarks"
        Me.editClearBookmarksButton.ToolTipText = "Clear Bookmarks"
        '
        'separator7
        '
        Me.separator7.Name = "separator7"
        Me.separator7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'paramBuilder
        '
        Me.paramBuilder.ImageIndex = 19
        Me.paramBuilder.Name = "paramBuilder"
        Me.paramBuilder.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.paramBuilder.Tag = "ParamBuilder"
        Me.paramBuilder.ToolTipText = "Helper"
        '
        'statusBar
        '
        Me.statusBar.Location = New System.Drawing.Point(0, 419)
        Me.statusBar.Name = "statusBar"
        Me.statusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.positionPanel, Me.languagePanel, Me.statePanel, Me.tokenPanel, Me.hierarchyLevelPanel, Me.messagePanel})
        Me.statusBar.ShowPanels = True
        Me.statusBar.Size = New System.Drawing.Size(792, 21)
        Me.statusBar.TabIndex = 11
        '
        'positionPanel
        '
        Me.positionPanel.Name = "positionPanel"
        Me.positionPanel.Width = 150
        '
        'languagePanel
        '
        Me.languagePanel.Name = "languagePanel"
        Me.languagePanel.Width = 50
        '
        'statePanel
        '
        Me.statePanel.Name = "statePanel"
        Me.statePanel.Width = 150
        '
        'tokenPanel
        '
        Me.tokenPanel.Name = "tokenPanel"
        Me.tokenPanel.Width = 250
        '
        'hierarchyLevelPanel
        '
        Me.hierarchyLevelPanel.Name = "hierarchyLevelPanel"
        Me.hierarchyLevelPanel.Width = 25
        '
        'messagePanel
        '
        Me.messagePanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.messagePanel.Name = "messagePanel"
        Me.messagePanel.Text = "Ready"
        Me.messagePanel.Width = 150
        '
        'ScriptEditor
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 440)
        Me.Controls.Add(Me.statusBar)
        Me.Controls.Add(Me.toolBar)
        Me.Controls.Add(Me.editor)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu
        Me.MinimumSize = New System.Drawing.Size(800, 300)
        Me.Name = "ScriptEditor"
        Me.ShowInTaskbar = False
        Me.Text = "Tordezo Script Editor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.positionPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.languagePanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statePanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tokenPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hierarchyLevelPanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.messagePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
