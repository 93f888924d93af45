Partial Class ChartProperties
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartTypeLabel As System.Windows.Forms.Label
        Dim DataSourceLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartProperties))
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.StyleGroupBox = New System.Windows.Forms.GroupBox()
        Me.ChartTypePanel = New System.Windows.Forms.Panel()
        Me.AutoYCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowLegendValueCheckBox = New System.Windows.Forms.CheckBox()
        Me.ChartTypeList = New System.Windows.Forms.ListView()
        Me.Type = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ChartTypeImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.LegendCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShadingeffectCheckbox = New System.Windows.Forms.CheckBox()
        Me.DisplayAs3DCheckbox = New System.Windows.Forms.CheckBox()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.EventsLink = New System.Windows.Forms.LinkLabel()
        Me.AutoRefreshInerval = New System.Windows.Forms.Label()
        Me.AutoRefreshIntervalUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LimitsLink = New System.Windows.Forms.LinkLabel()
        Me.SeriesGroupBox = New System.Windows.Forms.GroupBox()
        Me.DataSourcePanel = New System.Windows.Forms.Panel()
        Me.AllowDrillDownCheckBox = New System.Windows.Forms.CheckBox()
        Me.DataBindingComboBox = New System.Windows.Forms.ComboBox()
        Me.DataSourceLink = New System.Windows.Forms.LinkLabel()
        Me.DataSourceTextBox = New System.Windows.Forms.TextBox()
        Me.SeriesInfoPanel = New System.Windows.Forms.Panel()
        Me.ShowMarkerCheckBox = New System.Windows.Forms.CheckBox()
        Me.SeriesTypeList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TendencyCheckBox = New System.Windows.Forms.CheckBox()
        Me.SeriesTitleTextBox = New System.Windows.Forms.TextBox()
        Me.ColorLabel = New System.Windows.Forms.Label()
        Me.ColorPictureBox = New System.Windows.Forms.PictureBox()
        Me.TransparencyLevelLabel = New System.Windows.Forms.Label()
        Me.TransparencyLevelUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ShowValueCheckbox = New System.Windows.Forms.CheckBox()
        Me.SeriesTitleLabel = New System.Windows.Forms.Label()
        Me.SeriesTypeLabel = New System.Windows.Forms.Label()
        Me.SeriesListPanel = New System.Windows.Forms.Panel()
        Me.SeriesDownLink = New System.Windows.Forms.LinkLabel()
        Me.SeriesUpLink = New System.Windows.Forms.LinkLabel()
        Me.SeriesList = New System.Windows.Forms.ListBox()
        Me.DeleteSeriesLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.AddSeriesLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SeriesLabel = New System.Windows.Forms.Label()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.TagTextBox = New System.Windows.Forms.TextBox()
        Me.TagLabel = New System.Windows.Forms.Label()
        Me.TitleLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SeriesTitleLinkLabel = New System.Windows.Forms.LinkLabel()
        ChartTypeLabel = New System.Windows.Forms.Label()
        DataSourceLabel = New System.Windows.Forms.Label()
        Me.StyleGroupBox.SuspendLayout()
        Me.ChartTypePanel.SuspendLayout()
        CType(Me.AutoRefreshIntervalUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SeriesGroupBox.SuspendLayout()
        Me.DataSourcePanel.SuspendLayout()
        Me.SeriesInfoPanel.SuspendLayout()
        CType(Me.ColorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransparencyLevelUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SeriesListPanel.SuspendLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChartTypeLabel
        '
        ChartTypeLabel.AutoSize = True
        ChartTypeLabel.Location = New System.Drawing.Point(0, 44)
        ChartTypeLabel.Name = "ChartTypeLabel"
        ChartTypeLabel.Size = New System.Drawing.Size(31, 13)
        ChartTypeLabel.TabIndex = 12
        ChartTypeLabel.Tag = "lng=95"
        ChartTypeLabel.Text = "Type"
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(27, 13)
        Me.TitleLabel.TabIndex = 11
        Me.TitleLabel.Tag = "lng=94"
        Me.TitleLabel.Text = "Title"
        '
        'DataSourceLabel
        '
        DataSourceLabel.AutoSize = True
        DataSourceLabel.Location = New System.Drawing.Point(0, 0)
        DataSourceLabel.Name = "DataSourceLabel"
        DataSourceLabel.Size = New System.Drawing.Size(67, 13)
        DataSourceLabel.TabIndex = 20
        DataSourceLabel.Tag = "lng=110"
        DataSourceLabel.Text = "Data Source"
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(532, 610)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(77, 22)
        Me.OKButton.TabIndex = 27
        Me.OKButton.Tag = "lng=1"
        Me.OKButton.Text = "&OK"
        Me.OKButton.UseVisualStyleBackColor = False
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
        Me.CloseButton.Location = New System.Drawing.Point(615, 610)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(77, 22)
        Me.CloseButton.TabIndex = 28
        Me.CloseButton.Tag = "lng=2"
        Me.CloseButton.Text = "&Cancel"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'StyleGroupBox
        '
        Me.StyleGroupBox.Controls.Add(Me.ChartTypePanel)
        Me.StyleGroupBox.Controls.Add(Me.EventsLink)
        Me.StyleGroupBox.Controls.Add(Me.AutoRefreshInerval)
        Me.StyleGroupBox.Controls.Add(Me.AutoRefreshIntervalUpDown)
        Me.StyleGroupBox.Controls.Add(Me.LimitsLink)
        Me.StyleGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.StyleGroupBox.Location = New System.Drawing.Point(4, 8)
        Me.StyleGroupBox.Name = "StyleGroupBox"
        Me.StyleGroupBox.Size = New System.Drawing.Size(252, 350)
        Me.StyleGroupBox.TabIndex = 7
        Me.StyleGroupBox.TabStop = False
        Me.StyleGroupBox.Tag = "lng=93"
        Me.StyleGroupBox.Text = "Indicator"
        '
        'ChartTypePanel
        '
        Me.ChartTypePanel.BackColor = System.Drawing.Color.Transparent
        Me.ChartTypePanel.Controls.Add(Me.AutoYCheckBox)
        Me.ChartTypePanel.Controls.Add(Me.ShowLegendValueCheckBox)
        Me.ChartTypePanel.Controls.Add(Me.ChartTypeList)
        Me.ChartTypePanel.Controls.Add(Me.LegendCheckBox)
        Me.ChartTypePanel.Controls.Add(Me.ShadingeffectCheckbox)
        Me.ChartTypePanel.Controls.Add(Me.DisplayAs3DCheckbox)
        Me.ChartTypePanel.Controls.Add(Me.TitleTextBox)
        Me.ChartTypePanel.Controls.Add(ChartTypeLabel)
        Me.ChartTypePanel.Controls.Add(Me.TitleLabel)
        Me.ChartTypePanel.Controls.Add(Me.TitleLinkLabel)
        Me.ChartTypePanel.Location = New System.Drawing.Point(8, 20)
        Me.ChartTypePanel.Name = "ChartTypePanel"
        Me.ChartTypePanel.Size = New System.Drawing.Size(240, 286)
        Me.ChartTypePanel.TabIndex = 0
        '
        'AutoYCheckBox
        '
        Me.AutoYCheckBox.Location = New System.Drawing.Point(4, 267)
        Me.AutoYCheckBox.Name = "AutoYCheckBox"
        Me.AutoYCheckBox.Size = New System.Drawing.Size(232, 20)
        Me.AutoYCheckBox.TabIndex = 7
        Me.AutoYCheckBox.Tag = "lng=510"
        Me.AutoYCheckBox.Text = "Auto Y"
        '
        'ShowLegendValueCheckBox
        '
        Me.ShowLegendValueCheckBox.Enabled = False
        Me.ShowLegendValueCheckBox.Location = New System.Drawing.Point(4, 247)
        Me.ShowLegendValueCheckBox.Name = "ShowLegendValueCheckBox"
        Me.ShowLegendValueCheckBox.Size = New System.Drawing.Size(212, 20)
        Me.ShowLegendValueCheckBox.TabIndex = 6
        Me.ShowLegendValueCheckBox.Tag = "lng=481"
        Me.ShowLegendValueCheckBox.Text = "Show Legend Value"
        '
        'ChartTypeList
        '
        Me.ChartTypeList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Type})
        Me.ChartTypeList.FullRowSelect = True
        Me.ChartTypeList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ChartTypeList.HideSelection = False
        Me.ChartTypeList.Location = New System.Drawing.Point(0, 60)
        Me.ChartTypeList.MultiSelect = False
        Me.ChartTypeList.Name = "ChartTypeList"
        Me.ChartTypeList.Size = New System.Drawing.Size(236, 124)
        Me.ChartTypeList.SmallImageList = Me.ChartTypeImageList
        Me.ChartTypeList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ChartTypeList.TabIndex = 2
        Me.ChartTypeList.UseCompatibleStateImageBehavior = False
        Me.ChartTypeList.View = System.Windows.Forms.View.Details
        '
        'Type
        '
        Me.Type.Width = 150
        '
        'ChartTypeImageList
        '
        Me.ChartTypeImageList.ImageStream = CType(resources.GetObject("ChartTypeImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ChartTypeImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ChartTypeImageList.Images.SetKeyName(0, "")
        Me.ChartTypeImageList.Images.SetKeyName(1, "")
        Me.ChartTypeImageList.Images.SetKeyName(2, "")
        Me.ChartTypeImageList.Images.SetKeyName(3, "")
        Me.ChartTypeImageList.Images.SetKeyName(4, "")
        Me.ChartTypeImageList.Images.SetKeyName(5, "")
        Me.ChartTypeImageList.Images.SetKeyName(6, "")
        Me.ChartTypeImageList.Images.SetKeyName(7, "")
        Me.ChartTypeImageList.Images.SetKeyName(8, "")
        Me.ChartTypeImageList.Images.SetKeyName(9, "")
        Me.ChartTypeImageList.Images.SetKeyName(10, "")
        '
        'LegendCheckBox
        '
        Me.LegendCheckBox.Location = New System.Drawing.Point(4, 227)
        Me.LegendCheckBox.Name = "LegendCheckBox"
        Me.LegendCheckBox.Size = New System.Drawing.Size(212, 20)
        Me.LegendCheckBox.TabIndex = 5
        Me.LegendCheckBox.Tag = "lng=98"
        Me.LegendCheckBox.Text = "Show Legend"
        '
        'ShadingeffectCheckbox
        '
        Me.ShadingeffectCheckbox.Location = New System.Drawing.Point(4, 207)
        Me.ShadingeffectCheckbox.Name = "ShadingeffectCheckbox"
        Me.ShadingeffectCheckbox.Size = New System.Drawing.Size(212, 20)
        Me.ShadingeffectCheckbox.TabIndex = 4
        Me.ShadingeffectCheckbox.Tag = "lng=97"
        Me.ShadingeffectCheckbox.Text = "Shading Effect"
        '
        'DisplayAs3DCheckbox
        '
        Me.DisplayAs3DCheckbox.Location = New System.Drawing.Point(4, 187)
        Me.DisplayAs3DCheckbox.Name = "DisplayAs3DCheckbox"
        Me.DisplayAs3DCheckbox.Size = New System.Drawing.Size(212, 20)
        Me.DisplayAs3DCheckbox.TabIndex = 3
        Me.DisplayAs3DCheckbox.Tag = "lng=96"
        Me.DisplayAs3DCheckbox.Text = "Display as 3D"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(0, 16)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(236, 20)
        Me.TitleTextBox.TabIndex = 1
        '
        'EventsLink
        '
        Me.EventsLink.BackColor = System.Drawing.Color.Transparent
        Me.EventsLink.Location = New System.Drawing.Point(204, 333)
        Me.EventsLink.Name = "EventsLink"
        Me.EventsLink.Size = New System.Drawing.Size(40, 15)
        Me.EventsLink.TabIndex = 10
        Me.EventsLink.TabStop = True
        Me.EventsLink.Tag = "lng=101"
        Me.EventsLink.Text = "&Events"
        '
        'AutoRefreshInerval
        '
        Me.AutoRefreshInerval.BackColor = System.Drawing.Color.Transparent
        Me.AutoRefreshInerval.Location = New System.Drawing.Point(8, 309)
        Me.AutoRefreshInerval.Name = "AutoRefreshInerval"
        Me.AutoRefreshInerval.Size = New System.Drawing.Size(236, 16)
        Me.AutoRefreshInerval.TabIndex = 19
        Me.AutoRefreshInerval.Tag = "lng=99"
        Me.AutoRefreshInerval.Text = "Auto Refresh Interval (in minutes)"
        '
        'AutoRefreshIntervalUpDown
        '
        Me.AutoRefreshIntervalUpDown.Location = New System.Drawing.Point(8, 325)
        Me.AutoRefreshIntervalUpDown.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.AutoRefreshIntervalUpDown.Name = "AutoRefreshIntervalUpDown"
        Me.AutoRefreshIntervalUpDown.ReadOnly = True
        Me.AutoRefreshIntervalUpDown.Size = New System.Drawing.Size(72, 20)
        Me.AutoRefreshIntervalUpDown.TabIndex = 8
        '
        'LimitsLink
        '
        Me.LimitsLink.BackColor = System.Drawing.Color.Transparent
        Me.LimitsLink.Location = New System.Drawing.Point(148, 333)
        Me.LimitsLink.Name = "LimitsLink"
        Me.LimitsLink.Size = New System.Drawing.Size(56, 15)
        Me.LimitsLink.TabIndex = 9
        Me.LimitsLink.TabStop = True
        Me.LimitsLink.Tag = "lng=100"
        Me.LimitsLink.Text = "&Threshold"
        '
        'SeriesGroupBox
        '
        Me.SeriesGroupBox.Controls.Add(Me.DataSourcePanel)
        Me.SeriesGroupBox.Controls.Add(Me.SeriesInfoPanel)
        Me.SeriesGroupBox.Controls.Add(Me.SeriesListPanel)
        Me.SeriesGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SeriesGroupBox.Location = New System.Drawing.Point(4, 365)
        Me.SeriesGroupBox.Name = "SeriesGroupBox"
        Me.SeriesGroupBox.Size = New System.Drawing.Size(688, 240)
        Me.SeriesGroupBox.TabIndex = 8
        Me.SeriesGroupBox.TabStop = False
        Me.SeriesGroupBox.Tag = "lng=102"
        Me.SeriesGroupBox.Text = "Series Collection"
        '
        'DataSourcePanel
        '
        Me.DataSourcePanel.BackColor = System.Drawing.Color.Transparent
        Me.DataSourcePanel.Controls.Add(Me.AllowDrillDownCheckBox)
        Me.DataSourcePanel.Controls.Add(Me.DataBindingComboBox)
        Me.DataSourcePanel.Controls.Add(Me.DataSourceLink)
        Me.DataSourcePanel.Controls.Add(Me.DataSourceTextBox)
        Me.DataSourcePanel.Controls.Add(DataSourceLabel)
        Me.DataSourcePanel.Location = New System.Drawing.Point(416, 20)
        Me.DataSourcePanel.Name = "DataSourcePanel"
        Me.DataSourcePanel.Size = New System.Drawing.Size(268, 212)
        Me.DataSourcePanel.TabIndex = 23
        '
        'AllowDrillDownCheckBox
        '
        Me.AllowDrillDownCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.AllowDrillDownCheckBox.Location = New System.Drawing.Point(0, 152)
        Me.AllowDrillDownCheckBox.Name = "AllowDrillDownCheckBox"
        Me.AllowDrillDownCheckBox.Size = New System.Drawing.Size(168, 20)
        Me.AllowDrillDownCheckBox.TabIndex = 26
        Me.AllowDrillDownCheckBox.Tag = "lng=113"
        Me.AllowDrillDownCheckBox.Text = "Allow Drill-Down"
        Me.AllowDrillDownCheckBox.UseVisualStyleBackColor = False
        '
        'DataBindingComboBox
        '
        Me.DataBindingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataBindingComboBox.Location = New System.Drawing.Point(0, 16)
        Me.DataBindingComboBox.Name = "DataBindingComboBox"
        Me.DataBindingComboBox.Size = New System.Drawing.Size(220, 21)
        Me.DataBindingComboBox.TabIndex = 23
        '
        'DataSourceLink
        '
        Me.DataSourceLink.BackColor = System.Drawing.Color.Transparent
        Me.DataSourceLink.Location = New System.Drawing.Point(224, 20)
        Me.DataSourceLink.Name = "DataSourceLink"
        Me.DataSourceLink.Size = New System.Drawing.Size(40, 15)
        Me.DataSourceLink.TabIndex = 24
        Me.DataSourceLink.TabStop = True
        Me.DataSourceLink.Tag = "lng=112"
        Me.DataSourceLink.Text = "&Build"
        '
        'DataSourceTextBox
        '
        Me.DataSourceTextBox.Location = New System.Drawing.Point(0, 44)
        Me.DataSourceTextBox.Multiline = True
        Me.DataSourceTextBox.Name = "DataSourceTextBox"
        Me.DataSourceTextBox.ReadOnly = True
        Me.DataSourceTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataSourceTextBox.Size = New System.Drawing.Size(264, 102)
        Me.DataSourceTextBox.TabIndex = 25
        Me.DataSourceTextBox.TabStop = False
        '
        'SeriesInfoPanel
        '
        Me.SeriesInfoPanel.BackColor = System.Drawing.Color.Transparent
        Me.SeriesInfoPanel.Controls.Add(Me.ShowMarkerCheckBox)
        Me.SeriesInfoPanel.Controls.Add(Me.SeriesTypeList)
        Me.SeriesInfoPanel.Controls.Add(Me.TendencyCheckBox)
        Me.SeriesInfoPanel.Controls.Add(Me.SeriesTitleTextBox)
        Me.SeriesInfoPanel.Controls.Add(Me.ColorLabel)
        Me.SeriesInfoPanel.Controls.Add(Me.ColorPictureBox)
        Me.SeriesInfoPanel.Controls.Add(Me.TransparencyLevelLabel)
        Me.SeriesInfoPanel.Controls.Add(Me.TransparencyLevelUpDown)
        Me.SeriesInfoPanel.Controls.Add(Me.ShowValueCheckbox)
        Me.SeriesInfoPanel.Controls.Add(Me.SeriesTitleLabel)
        Me.SeriesInfoPanel.Controls.Add(Me.SeriesTypeLabel)
        Me.SeriesInfoPanel.Controls.Add(Me.SeriesTitleLinkLabel)
        Me.SeriesInfoPanel.Location = New System.Drawing.Point(190, 20)
        Me.SeriesInfoPanel.Name = "SeriesInfoPanel"
        Me.SeriesInfoPanel.Size = New System.Drawing.Size(220, 216)
        Me.SeriesInfoPanel.TabIndex = 22
        '
        'ShowMarkerCheckBox
        '
        Me.ShowMarkerCheckBox.Location = New System.Drawing.Point(120, 152)
        Me.ShowMarkerCheckBox.Name = "ShowMarkerCheckBox"
        Me.ShowMarkerCheckBox.Size = New System.Drawing.Size(97, 20)
        Me.ShowMarkerCheckBox.TabIndex = 21
        Me.ShowMarkerCheckBox.Tag = "Lng=480"
        Me.ShowMarkerCheckBox.Text = "Show Markers"
        '
        'SeriesTypeList
        '
        Me.SeriesTypeList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.SeriesTypeList.FullRowSelect = True
        Me.SeriesTypeList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.SeriesTypeList.HideSelection = False
        Me.SeriesTypeList.Location = New System.Drawing.Point(0, 56)
        Me.SeriesTypeList.MultiSelect = False
        Me.SeriesTypeList.Name = "SeriesTypeList"
        Me.SeriesTypeList.Size = New System.Drawing.Size(212, 90)
        Me.SeriesTypeList.SmallImageList = Me.ChartTypeImageList
        Me.SeriesTypeList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.SeriesTypeList.TabIndex = 18
        Me.SeriesTypeList.UseCompatibleStateImageBehavior = False
        Me.SeriesTypeList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 150
        '
        'TendencyCheckBox
        '
        Me.TendencyCheckBox.Location = New System.Drawing.Point(0, 172)
        Me.TendencyCheckBox.Name = "TendencyCheckBox"
        Me.TendencyCheckBox.Size = New System.Drawing.Size(152, 20)
        Me.TendencyCheckBox.TabIndex = 20
        Me.TendencyCheckBox.Tag = "lng=107"
        Me.TendencyCheckBox.Text = "Use Tendency Color"
        '
        'SeriesTitleTextBox
        '
        Me.SeriesTitleTextBox.Location = New System.Drawing.Point(0, 16)
        Me.SeriesTitleTextBox.Name = "SeriesTitleTextBox"
        Me.SeriesTitleTextBox.Size = New System.Drawing.Size(212, 20)
        Me.SeriesTitleTextBox.TabIndex = 17
        '
        'ColorLabel
        '
        Me.ColorLabel.Location = New System.Drawing.Point(158, 172)
        Me.ColorLabel.Name = "ColorLabel"
        Me.ColorLabel.Size = New System.Drawing.Size(48, 12)
        Me.ColorLabel.TabIndex = 42
        Me.ColorLabel.Tag = "lng=109"
        Me.ColorLabel.Text = "Color"
        '
        'ColorPictureBox
        '
        Me.ColorPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorPictureBox.Location = New System.Drawing.Point(158, 188)
        Me.ColorPictureBox.Name = "ColorPictureBox"
        Me.ColorPictureBox.Size = New System.Drawing.Size(54, 24)
        Me.ColorPictureBox.TabIndex = 41
        Me.ColorPictureBox.TabStop = False
        '
        'TransparencyLevelLabel
        '
        Me.TransparencyLevelLabel.Location = New System.Drawing.Point(0, 196)
        Me.TransparencyLevelLabel.Name = "TransparencyLevelLabel"
        Me.TransparencyLevelLabel.Size = New System.Drawing.Size(84, 16)
        Me.TransparencyLevelLabel.TabIndex = 40
        Me.TransparencyLevelLabel.Tag = "lng=108"
        Me.TransparencyLevelLabel.Text = "Transparency"
        '
        'TransparencyLevelUpDown
        '
        Me.TransparencyLevelUpDown.Location = New System.Drawing.Point(91, 195)
        Me.TransparencyLevelUpDown.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.TransparencyLevelUpDown.Name = "TransparencyLevelUpDown"
        Me.TransparencyLevelUpDown.ReadOnly = True
        Me.TransparencyLevelUpDown.Size = New System.Drawing.Size(44, 20)
        Me.TransparencyLevelUpDown.TabIndex = 22
        '
        'ShowValueCheckbox
        '
        Me.ShowValueCheckbox.Location = New System.Drawing.Point(0, 152)
        Me.ShowValueCheckbox.Name = "ShowValueCheckbox"
        Me.ShowValueCheckbox.Size = New System.Drawing.Size(144, 20)
        Me.ShowValueCheckbox.TabIndex = 19
        Me.ShowValueCheckbox.Tag = "lng=106"
        Me.ShowValueCheckbox.Text = "Show Values"
        '
        'SeriesTitleLabel
        '
        Me.SeriesTitleLabel.AutoSize = True
        Me.SeriesTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.SeriesTitleLabel.Location = New System.Drawing.Point(0, 0)
        Me.SeriesTitleLabel.Name = "SeriesTitleLabel"
        Me.SeriesTitleLabel.Size = New System.Drawing.Size(27, 13)
        Me.SeriesTitleLabel.TabIndex = 43
        Me.SeriesTitleLabel.Tag = "lng=94"
        Me.SeriesTitleLabel.Text = "Title"
        '
        'SeriesTypeLabel
        '
        Me.SeriesTypeLabel.AutoSize = True
        Me.SeriesTypeLabel.Location = New System.Drawing.Point(0, 40)
        Me.SeriesTypeLabel.Name = "SeriesTypeLabel"
        Me.SeriesTypeLabel.Size = New System.Drawing.Size(31, 13)
        Me.SeriesTypeLabel.TabIndex = 44
        Me.SeriesTypeLabel.Tag = "lng=95"
        Me.SeriesTypeLabel.Text = "Type"
        '
        'SeriesListPanel
        '
        Me.SeriesListPanel.BackColor = System.Drawing.Color.Transparent
        Me.SeriesListPanel.Controls.Add(Me.SeriesDownLink)
        Me.SeriesListPanel.Controls.Add(Me.SeriesUpLink)
        Me.SeriesListPanel.Controls.Add(Me.SeriesList)
        Me.SeriesListPanel.Controls.Add(Me.DeleteSeriesLinkLabel)
        Me.SeriesListPanel.Controls.Add(Me.AddSeriesLinkLabel)
        Me.SeriesListPanel.Controls.Add(Me.SeriesLabel)
        Me.SeriesListPanel.Location = New System.Drawing.Point(4, 24)
        Me.SeriesListPanel.Name = "SeriesListPanel"
        Me.SeriesListPanel.Size = New System.Drawing.Size(176, 212)
        Me.SeriesListPanel.TabIndex = 23
        '
        'SeriesDownLink
        '
        Me.SeriesDownLink.BackColor = System.Drawing.Color.Transparent
        Me.SeriesDownLink.Location = New System.Drawing.Point(64, 196)
        Me.SeriesDownLink.Name = "SeriesDownLink"
        Me.SeriesDownLink.Size = New System.Drawing.Size(104, 15)
        Me.SeriesDownLink.TabIndex = 16
        Me.SeriesDownLink.TabStop = True
        Me.SeriesDownLink.Tag = "lng=387"
        Me.SeriesDownLink.Text = "Move Down"
        '
        'SeriesUpLink
        '
        Me.SeriesUpLink.BackColor = System.Drawing.Color.Transparent
        Me.SeriesUpLink.Location = New System.Drawing.Point(64, 180)
        Me.SeriesUpLink.Name = "SeriesUpLink"
        Me.SeriesUpLink.Size = New System.Drawing.Size(104, 15)
        Me.SeriesUpLink.TabIndex = 15
        Me.SeriesUpLink.TabStop = True
        Me.SeriesUpLink.Tag = "lng=386"
        Me.SeriesUpLink.Text = "Move Up"
        '
        'SeriesList
        '
        Me.SeriesList.Location = New System.Drawing.Point(0, 16)
        Me.SeriesList.Name = "SeriesList"
        Me.SeriesList.Size = New System.Drawing.Size(172, 160)
        Me.SeriesList.Sorted = True
        Me.SeriesList.TabIndex = 12
        '
        'DeleteSeriesLinkLabel
        '
        Me.DeleteSeriesLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.DeleteSeriesLinkLabel.Location = New System.Drawing.Point(4, 196)
        Me.DeleteSeriesLinkLabel.Name = "DeleteSeriesLinkLabel"
        Me.DeleteSeriesLinkLabel.Size = New System.Drawing.Size(60, 15)
        Me.DeleteSeriesLinkLabel.TabIndex = 14
        Me.DeleteSeriesLinkLabel.TabStop = True
        Me.DeleteSeriesLinkLabel.Tag = "lng=105"
        Me.DeleteSeriesLinkLabel.Text = "&Delete"
        '
        'AddSeriesLinkLabel
        '
        Me.AddSeriesLinkLabel.BackColor = System.Drawing.Color.Transparent
        Me.AddSeriesLinkLabel.Location = New System.Drawing.Point(4, 180)
        Me.AddSeriesLinkLabel.Name = "AddSeriesLinkLabel"
        Me.AddSeriesLinkLabel.Size = New System.Drawing.Size(60, 15)
        Me.AddSeriesLinkLabel.TabIndex = 13
        Me.AddSeriesLinkLabel.TabStop = True
        Me.AddSeriesLinkLabel.Tag = "lng=104"
        Me.AddSeriesLinkLabel.Text = "&Add"
        '
        'SeriesLabel
        '
        Me.SeriesLabel.AutoSize = True
        Me.SeriesLabel.BackColor = System.Drawing.Color.Transparent
        Me.SeriesLabel.Location = New System.Drawing.Point(0, 0)
        Me.SeriesLabel.Name = "SeriesLabel"
        Me.SeriesLabel.Size = New System.Drawing.Size(36, 13)
        Me.SeriesLabel.TabIndex = 17
        Me.SeriesLabel.Tag = "lng=103"
        Me.SeriesLabel.Text = "Series"
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.BackColor = System.Drawing.Color.White
        Me.PreviewPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewPictureBox.Location = New System.Drawing.Point(260, 8)
        Me.PreviewPictureBox.Name = "PreviewPictureBox"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(432, 350)
        Me.PreviewPictureBox.TabIndex = 12
        Me.PreviewPictureBox.TabStop = False
        '
        'TagTextBox
        '
        Me.TagTextBox.Location = New System.Drawing.Point(275, 313)
        Me.TagTextBox.Name = "TagTextBox"
        Me.TagTextBox.Size = New System.Drawing.Size(212, 20)
        Me.TagTextBox.TabIndex = 11
        Me.TagTextBox.Visible = False
        '
        'TagLabel
        '
        Me.TagLabel.AutoSize = True
        Me.TagLabel.BackColor = System.Drawing.Color.Transparent
        Me.TagLabel.Location = New System.Drawing.Point(275, 297)
        Me.TagLabel.Name = "TagLabel"
        Me.TagLabel.Size = New System.Drawing.Size(26, 13)
        Me.TagLabel.TabIndex = 45
        Me.TagLabel.Tag = ""
        Me.TagLabel.Text = "Tag"
        Me.TagLabel.Visible = False
        '
        'TitleLinkLabel
        '
        Me.TitleLinkLabel.AutoSize = True
        Me.TitleLinkLabel.Location = New System.Drawing.Point(1, 0)
        Me.TitleLinkLabel.Name = "TitleLinkLabel"
        Me.TitleLinkLabel.Size = New System.Drawing.Size(52, 13)
        Me.TitleLinkLabel.TabIndex = 13
        Me.TitleLinkLabel.TabStop = True
        Me.TitleLinkLabel.Tag = "lng=94"
        Me.TitleLinkLabel.Text = "Title (link)"
        Me.TitleLinkLabel.Visible = False
        '
        'SeriesTitleLinkLabel
        '
        Me.SeriesTitleLinkLabel.AutoSize = True
        Me.SeriesTitleLinkLabel.Location = New System.Drawing.Point(3, 0)
        Me.SeriesTitleLinkLabel.Name = "SeriesTitleLinkLabel"
        Me.SeriesTitleLinkLabel.Size = New System.Drawing.Size(52, 13)
        Me.SeriesTitleLinkLabel.TabIndex = 45
        Me.SeriesTitleLinkLabel.TabStop = True
        Me.SeriesTitleLinkLabel.Tag = "lng=94"
        Me.SeriesTitleLinkLabel.Text = "Title (link)"
        Me.SeriesTitleLinkLabel.Visible = False
        '
        'ChartProperties
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(698, 636)
        Me.Controls.Add(Me.TagTextBox)
        Me.Controls.Add(Me.TagLabel)
        Me.Controls.Add(Me.PreviewPictureBox)
        Me.Controls.Add(Me.SeriesGroupBox)
        Me.Controls.Add(Me.StyleGroupBox)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChartProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=92"
        Me.Text = "Indicator Properties"
        Me.StyleGroupBox.ResumeLayout(False)
        Me.ChartTypePanel.ResumeLayout(False)
        Me.ChartTypePanel.PerformLayout()
        CType(Me.AutoRefreshIntervalUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SeriesGroupBox.ResumeLayout(False)
        Me.DataSourcePanel.ResumeLayout(False)
        Me.DataSourcePanel.PerformLayout()
        Me.SeriesInfoPanel.ResumeLayout(False)
        Me.SeriesInfoPanel.PerformLayout()
        CType(Me.ColorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransparencyLevelUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SeriesListPanel.ResumeLayout(False)
        Me.SeriesListPanel.PerformLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StyleGroupBox As System.Windows.Forms.GroupBox
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents SeriesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LimitsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AutoRefreshInerval As System.Windows.Forms.Label
    Friend WithEvents AutoRefreshIntervalUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents EventsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents TendencyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SeriesTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ColorLabel As System.Windows.Forms.Label
    Friend WithEvents ColorPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TransparencyLevelLabel As System.Windows.Forms.Label
    Friend WithEvents TransparencyLevelUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ShowValueCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents SeriesInfoPanel As System.Windows.Forms.Panel
    Friend WithEvents DataSourcePanel As System.Windows.Forms.Panel
    Friend WithEvents AllowDrillDownCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DataBindingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataSourceLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DataSourceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ChartTypePanel As System.Windows.Forms.Panel
    Friend WithEvents LegendCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ShadingeffectCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents DisplayAs3DCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SeriesListPanel As System.Windows.Forms.Panel
    Friend WithEvents SeriesList As System.Windows.Forms.ListBox
    Friend WithEvents DeleteSeriesLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents AddSeriesLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ChartTypeList As System.Windows.Forms.ListView
    Friend WithEvents Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChartTypeImageList As System.Windows.Forms.ImageList
    Friend WithEvents SeriesTypeList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SeriesUpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SeriesTitleLabel As System.Windows.Forms.Label
    Friend WithEvents SeriesTypeLabel As System.Windows.Forms.Label
    Friend WithEvents SeriesLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TagTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TagLabel As System.Windows.Forms.Label
    Friend WithEvents ShowMarkerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ShowLegendValueCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoYCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TitleLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SeriesTitleLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents SeriesDownLink As System.Windows.Forms.LinkLabel

End Class
