Namespace Tordezo.Translator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TranslatorMain
    Inherits Tordezo.Core.TranslatableForm

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GroupBox1 As System.Windows.Forms.GroupBox
        Dim TranslationLanguageLabel As System.Windows.Forms.Label
        Dim TranslationHeaderPane As Tordezo.Common.Components.Pane
        Dim TextLabel As System.Windows.Forms.Label
        Dim TranslationHeaderPanel As Tordezo.Common.Components.Pane
        Dim ResourceTextLabel As System.Windows.Forms.Label
        Dim MenuFile As System.Windows.Forms.ToolStripMenuItem
        Dim ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TranslatorMain))
        Dim ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
        Dim EditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
        Dim FiltrerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim toolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
        Dim explorerBarGroup1 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        Dim explorerBarItem8 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim explorerBarItem9 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim explorerBarGroup2 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        Dim explorerBarItem10 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim explorerBarItem11 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim explorerBarGroup3 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        Dim explorerBarItem12 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim explorerBarItem13 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim explorerBarItem14 As Janus.Windows.ExplorerBar.ExplorerBarItem = New Janus.Windows.ExplorerBar.ExplorerBarItem
        Dim explorerBarGroup4 As Janus.Windows.ExplorerBar.ExplorerBarGroup = New Janus.Windows.ExplorerBar.ExplorerBarGroup
        Me.TranslationRadioButton = New System.Windows.Forms.RadioButton
        Me.SourceRadioButton = New System.Windows.Forms.RadioButton
        Me.SourceHeaderLabel = New System.Windows.Forms.Label
        Me.TranslationHeaderLabel = New System.Windows.Forms.Label
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuConvertDLRToAddon = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAddonProperty = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuApplyChanges = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPublishAddon = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOpenWelcome = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuCloseTranslator = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEditCut = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEditPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuNavigReplace = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterCustom = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterTagNoEdited = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterTagModified = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFilterEmptyTranslation = New System.Windows.Forms.ToolStripMenuItem
        Me.ExplorerBarContainerControl1 = New Janus.Windows.ExplorerBar.ExplorerBarContainerControl
        Me.FindNextButton = New System.Windows.Forms.Button
        Me.FindPreviousButton = New System.Windows.Forms.Button
        Me.FindButton = New System.Windows.Forms.Button
        Me.SearchComboBox = New System.Windows.Forms.ComboBox
        Me.TranslatorMainStatusStrip = New System.Windows.Forms.StatusStrip
        Me.AddonCultureToolStrip = New System.Windows.Forms.ToolStripStatusLabel
        Me.AddonTypeToolStrip = New System.Windows.Forms.ToolStripStatusLabel
        Me.EmptyResourceToolStrip = New System.Windows.Forms.ToolStripStatusLabel
        Me.RevisedResourceToolStrip = New System.Windows.Forms.ToolStripStatusLabel
        Me.SourceModifiedEntriesToolStrip = New System.Windows.Forms.ToolStripStatusLabel
        Me.TranslatorMainMenu = New System.Windows.Forms.MenuStrip
        Me.ActionMenuToolStrip = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportDlrMenuToolStrip = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportDlrMenuToolStrip = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuShowHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.TranslatorMainToolBar = New System.Windows.Forms.ToolStrip
        Me.ToolOpenWelcome = New System.Windows.Forms.ToolStripButton
        Me.ToolOpenFileAddon = New System.Windows.Forms.ToolStripButton
        Me.ToolSaveFileAddon = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolEditCut = New System.Windows.Forms.ToolStripButton
        Me.ToolEditCopy = New System.Windows.Forms.ToolStripButton
        Me.ToolEditPaste = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolNavigMoveFirst = New System.Windows.Forms.ToolStripButton
        Me.ToolNavigMovePrevious = New System.Windows.Forms.ToolStripButton
        Me.ToolNavigMoveNext = New System.Windows.Forms.ToolStripButton
        Me.ToolNavigMoveLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolPositionTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ToolEntryCountLabel = New System.Windows.Forms.ToolStripLabel
        Me.ToolNavigGoto = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolNavigNotEdited = New System.Windows.Forms.ToolStripButton
        Me.ToolNavigNextModified = New System.Windows.Forms.ToolStripButton
        Me.ToolNavigNextEmpty = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolFilterNotEdited = New System.Windows.Forms.ToolStripButton
        Me.ToolFilterModified = New System.Windows.Forms.ToolStripButton
        Me.ToolFilterEmpty = New System.Windows.Forms.ToolStripButton
        Me.SplitFormContainer = New System.Windows.Forms.SplitContainer
        Me.TranslatorExplorerBar = New Janus.Windows.ExplorerBar.ExplorerBar
        Me.MainPanel = New System.Windows.Forms.Panel
        Me.EntrySourceModifiedLabel = New System.Windows.Forms.Label
        Me.ButtonFilterTranslation = New System.Windows.Forms.Button
        Me.RevisedCheckBox = New System.Windows.Forms.CheckBox
        Me.TranslationEditBox = New System.Windows.Forms.TextBox
        Me.ButtonFindAndReplace = New System.Windows.Forms.Button
        Me.ButtonFilterSource = New System.Windows.Forms.Button
        Me.WarningPane = New Tordezo.Common.Components.Pane(Me.components)
        Me.CancelTranslationButton = New System.Windows.Forms.Button
        Me.AcceptTranslationButton = New System.Windows.Forms.Button
        Me.SourceEditBox = New System.Windows.Forms.TextBox
        Me.SourceCultureComboBox = New System.Windows.Forms.ComboBox
        Me.ToolTipNotifier = New System.Windows.Forms.ToolTip(Me.components)
        Me.AutoJumpToTimer = New System.Windows.Forms.Timer(Me.components)
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolRemoveDLRMenu = New System.Windows.Forms.ToolStripMenuItem
        GroupBox1 = New System.Windows.Forms.GroupBox
        TranslationLanguageLabel = New System.Windows.Forms.Label
        TranslationHeaderPane = New Tordezo.Common.Components.Pane(Me.components)
        TextLabel = New System.Windows.Forms.Label
        TranslationHeaderPanel = New Tordezo.Common.Components.Pane(Me.components)
        ResourceTextLabel = New System.Windows.Forms.Label
        MenuFile = New System.Windows.Forms.ToolStripMenuItem
        ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        EditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        FiltrerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        toolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        GroupBox1.SuspendLayout()
        TranslationHeaderPane.SuspendLayout()
        TranslationHeaderPanel.SuspendLayout()
        Me.ExplorerBarContainerControl1.SuspendLayout()
        Me.TranslatorMainStatusStrip.SuspendLayout()
        Me.TranslatorMainMenu.SuspendLayout()
        Me.TranslatorMainToolBar.SuspendLayout()
        Me.SplitFormContainer.Panel1.SuspendLayout()
        Me.SplitFormContainer.Panel2.SuspendLayout()
        Me.SplitFormContainer.SuspendLayout()
        CType(Me.TranslatorExplorerBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TranslatorExplorerBar.SuspendLayout()
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        GroupBox1.BackColor = System.Drawing.Color.Transparent
        GroupBox1.Controls.Add(Me.TranslationRadioButton)
        GroupBox1.Controls.Add(Me.SourceRadioButton)
        GroupBox1.Location = New System.Drawing.Point(6, 55)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(204, 68)
        GroupBox1.TabIndex = 11
        GroupBox1.TabStop = False
        GroupBox1.Tag = "Lng=1173"
        GroupBox1.Text = "Look in"
        '
        'TranslationRadioButton
        '
        Me.TranslationRadioButton.AutoSize = True
        Me.TranslationRadioButton.Location = New System.Drawing.Point(6, 42)
        Me.TranslationRadioButton.Name = "TranslationRadioButton"
        Me.TranslationRadioButton.Size = New System.Drawing.Size(78, 17)
        Me.TranslationRadioButton.TabIndex = 13
        Me.TranslationRadioButton.Tag = "Lng=630"
        Me.TranslationRadioButton.Text = "Translation"
        Me.TranslationRadioButton.UseVisualStyleBackColor = True
        '
        'SourceRadioButton
        '
        Me.SourceRadioButton.AutoSize = True
        Me.SourceRadioButton.Checked = True
        Me.SourceRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.SourceRadioButton.Name = "SourceRadioButton"
        Me.SourceRadioButton.Size = New System.Drawing.Size(58, 17)
        Me.SourceRadioButton.TabIndex = 12
        Me.SourceRadioButton.TabStop = True
        Me.SourceRadioButton.Tag = "Lng=723"
        Me.SourceRadioButton.Text = "Source"
        Me.SourceRadioButton.UseVisualStyleBackColor = True
        '
        'TranslationLanguageLabel
        '
        TranslationLanguageLabel.AutoSize = True
        TranslationLanguageLabel.BackColor = System.Drawing.Color.Transparent
        TranslationLanguageLabel.Location = New System.Drawing.Point(12, 40)
        TranslationLanguageLabel.Name = "TranslationLanguageLabel"
        TranslationLanguageLabel.Size = New System.Drawing.Size(54, 13)
        TranslationLanguageLabel.TabIndex = 107
        TranslationLanguageLabel.Tag = "lng=621"
        TranslationLanguageLabel.Text = "Language"
        '
        'TranslationHeaderPane
        '
        TranslationHeaderPane.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TranslationHeaderPane.Angle = 90.0!
        TranslationHeaderPane.BorderSide = System.Windows.Forms.Border3DSide.All
        TranslationHeaderPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        TranslationHeaderPane.Controls.Add(Me.SourceHeaderLabel)
        TranslationHeaderPane.FromColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(154, Byte), Integer))
        TranslationHeaderPane.Image = Nothing
        TranslationHeaderPane.Location = New System.Drawing.Point(9, 10)
        TranslationHeaderPane.Name = "TranslationHeaderPane"
        TranslationHeaderPane.Size = New System.Drawing.Size(590, 20)
        TranslationHeaderPane.TabIndex = 0
        TranslationHeaderPane.ToColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(76, Byte), Integer))
        TranslationHeaderPane.UseBorderStyle = False
        TranslationHeaderPane.UseCustomBorder = False
        TranslationHeaderPane.UseCustomColors = True
        TranslationHeaderPane.UseFrameBorder = True
        '
        'SourceHeaderLabel
        '
        Me.SourceHeaderLabel.AutoSize = True
        Me.SourceHeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.SourceHeaderLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SourceHeaderLabel.Location = New System.Drawing.Point(3, 4)
        Me.SourceHeaderLabel.Name = "SourceHeaderLabel"
        Me.SourceHeaderLabel.Size = New System.Drawing.Size(46, 13)
        Me.SourceHeaderLabel.TabIndex = 0
        Me.SourceHeaderLabel.Tag = "lng=723"
        Me.SourceHeaderLabel.Text = "Source"
        '
        'TextLabel
        '
        TextLabel.AutoSize = True
        TextLabel.BackColor = System.Drawing.Color.Transparent
        TextLabel.Location = New System.Drawing.Point(12, 67)
        TextLabel.Name = "TextLabel"
        TextLabel.Size = New System.Drawing.Size(29, 13)
        TextLabel.TabIndex = 110
        TextLabel.Tag = "lng=629"
        TextLabel.Text = "Text"
        '
        'TranslationHeaderPanel
        '
        TranslationHeaderPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TranslationHeaderPanel.Angle = 90.0!
        TranslationHeaderPanel.BorderSide = System.Windows.Forms.Border3DSide.All
        TranslationHeaderPanel.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        TranslationHeaderPanel.Controls.Add(Me.TranslationHeaderLabel)
        TranslationHeaderPanel.FromColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(154, Byte), Integer))
        TranslationHeaderPanel.Image = Nothing
        TranslationHeaderPanel.Location = New System.Drawing.Point(9, 224)
        TranslationHeaderPanel.Name = "TranslationHeaderPanel"
        TranslationHeaderPanel.Size = New System.Drawing.Size(590, 20)
        TranslationHeaderPanel.TabIndex = 0
        TranslationHeaderPanel.ToColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(76, Byte), Integer))
        TranslationHeaderPanel.UseBorderStyle = False
        TranslationHeaderPanel.UseCustomBorder = False
        TranslationHeaderPanel.UseCustomColors = True
        TranslationHeaderPanel.UseFrameBorder = True
        '
        'TranslationHeaderLabel
        '
        Me.TranslationHeaderLabel.AutoSize = True
        Me.TranslationHeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.TranslationHeaderLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TranslationHeaderLabel.Location = New System.Drawing.Point(3, 4)
        Me.TranslationHeaderLabel.Name = "TranslationHeaderLabel"
        Me.TranslationHeaderLabel.Size = New System.Drawing.Size(71, 13)
        Me.TranslationHeaderLabel.TabIndex = 0
        Me.TranslationHeaderLabel.Tag = "lng=630"
        Me.TranslationHeaderLabel.Text = "Translation"
        '
        'ResourceTextLabel
        '
        ResourceTextLabel.AutoSize = True
        ResourceTextLabel.BackColor = System.Drawing.Color.Transparent
        ResourceTextLabel.Location = New System.Drawing.Point(12, 260)
        ResourceTextLabel.Name = "ResourceTextLabel"
        ResourceTextLabel.Size = New System.Drawing.Size(29, 13)
        ResourceTextLabel.TabIndex = 0
        ResourceTextLabel.Tag = "lng=629"
        ResourceTextLabel.Text = "Text"
        '
        'MenuFile
        '
        MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItem1, ToolStripMenuItem3, Me.MenuConvertDLRToAddon, Me.MenuAddonProperty, Me.MenuApplyChanges, Me.MenuPublishAddon, ToolStripMenuItem5, Me.MenuOpenWelcome, Me.MenuCloseTranslator})
        MenuFile.Name = "MenuFile"
        MenuFile.Size = New System.Drawing.Size(50, 20)
        MenuFile.Tag = "Lng=20"
        MenuFile.Text = "&Fichier"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Image = Global.Tordezo.Translator.Properties.Resources.Save
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(213, 22)
        Me.toolStripMenuItem1.Tag = "Lng=62"
        Me.toolStripMenuItem1.Text = "Enregistrer"
        '
        'ToolStripMenuItem3
        '
        ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        ToolStripMenuItem3.Size = New System.Drawing.Size(210, 6)
        '
        'MenuConvertDLRToAddon
        '
        Me.MenuConvertDLRToAddon.Image = Global.Tordezo.Translator.Properties.Resources.exec
        Me.MenuConvertDLRToAddon.Name = "MenuConvertDLRToAddon"
        Me.MenuConvertDLRToAddon.Size = New System.Drawing.Size(213, 22)
        Me.MenuConvertDLRToAddon.Tag = "Lng=1146"
        Me.MenuConvertDLRToAddon.Text = "Convertir en plug-in"
        '
        'MenuAddonProperty
        '
        Me.MenuAddonProperty.Image = Global.Tordezo.Translator.Properties.Resources.Properties
        Me.MenuAddonProperty.Name = "MenuAddonProperty"
        Me.MenuAddonProperty.Size = New System.Drawing.Size(213, 22)
        Me.MenuAddonProperty.Tag = "Lng=1136"
        Me.MenuAddonProperty.Text = "Propriétés du plug-in"
        '
        'MenuApplyChanges
        '
        Me.MenuApplyChanges.Image = CType(resources.GetObject("MenuApplyChanges.Image"), System.Drawing.Image)
        Me.MenuApplyChanges.Name = "MenuApplyChanges"
        Me.MenuApplyChanges.Size = New System.Drawing.Size(213, 22)
        Me.MenuApplyChanges.Tag = "Lng=1138"
        Me.MenuApplyChanges.Text = "Appliquer les changements"
        '
        'MenuPublishAddon
        '
        Me.MenuPublishAddon.Image = Global.Tordezo.Translator.Properties.Resources.Publish
        Me.MenuPublishAddon.Name = "MenuPublishAddon"
        Me.MenuPublishAddon.Size = New System.Drawing.Size(213, 22)
        Me.MenuPublishAddon.Tag = "Lng=1137"
        Me.MenuPublishAddon.Text = "Publier mon plug-in"
        '
        'ToolStripMenuItem5
        '
        ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        ToolStripMenuItem5.Size = New System.Drawing.Size(210, 6)
        '
        'MenuOpenWelcome
        '
        Me.MenuOpenWelcome.Image = Global.Tordezo.Translator.Properties.Resources.Welcome
        Me.MenuOpenWelcome.Name = "MenuOpenWelcome"
        Me.MenuOpenWelcome.Size = New System.Drawing.Size(213, 22)
        Me.MenuOpenWelcome.Tag = "Lng=1147"
        Me.MenuOpenWelcome.Text = "Bienvenue"
        '
        'MenuCloseTranslator
        '
        Me.MenuCloseTranslator.Image = Global.Tordezo.Translator.Properties.Resources.Exit
        Me.MenuCloseTranslator.Name = "MenuCloseTranslator"
        Me.MenuCloseTranslator.Size = New System.Drawing.Size(213, 22)
        Me.MenuCloseTranslator.Tag = "Lng=1140"
        Me.MenuCloseTranslator.Text = "Quitter"
        '
        'EditionToolStripMenuItem
        '
        EditionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditCopy, Me.MenuEditCut, Me.MenuEditPaste, ToolStripMenuItem11, Me.MenuNavigReplace, FiltrerToolStripMenuItem})
        EditionToolStripMenuItem.Name = "EditionToolStripMenuItem"
        EditionToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        EditionToolStripMenuItem.Tag = "Lng=84"
        EditionToolStripMenuItem.Text = "Édition"
        '
        'MenuEditCopy
        '
        Me.MenuEditCopy.Image = Global.Tordezo.Translator.Properties.Resources.Copy
        Me.MenuEditCopy.Name = "MenuEditCopy"
        Me.MenuEditCopy.Size = New System.Drawing.Size(135, 22)
        Me.MenuEditCopy.Tag = "Lng=8"
        Me.MenuEditCopy.Text = "Copier"
        '
        'MenuEditCut
        '
        Me.MenuEditCut.Image = Global.Tordezo.Translator.Properties.Resources.Cut
        Me.MenuEditCut.Name = "MenuEditCut"
        Me.MenuEditCut.Size = New System.Drawing.Size(135, 22)
        Me.MenuEditCut.Tag = "Lng=82"
        Me.MenuEditCut.Text = "Couper"
        '
        'MenuEditPaste
        '
        Me.MenuEditPaste.Image = Global.Tordezo.Translator.Properties.Resources.Paste
        Me.MenuEditPaste.Name = "MenuEditPaste"
        Me.MenuEditPaste.Size = New System.Drawing.Size(135, 22)
        Me.MenuEditPaste.Tag = "Lng=83"
        Me.MenuEditPaste.Text = "Coller"
        '
        'ToolStripMenuItem11
        '
        ToolStripMenuItem11.Name = "ToolStripMenuItem7"
        ToolStripMenuItem11.Size = New System.Drawing.Size(132, 6)
        '
        'MenuNavigReplace
        '
        Me.MenuNavigReplace.Name = "MenuNavigReplace"
        Me.MenuNavigReplace.Size = New System.Drawing.Size(135, 22)
        Me.MenuNavigReplace.Tag = "Lng=1134"
        Me.MenuNavigReplace.Text = "Remplacer"
        '
        'FiltrerToolStripMenuItem
        '
        FiltrerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFilterCustom, toolStripMenuItem6, Me.MenuFilterTagNoEdited, Me.MenuFilterTagModified, Me.MenuFilterEmptyTranslation})
        FiltrerToolStripMenuItem.Name = "FiltrerToolStripMenuItem"
        FiltrerToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        FiltrerToolStripMenuItem.Tag = "Lng=720"
        FiltrerToolStripMenuItem.Text = "Filtre"
        '
        'MenuFilterCustom
        '
        Me.MenuFilterCustom.Name = "MenuFilterCustom"
        Me.MenuFilterCustom.Size = New System.Drawing.Size(391, 22)
        Me.MenuFilterCustom.Tag = "Lng=720"
        Me.MenuFilterCustom.Text = "Filtre personnel"
        '
        'toolStripMenuItem6
        '
        toolStripMenuItem6.Name = "ToolStripMenuItem6"
        toolStripMenuItem6.Size = New System.Drawing.Size(388, 6)
        '
        'MenuFilterTagNoEdited
        '
        Me.MenuFilterTagNoEdited.Name = "MenuFilterTagNoEdited"
        Me.MenuFilterTagNoEdited.Size = New System.Drawing.Size(391, 22)
        Me.MenuFilterTagNoEdited.Tag = "Lng=1150"
        Me.MenuFilterTagNoEdited.Text = "Filtrer les libellés non édités"
        '
        'MenuFilterTagModified
        '
        Me.MenuFilterTagModified.Name = "MenuFilterTagModified"
        Me.MenuFilterTagModified.Size = New System.Drawing.Size(391, 22)
        Me.MenuFilterTagModified.Tag = "Lng=1151"
        Me.MenuFilterTagModified.Text = "Filtrer les libellés modifiés  dans la version courante de Tordezo"
        '
        'MenuFilterEmptyTranslation
        '
        Me.MenuFilterEmptyTranslation.Name = "MenuFilterEmptyTranslation"
        Me.MenuFilterEmptyTranslation.Size = New System.Drawing.Size(391, 22)
        Me.MenuFilterEmptyTranslation.Tag = "Lng=1205"
        Me.MenuFilterEmptyTranslation.Text = "Filtrer les libellés vides"
        '
        'ExplorerBarContainerControl1
        '
        Me.ExplorerBarContainerControl1.Controls.Add(Me.FindNextButton)
        Me.ExplorerBarContainerControl1.Controls.Add(Me.FindPreviousButton)
        Me.ExplorerBarContainerControl1.Controls.Add(GroupBox1)
        Me.ExplorerBarContainerControl1.Controls.Add(Me.FindButton)
        Me.ExplorerBarContainerControl1.Controls.Add(Me.SearchComboBox)
        Me.ExplorerBarContainerControl1.Location = New System.Drawing.Point(9, 281)
        Me.ExplorerBarContainerControl1.Name = "ExplorerBarContainerControl1"
        Me.ExplorerBarContainerControl1.Size = New System.Drawing.Size(219, 130)
        Me.ExplorerBarContainerControl1.TabIndex = 2
        '
        'FindNextButton
        '
        Me.FindNextButton.Image = CType(resources.GetObject("FindNextButton.Image"), System.Drawing.Image)
        Me.FindNextButton.Location = New System.Drawing.Point(35, 29)
        Me.FindNextButton.Name = "FindNextButton"
        Me.FindNextButton.Size = New System.Drawing.Size(23, 23)
        Me.FindNextButton.TabIndex = 9
        Me.FindNextButton.Tag = "ttl=1177;"
        Me.FindNextButton.UseVisualStyleBackColor = True
        Me.FindNextButton.Visible = False
        '
        'FindPreviousButton
        '
        Me.FindPreviousButton.Image = CType(resources.GetObject("FindPreviousButton.Image"), System.Drawing.Image)
        Me.FindPreviousButton.Location = New System.Drawing.Point(6, 29)
        Me.FindPreviousButton.Name = "FindPreviousButton"
        Me.FindPreviousButton.Size = New System.Drawing.Size(23, 23)
        Me.FindPreviousButton.TabIndex = 10
        Me.FindPreviousButton.Tag = "ttl=1176"
        Me.FindPreviousButton.UseVisualStyleBackColor = True
        Me.FindPreviousButton.Visible = False
        '
        'FindButton
        '
        Me.FindButton.Location = New System.Drawing.Point(135, 29)
        Me.FindButton.Name = "FindButton"
        Me.FindButton.Size = New System.Drawing.Size(75, 23)
        Me.FindButton.TabIndex = 8
        Me.FindButton.Tag = "Lng=651"
        Me.FindButton.Text = "Find"
        Me.FindButton.UseVisualStyleBackColor = True
        '
        'SearchComboBox
        '
        Me.SearchComboBox.Location = New System.Drawing.Point(6, 3)
        Me.SearchComboBox.Name = "SearchComboBox"
        Me.SearchComboBox.Size = New System.Drawing.Size(204, 21)
        Me.SearchComboBox.TabIndex = 7
        '
        'TranslatorMainStatusStrip
        '
        Me.TranslatorMainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddonCultureToolStrip, Me.AddonTypeToolStrip, Me.EmptyResourceToolStrip, Me.RevisedResourceToolStrip, Me.SourceModifiedEntriesToolStrip})
        Me.TranslatorMainStatusStrip.Location = New System.Drawing.Point(0, 481)
        Me.TranslatorMainStatusStrip.Name = "TranslatorMainStatusStrip"
        Me.TranslatorMainStatusStrip.Size = New System.Drawing.Size(852, 22)
        Me.TranslatorMainStatusStrip.TabIndex = 0
        Me.TranslatorMainStatusStrip.Text = "StatusStrip1"
        '
        'AddonCultureToolStrip
        '
        Me.AddonCultureToolStrip.Name = "AddonCultureToolStrip"
        Me.AddonCultureToolStrip.Size = New System.Drawing.Size(49, 17)
        Me.AddonCultureToolStrip.Text = "XXXXXXX"
        '
        'AddonTypeToolStrip
        '
        Me.AddonTypeToolStrip.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.AddonTypeToolStrip.Name = "AddonTypeToolStrip"
        Me.AddonTypeToolStrip.Size = New System.Drawing.Size(53, 17)
        Me.AddonTypeToolStrip.Text = "XXXXXXX"
        '
        'EmptyResourceToolStrip
        '
        Me.EmptyResourceToolStrip.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.EmptyResourceToolStrip.Name = "EmptyResourceToolStrip"
        Me.EmptyResourceToolStrip.Size = New System.Drawing.Size(53, 17)
        Me.EmptyResourceToolStrip.Text = "XXXXXXX"
        '
        'RevisedResourceToolStrip
        '
        Me.RevisedResourceToolStrip.Name = "RevisedResourceToolStrip"
        Me.RevisedResourceToolStrip.Size = New System.Drawing.Size(49, 17)
        Me.RevisedResourceToolStrip.Text = "XXXXXXX"
        '
        'SourceModifiedEntriesToolStrip
        '
        Me.SourceModifiedEntriesToolStrip.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.SourceModifiedEntriesToolStrip.Name = "SourceModifiedEntriesToolStrip"
        Me.SourceModifiedEntriesToolStrip.Size = New System.Drawing.Size(53, 17)
        Me.SourceModifiedEntriesToolStrip.Text = "XXXXXXX"
        '
        'TranslatorMainMenu
        '
        Me.TranslatorMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MenuFile, EditionToolStripMenuItem, Me.ActionMenuToolStrip, Me.MenuTools, Me.MenuShowHelp})
        Me.TranslatorMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.TranslatorMainMenu.Name = "TranslatorMainMenu"
        Me.TranslatorMainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TranslatorMainMenu.Size = New System.Drawing.Size(852, 24)
        Me.TranslatorMainMenu.TabIndex = 1
        Me.TranslatorMainMenu.Text = "MenuStrip1"
        '
        'ActionMenuToolStrip
        '
        Me.ActionMenuToolStrip.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportDlrMenuToolStrip, Me.ExportDlrMenuToolStrip, Me.toolStripSeparator5, Me.ToolRemoveDLRMenu})
        Me.ActionMenuToolStrip.Name = "ActionMenuToolStrip"
        Me.ActionMenuToolStrip.Size = New System.Drawing.Size(49, 20)
        Me.ActionMenuToolStrip.Tag = "Lng=101"
        Me.ActionMenuToolStrip.Text = "Action"
        '
        'ImportDlrMenuToolStrip
        '
        Me.ImportDlrMenuToolStrip.Name = "ImportDlrMenuToolStrip"
        Me.ImportDlrMenuToolStrip.Size = New System.Drawing.Size(246, 22)
        Me.ImportDlrMenuToolStrip.Tag = "Lng=1148"
        Me.ImportDlrMenuToolStrip.Text = "Importer une langue personalisée"
        '
        'ExportDlrMenuToolStrip
        '
        Me.ExportDlrMenuToolStrip.Name = "ExportDlrMenuToolStrip"
        Me.ExportDlrMenuToolStrip.Size = New System.Drawing.Size(246, 22)
        Me.ExportDlrMenuToolStrip.Tag = "Lng=1149"
        Me.ExportDlrMenuToolStrip.Text = "Exporter la langue personalisée"
        '
        'MenuTools
        '
        Me.MenuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOptions})
        Me.MenuTools.Name = "MenuTools"
        Me.MenuTools.Size = New System.Drawing.Size(46, 20)
        Me.MenuTools.Tag = "Lng=27"
        Me.MenuTools.Text = "Outils"
        '
        'MenuOptions
        '
        Me.MenuOptions.Name = "MenuOptions"
        Me.MenuOptions.Size = New System.Drawing.Size(122, 22)
        Me.MenuOptions.Tag = "Lng=28"
        Me.MenuOptions.Text = "Options"
        '
        'MenuShowHelp
        '
        Me.MenuShowHelp.Name = "MenuShowHelp"
        Me.MenuShowHelp.Size = New System.Drawing.Size(40, 20)
        Me.MenuShowHelp.Tag = "Lng=1142"
        Me.MenuShowHelp.Text = "Aide"
        '
        'TranslatorMainToolBar
        '
        Me.TranslatorMainToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolOpenWelcome, Me.ToolOpenFileAddon, Me.ToolSaveFileAddon, Me.ToolStripSeparator1, Me.ToolEditCut, Me.ToolEditCopy, Me.ToolEditPaste, Me.ToolStripSeparator2, Me.ToolNavigMoveFirst, Me.ToolNavigMovePrevious, Me.ToolNavigMoveNext, Me.ToolNavigMoveLast, Me.ToolStripButton10, Me.ToolPositionTextBox, Me.ToolEntryCountLabel, Me.ToolNavigGoto, Me.ToolStripSeparator4, Me.ToolNavigNotEdited, Me.ToolNavigNextModified, Me.ToolNavigNextEmpty, Me.ToolStripSeparator3, Me.ToolFilterNotEdited, Me.ToolFilterModified, Me.ToolFilterEmpty})
        Me.TranslatorMainToolBar.Location = New System.Drawing.Point(0, 24)
        Me.TranslatorMainToolBar.Name = "TranslatorMainToolBar"
        Me.TranslatorMainToolBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TranslatorMainToolBar.Size = New System.Drawing.Size(852, 25)
        Me.TranslatorMainToolBar.TabIndex = 14
        Me.TranslatorMainToolBar.Text = "ToolStrip1"
        '
        'ToolOpenWelcome
        '
        Me.ToolOpenWelcome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolOpenWelcome.Image = Global.Tordezo.Translator.Properties.Resources.Welcome
        Me.ToolOpenWelcome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolOpenWelcome.Name = "ToolOpenWelcome"
        Me.ToolOpenWelcome.Size = New System.Drawing.Size(23, 22)
        Me.ToolOpenWelcome.Tag = "Lng=1147"
        '
        'ToolOpenFileAddon
        '
        Me.ToolOpenFileAddon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolOpenFileAddon.Image = Global.Tordezo.Translator.Properties.Resources.OpenFile
        Me.ToolOpenFileAddon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolOpenFileAddon.Name = "ToolOpenFileAddon"
        Me.ToolOpenFileAddon.Size = New System.Drawing.Size(23, 22)
        Me.ToolOpenFileAddon.Tag = "Lng=59"
        '
        'ToolSaveFileAddon
        '
        Me.ToolSaveFileAddon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolSaveFileAddon.Image = Global.Tordezo.Translator.Properties.Resources.Save
        Me.ToolSaveFileAddon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSaveFileAddon.Name = "ToolSaveFileAddon"
        Me.ToolSaveFileAddon.Size = New System.Drawing.Size(23, 22)
        Me.ToolSaveFileAddon.Tag = "Lng=62"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolEditCut
        '
        Me.ToolEditCut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolEditCut.Image = Global.Tordezo.Translator.Properties.Resources.Cut
        Me.ToolEditCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolEditCut.Name = "ToolEditCut"
        Me.ToolEditCut.Size = New System.Drawing.Size(23, 22)
        Me.ToolEditCut.Tag = "Lng=82"
        '
        'ToolEditCopy
        '
        Me.ToolEditCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolEditCopy.Image = Global.Tordezo.Translator.Properties.Resources.Copy
        Me.ToolEditCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolEditCopy.Name = "ToolEditCopy"
        Me.ToolEditCopy.Size = New System.Drawing.Size(23, 22)
        Me.ToolEditCopy.Tag = "Lng=8"
        '
        'ToolEditPaste
        '
        Me.ToolEditPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolEditPaste.Image = Global.Tordezo.Translator.Properties.Resources.Paste
        Me.ToolEditPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolEditPaste.Name = "ToolEditPaste"
        Me.ToolEditPaste.Size = New System.Drawing.Size(23, 22)
        Me.ToolEditPaste.Tag = "Lng=83"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolNavigMoveFirst
        '
        Me.ToolNavigMoveFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNavigMoveFirst.Image = Global.Tordezo.Translator.Properties.Resources.FirstRecord
        Me.ToolNavigMoveFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNavigMoveFirst.Name = "ToolNavigMoveFirst"
        Me.ToolNavigMoveFirst.Size = New System.Drawing.Size(23, 22)
        Me.ToolNavigMoveFirst.Tag = "Lng=613"
        '
        'ToolNavigMovePrevious
        '
        Me.ToolNavigMovePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNavigMovePrevious.Image = Global.Tordezo.Translator.Properties.Resources.PreviousRecord
        Me.ToolNavigMovePrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNavigMovePrevious.Name = "ToolNavigMovePrevious"
        Me.ToolNavigMovePrevious.Size = New System.Drawing.Size(23, 22)
        Me.ToolNavigMovePrevious.Tag = "Lng=614"
        '
        'ToolNavigMoveNext
        '
        Me.ToolNavigMoveNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNavigMoveNext.Image = Global.Tordezo.Translator.Properties.Resources.NextRecord
        Me.ToolNavigMoveNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNavigMoveNext.Name = "ToolNavigMoveNext"
        Me.ToolNavigMoveNext.Size = New System.Drawing.Size(23, 22)
        Me.ToolNavigMoveNext.Tag = "Lng=615"
        '
        'ToolNavigMoveLast
        '
        Me.ToolNavigMoveLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNavigMoveLast.Image = Global.Tordezo.Translator.Properties.Resources.LastRecord
        Me.ToolNavigMoveLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNavigMoveLast.Name = "ToolNavigMoveLast"
        Me.ToolNavigMoveLast.Size = New System.Drawing.Size(23, 22)
        Me.ToolNavigMoveLast.Tag = "Lng=616"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolPositionTextBox
        '
        Me.ToolPositionTextBox.Name = "ToolPositionTextBox"
        Me.ToolPositionTextBox.Size = New System.Drawing.Size(50, 25)
        Me.ToolPositionTextBox.Tag = "Lng=651"
        Me.ToolPositionTextBox.Text = "x"
        '
        'ToolEntryCountLabel
        '
        Me.ToolEntryCountLabel.Name = "ToolEntryCountLabel"
        Me.ToolEntryCountLabel.Size = New System.Drawing.Size(28, 22)
        Me.ToolEntryCountLabel.Text = "de n"
        '
        'ToolNavigGoto
        '
        Me.ToolNavigGoto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNavigGoto.Image = Global.Tordezo.Translator.Properties.Resources.Jumpto
        Me.ToolNavigGoto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNavigGoto.Name = "ToolNavigGoto"
        Me.ToolNavigGoto.Size = New System.Drawing.Size(23, 22)
        Me.ToolNavigGoto.Tag = "Lng=652"
        Me.ToolNavigGoto.Text = "ToolStripButton11"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolNavigNotEdited
        '
        Me.ToolNavigNotEdited.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNavigNotEdited.Image = Global.Tordezo.Translator.Properties.Resources.NextUnedited
        Me.ToolNavigNotEdited.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNavigNotEdited.Name = "ToolNavigNotEdited"
        Me.ToolNavigNotEdited.Size = New System.Drawing.Size(23, 22)
        Me.ToolNavigNotEdited.Tag = "Lng=1152"
        Me.ToolNavigNotEdited.Text = "Prochain non édité"
        Me.ToolNavigNotEdited.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolNavigNextModified
        '
        Me.ToolNavigNextModified.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNavigNextModified.Image = Global.Tordezo.Translator.Properties.Resources.NextModified
        Me.ToolNavigNextModified.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNavigNextModified.Name = "ToolNavigNextModified"
        Me.ToolNavigNextModified.Size = New System.Drawing.Size(23, 22)
        Me.ToolNavigNextModified.Tag = "Lng=1206"
        Me.ToolNavigNextModified.Text = "Prochain text modifié"
        '
        'ToolNavigNextEmpty
        '
        Me.ToolNavigNextEmpty.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolNavigNextEmpty.Image = Global.Tordezo.Translator.Properties.Resources.NextEmpty
        Me.ToolNavigNextEmpty.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolNavigNextEmpty.Name = "ToolNavigNextEmpty"
        Me.ToolNavigNextEmpty.Size = New System.Drawing.Size(23, 22)
        Me.ToolNavigNextEmpty.Tag = "Lng=1153"
        Me.ToolNavigNextEmpty.Text = "Prochain vide"
        Me.ToolNavigNextEmpty.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolFilterNotEdited
        '
        Me.ToolFilterNotEdited.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFilterNotEdited.Image = Global.Tordezo.Translator.Properties.Resources.FilterUnedited
        Me.ToolFilterNotEdited.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFilterNotEdited.Name = "ToolFilterNotEdited"
        Me.ToolFilterNotEdited.Size = New System.Drawing.Size(23, 22)
        Me.ToolFilterNotEdited.Tag = "Lng=1150"
        Me.ToolFilterNotEdited.Text = "Filtrer par non édité"
        Me.ToolFilterNotEdited.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolFilterModified
        '
        Me.ToolFilterModified.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFilterModified.Image = Global.Tordezo.Translator.Properties.Resources.FilterUnmodified
        Me.ToolFilterModified.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFilterModified.Name = "ToolFilterModified"
        Me.ToolFilterModified.Size = New System.Drawing.Size(23, 22)
        Me.ToolFilterModified.Tag = "Lng=1151"
        Me.ToolFilterModified.Text = "Filtre par modifié"
        Me.ToolFilterModified.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolFilterEmpty
        '
        Me.ToolFilterEmpty.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFilterEmpty.Image = Global.Tordezo.Translator.Properties.Resources.FilterEmptyRecords
        Me.ToolFilterEmpty.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFilterEmpty.Name = "ToolFilterEmpty"
        Me.ToolFilterEmpty.Size = New System.Drawing.Size(23, 22)
        Me.ToolFilterEmpty.Tag = "Lng=1205"
        Me.ToolFilterEmpty.Text = "toolStripButton1"
        '
        'SplitFormContainer
        '
        Me.SplitFormContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitFormContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitFormContainer.Location = New System.Drawing.Point(0, 49)
        Me.SplitFormContainer.Name = "SplitFormContainer"
        '
        'SplitFormContainer.Panel1
        '
        Me.SplitFormContainer.Panel1.Controls.Add(Me.TranslatorExplorerBar)
        '
        'SplitFormContainer.Panel2
        '
        Me.SplitFormContainer.Panel2.Controls.Add(Me.MainPanel)
        Me.SplitFormContainer.Size = New System.Drawing.Size(852, 432)
        Me.SplitFormContainer.SplitterDistance = 237
        Me.SplitFormContainer.TabIndex = 5
        Me.SplitFormContainer.TabStop = False
        '
        'TranslatorExplorerBar
        '
        Me.TranslatorExplorerBar.Controls.Add(Me.ExplorerBarContainerControl1)
        Me.TranslatorExplorerBar.Dock = System.Windows.Forms.DockStyle.Fill
        explorerBarItem8.Image = CType(resources.GetObject("explorerBarItem8.Image"), System.Drawing.Image)
        explorerBarItem8.Key = "AddonProperties"
        explorerBarItem8.TagString = "Lng=1136"
        explorerBarItem8.Text = "Propriétés du plug-in"
        explorerBarItem9.Image = CType(resources.GetObject("explorerBarItem9.Image"), System.Drawing.Image)
        explorerBarItem9.Key = "AddonPublishing"
        explorerBarItem9.TagString = "Lng=1137"
        explorerBarItem9.Text = "Publier mon plug-in"
        explorerBarGroup1.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {explorerBarItem8, explorerBarItem9})
        explorerBarGroup1.Key = "TaskAddon"
        explorerBarGroup1.TagString = "Lng=1135"
        explorerBarGroup1.Text = "Tâches du plug-in"
        explorerBarItem10.Image = CType(resources.GetObject("explorerBarItem10.Image"), System.Drawing.Image)
        explorerBarItem10.Key = "ApplyAddonChanges"
        explorerBarItem10.TagString = "Lng=1138"
        explorerBarItem10.Text = "Appliquer les changements"
        explorerBarItem11.Image = CType(resources.GetObject("explorerBarItem11.Image"), System.Drawing.Image)
        explorerBarItem11.Key = "CloseApplication"
        explorerBarItem11.TagString = "Lng=1140"
        explorerBarItem11.Text = "Quitter le traducteur"
        explorerBarGroup2.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {explorerBarItem10, explorerBarItem11})
        explorerBarGroup2.Key = "TaskTranslator"
        explorerBarGroup2.TagString = "Lng=1139"
        explorerBarGroup2.Text = "Tâches du traducteur"
        explorerBarItem12.Image = CType(resources.GetObject("explorerBarItem12.Image"), System.Drawing.Image)
        explorerBarItem12.Key = "Help"
        explorerBarItem12.TagString = "Lng=1142"
        explorerBarItem12.Text = "Aide"
        explorerBarItem13.Image = CType(resources.GetObject("explorerBarItem13.Image"), System.Drawing.Image)
        explorerBarItem13.Key = "TordezoWeb"
        explorerBarItem13.TagString = "Lng=1143"
        explorerBarItem13.Text = "Visiter le site internet de Tordezo"
        explorerBarItem14.Image = CType(resources.GetObject("explorerBarItem14.Image"), System.Drawing.Image)
        explorerBarItem14.Key = "ForumWeb"
        explorerBarItem14.TagString = "Lng=1144"
        explorerBarItem14.Text = "Forum"
        explorerBarGroup3.Items.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarItem() {explorerBarItem12, explorerBarItem13, explorerBarItem14})
        explorerBarGroup3.Key = "HelpAndOther"
        explorerBarGroup3.TagString = "Lng=1141"
        explorerBarGroup3.Text = "Voir aussi"
        explorerBarGroup4.Container = True
        explorerBarGroup4.ContainerControl = Me.ExplorerBarContainerControl1
        explorerBarGroup4.ContainerHeight = 131
        explorerBarGroup4.Key = "Search"
        explorerBarGroup4.TagString = "Lng=1145"
        explorerBarGroup4.Text = "Option de recherche"
        Me.TranslatorExplorerBar.Groups.AddRange(New Janus.Windows.ExplorerBar.ExplorerBarGroup() {explorerBarGroup1, explorerBarGroup2, explorerBarGroup3, explorerBarGroup4})
        Me.TranslatorExplorerBar.HoverItemFormatStyle.FontUnderline = Janus.Windows.ExplorerBar.TriState.True
        Me.TranslatorExplorerBar.Location = New System.Drawing.Point(0, 0)
        Me.TranslatorExplorerBar.Name = "TranslatorExplorerBar"
        Me.TranslatorExplorerBar.Size = New System.Drawing.Size(237, 432)
        Me.TranslatorExplorerBar.TabIndex = 6
        Me.TranslatorExplorerBar.TabStop = False
        Me.TranslatorExplorerBar.Text = "ExplorerBar1"
        '
        'MainPanel
        '
        Me.MainPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MainPanel.Controls.Add(Me.EntrySourceModifiedLabel)
        Me.MainPanel.Controls.Add(Me.ButtonFilterTranslation)
        Me.MainPanel.Controls.Add(Me.RevisedCheckBox)
        Me.MainPanel.Controls.Add(Me.TranslationEditBox)
        Me.MainPanel.Controls.Add(Me.ButtonFindAndReplace)
        Me.MainPanel.Controls.Add(Me.ButtonFilterSource)
        Me.MainPanel.Controls.Add(Me.WarningPane)
        Me.MainPanel.Controls.Add(Me.CancelTranslationButton)
        Me.MainPanel.Controls.Add(Me.AcceptTranslationButton)
        Me.MainPanel.Controls.Add(ResourceTextLabel)
        Me.MainPanel.Controls.Add(TranslationHeaderPanel)
        Me.MainPanel.Controls.Add(Me.SourceEditBox)
        Me.MainPanel.Controls.Add(TextLabel)
        Me.MainPanel.Controls.Add(TranslationHeaderPane)
        Me.MainPanel.Controls.Add(TranslationLanguageLabel)
        Me.MainPanel.Controls.Add(Me.SourceCultureComboBox)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(611, 432)
        Me.MainPanel.TabIndex = 0
        '
        'EntrySourceModifiedLabel
        '
        Me.EntrySourceModifiedLabel.AutoSize = True
        Me.EntrySourceModifiedLabel.Location = New System.Drawing.Point(12, 187)
        Me.EntrySourceModifiedLabel.Name = "EntrySourceModifiedLabel"
        Me.EntrySourceModifiedLabel.Size = New System.Drawing.Size(288, 13)
        Me.EntrySourceModifiedLabel.TabIndex = 0
        Me.EntrySourceModifiedLabel.Text = "La source a été modifiée, veuillez vérifier votre traduction."
        '
        'ButtonFilterTranslation
        '
        Me.ButtonFilterTranslation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFilterTranslation.Location = New System.Drawing.Point(512, 250)
        Me.ButtonFilterTranslation.Name = "ButtonFilterTranslation"
        Me.ButtonFilterTranslation.Size = New System.Drawing.Size(87, 23)
        Me.ButtonFilterTranslation.TabIndex = 6
        Me.ButtonFilterTranslation.Tag = "Lng=720"
        Me.ButtonFilterTranslation.Text = "Filtrer"
        Me.ButtonFilterTranslation.UseVisualStyleBackColor = True
        '
        'RevisedCheckBox
        '
        Me.RevisedCheckBox.AutoSize = True
        Me.RevisedCheckBox.Location = New System.Drawing.Point(15, 373)
        Me.RevisedCheckBox.Name = "RevisedCheckBox"
        Me.RevisedCheckBox.Size = New System.Drawing.Size(191, 17)
        Me.RevisedCheckBox.TabIndex = 3
        Me.RevisedCheckBox.Tag = "Lng=1133"
        Me.RevisedCheckBox.Text = "Cette traduction doit être révisée."
        Me.RevisedCheckBox.UseVisualStyleBackColor = True
        '
        'TranslationEditBox
        '
        Me.TranslationEditBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TranslationEditBox.Location = New System.Drawing.Point(72, 249)
        Me.TranslationEditBox.Multiline = True
        Me.TranslationEditBox.Name = "TranslationEditBox"
        Me.TranslationEditBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TranslationEditBox.Size = New System.Drawing.Size(434, 114)
        Me.TranslationEditBox.TabIndex = 0
        '
        'ButtonFindAndReplace
        '
        Me.ButtonFindAndReplace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFindAndReplace.Location = New System.Drawing.Point(512, 279)
        Me.ButtonFindAndReplace.Name = "ButtonFindAndReplace"
        Me.ButtonFindAndReplace.Size = New System.Drawing.Size(87, 23)
        Me.ButtonFindAndReplace.TabIndex = 7
        Me.ButtonFindAndReplace.Tag = "Lng=1134"
        Me.ButtonFindAndReplace.Text = "Remplacer"
        Me.ButtonFindAndReplace.UseVisualStyleBackColor = True
        '
        'ButtonFilterSource
        '
        Me.ButtonFilterSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonFilterSource.Location = New System.Drawing.Point(512, 62)
        Me.ButtonFilterSource.Name = "ButtonFilterSource"
        Me.ButtonFilterSource.Size = New System.Drawing.Size(87, 23)
        Me.ButtonFilterSource.TabIndex = 5
        Me.ButtonFilterSource.Tag = "Lng=720"
        Me.ButtonFilterSource.Text = "Filtrer"
        Me.ButtonFilterSource.UseVisualStyleBackColor = True
        '
        'WarningPane
        '
        Me.WarningPane.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WarningPane.Angle = 90.0!
        Me.WarningPane.BorderSide = System.Windows.Forms.Border3DSide.All
        Me.WarningPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.WarningPane.FromColor = System.Drawing.Color.White
        Me.WarningPane.Image = Nothing
        Me.WarningPane.Location = New System.Drawing.Point(72, 343)
        Me.WarningPane.Name = "WarningPane"
        Me.WarningPane.Padding = New System.Windows.Forms.Padding(3)
        Me.WarningPane.Size = New System.Drawing.Size(434, 20)
        Me.WarningPane.TabIndex = 97
        Me.WarningPane.ToColor = System.Drawing.Color.Gold
        Me.WarningPane.UseBorderStyle = False
        Me.WarningPane.UseCustomBorder = False
        Me.WarningPane.UseCustomColors = True
        Me.WarningPane.UseFrameBorder = True
        Me.WarningPane.Visible = False
        '
        'CancelTranslationButton
        '
        Me.CancelTranslationButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelTranslationButton.Location = New System.Drawing.Point(419, 369)
        Me.CancelTranslationButton.Name = "CancelTranslationButton"
        Me.CancelTranslationButton.Size = New System.Drawing.Size(87, 23)
        Me.CancelTranslationButton.TabIndex = 2
        Me.CancelTranslationButton.Tag = "Lng=705"
        Me.CancelTranslationButton.Text = "Cancel"
        Me.CancelTranslationButton.UseVisualStyleBackColor = True
        '
        'AcceptTranslationButton
        '
        Me.AcceptTranslationButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AcceptTranslationButton.Location = New System.Drawing.Point(321, 369)
        Me.AcceptTranslationButton.Name = "AcceptTranslationButton"
        Me.AcceptTranslationButton.Size = New System.Drawing.Size(87, 23)
        Me.AcceptTranslationButton.TabIndex = 1
        Me.AcceptTranslationButton.Tag = "Lng=704"
        Me.AcceptTranslationButton.Text = "Accept"
        Me.AcceptTranslationButton.UseVisualStyleBackColor = True
        '
        'SourceEditBox
        '
        Me.SourceEditBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SourceEditBox.BackColor = System.Drawing.SystemColors.Window
        Me.SourceEditBox.Location = New System.Drawing.Point(72, 62)
        Me.SourceEditBox.Multiline = True
        Me.SourceEditBox.Name = "SourceEditBox"
        Me.SourceEditBox.ReadOnly = True
        Me.SourceEditBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SourceEditBox.Size = New System.Drawing.Size(434, 114)
        Me.SourceEditBox.TabIndex = 0
        Me.SourceEditBox.TabStop = False
        '
        'SourceCultureComboBox
        '
        Me.SourceCultureComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SourceCultureComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SourceCultureComboBox.Location = New System.Drawing.Point(72, 36)
        Me.SourceCultureComboBox.Name = "SourceCultureComboBox"
        Me.SourceCultureComboBox.Size = New System.Drawing.Size(527, 21)
        Me.SourceCultureComboBox.TabIndex = 4
        '
        'AutoJumpToTimer
        '
        Me.AutoJumpToTimer.Interval = 1000
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(232, 6)
        '
        'ToolRemoveDLRMenu
        '
        Me.ToolRemoveDLRMenu.Name = "ToolRemoveDLRMenu"
        Me.ToolRemoveDLRMenu.Size = New System.Drawing.Size(235, 22)
        Me.ToolRemoveDLRMenu.Text = "Supprimer la langue personalisée"
        Me.ToolRemoveDLRMenu.Tag = "Lng=1262"
        '
        'TranslatorMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 503)
        Me.Controls.Add(Me.SplitFormContainer)
        Me.Controls.Add(Me.TranslatorMainToolBar)
        Me.Controls.Add(Me.TranslatorMainStatusStrip)
        Me.Controls.Add(Me.TranslatorMainMenu)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.TranslatorMainMenu
        Me.MinimumSize = New System.Drawing.Size(860, 532)
        Me.Name = "TranslatorMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=656"
        Me.Text = "TranslatorMain"
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        TranslationHeaderPane.ResumeLayout(False)
        TranslationHeaderPane.PerformLayout()
        TranslationHeaderPanel.ResumeLayout(False)
        TranslationHeaderPanel.PerformLayout()
        Me.ExplorerBarContainerControl1.ResumeLayout(False)
        Me.TranslatorMainStatusStrip.ResumeLayout(False)
        Me.TranslatorMainStatusStrip.PerformLayout()
        Me.TranslatorMainMenu.ResumeLayout(False)
        Me.TranslatorMainMenu.PerformLayout()
        Me.TranslatorMainToolBar.ResumeLayout(False)
        Me.TranslatorMainToolBar.PerformLayout()
        Me.SplitFormContainer.Panel1.ResumeLayout(False)
        Me.SplitFormContainer.Panel2.ResumeLayout(False)
        Me.SplitFormContainer.ResumeLayout(False)
        CType(Me.TranslatorExplorerBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TranslatorExplorerBar.ResumeLayout(False)
        Me.MainPanel.ResumeLayout(False)
        Me.MainPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TranslatorMainStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents TranslatorMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuOpenFileAddon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAddonProperty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuApplyChanges As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPublishAddon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOpenWelcome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCloseTranslator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuShowHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TranslatorMainToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolOpenFileAddon As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSaveFileAddon As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolEditCut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolEditCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolEditPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolNavigMoveFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolNavigMovePrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolPositionTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolEntryCountLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolNavigGoto As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolNavigMoveNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolNavigMoveLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuNavigReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolNavigNextEmpty As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolNavigNotEdited As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolOpenWelcome As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddonTypeToolStrip As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EmptyResourceToolStrip As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuFilterCustom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilterTagNoEdited As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFilterTagModified As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitFormContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents TranslatorExplorerBar As Janus.Windows.ExplorerBar.ExplorerBar
    Friend WithEvents ExplorerBarContainerControl1 As Janus.Windows.ExplorerBar.ExplorerBarContainerControl
    Friend WithEvents FindNextButton As System.Windows.Forms.Button
    Friend WithEvents FindPreviousButton As System.Windows.Forms.Button
    Friend WithEvents TranslationRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SourceRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents FindButton As System.Windows.Forms.Button
    Friend WithEvents SearchComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AddonCultureToolStrip As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainPanel As System.Windows.Forms.Panel
    Friend WithEvents TranslationEditBox As System.Windows.Forms.TextBox
    Friend WithEvents ButtonFindAndReplace As System.Windows.Forms.Button
    Friend WithEvents ButtonFilterSource As System.Windows.Forms.Button
    Friend WithEvents WarningPane As Tordezo.Common.Components.Pane
    Friend WithEvents ButtonFilterTranslation As System.Windows.Forms.Button
    Friend WithEvents CancelTranslationButton As System.Windows.Forms.Button
    Friend WithEvents AcceptTranslationButton As System.Windows.Forms.Button
    Friend WithEvents TranslationHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SourceEditBox As System.Windows.Forms.TextBox
    Friend WithEvents SourceHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents SourceCultureComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ToolFilterNotEdited As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolFilterModified As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuSaveFileAddon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RevisedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RevisedResourceToolStrip As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents SourceModifiedEntriesToolStrip As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents EntrySourceModifiedLabel As System.Windows.Forms.Label
    Private WithEvents ToolTipNotifier As System.Windows.Forms.ToolTip
    Private WithEvents ActionMenuToolStrip As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ImportDlrMenuToolStrip As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExportDlrMenuToolStrip As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MenuTools As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MenuOptions As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolFilterEmpty As System.Windows.Forms.ToolStripButton
    Private WithEvents MenuFileSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MenuConvertDLRToAddon As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MenuFilterEmptyTranslation As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolNavigNextModified As System.Windows.Forms.ToolStripButton
    Private WithEvents AutoJumpToTimer As System.Windows.Forms.Timer
    Private WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolRemoveDLRMenu As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
