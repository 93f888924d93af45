<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataSource
    Inherits Tordezo.Core.TranslatableForm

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

    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents DataObjectsCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DataObjectsLabel As System.Windows.Forms.Label
    Friend WithEvents XFieldTextBox As System.Windows.Forms.TextBox
    Friend WithEvents YFieldTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CriteriasTextBox As System.Windows.Forms.TextBox
    Friend WithEvents YFieldLink As System.Windows.Forms.LinkLabel
    Friend WithEvents XFieldLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AggregateFunctionLabel As System.Windows.Forms.Label
    Friend WithEvents AggregateFunctionCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DetailLabel As System.Windows.Forms.Label
    Friend WithEvents DetailCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FormIDLabel As System.Windows.Forms.Label
    Friend WithEvents FormIDComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DateSplitLabel As System.Windows.Forms.Label
    Friend WithEvents DateSplitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CriteriasHelpLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents NoSkipCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CriteriasLink As System.Windows.Forms.LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OKButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.DataObjectsCombo = New System.Windows.Forms.ComboBox
        Me.DataObjectsLabel = New System.Windows.Forms.Label
        Me.XFieldTextBox = New System.Windows.Forms.TextBox
        Me.YFieldTextBox = New System.Windows.Forms.TextBox
        Me.CriteriasTextBox = New System.Windows.Forms.TextBox
        Me.YFieldLink = New System.Windows.Forms.LinkLabel
        Me.XFieldLink = New System.Windows.Forms.LinkLabel
        Me.AggregateFunctionLabel = New System.Windows.Forms.Label
        Me.AggregateFunctionCombo = New System.Windows.Forms.ComboBox
        Me.DetailLabel = New System.Windows.Forms.Label
        Me.DetailCombo = New System.Windows.Forms.ComboBox
        Me.FormIDLabel = New System.Windows.Forms.Label
        Me.FormIDComboBox = New System.Windows.Forms.ComboBox
        Me.DateSplitLabel = New System.Windows.Forms.Label
        Me.DateSplitComboBox = New System.Windows.Forms.ComboBox
        Me.CriteriasHelpLinkLabel = New System.Windows.Forms.LinkLabel
        Me.NoSkipCheckBox = New System.Windows.Forms.CheckBox
        Me.CriteriasLink = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.Enabled = False
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(120, 396)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(77, 22)
        Me.OKButton.TabIndex = 12
        Me.OKButton.Tag = "lng=1"
        Me.OKButton.Text = "&OK"
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CloseButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(200, 396)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(77, 22)
        Me.CloseButton.TabIndex = 13
        Me.CloseButton.Tag = "lng=2"
        Me.CloseButton.Text = "&Cancel"
        '
        'DataObjectsCombo
        '
        Me.DataObjectsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataObjectsCombo.Location = New System.Drawing.Point(8, 24)
        Me.DataObjectsCombo.Name = "DataObjectsCombo"
        Me.DataObjectsCombo.Size = New System.Drawing.Size(268, 21)
        Me.DataObjectsCombo.TabIndex = 0
        '
        'DataObjectsLabel
        '
        Me.DataObjectsLabel.Location = New System.Drawing.Point(8, 8)
        Me.DataObjectsLabel.Name = "DataObjectsLabel"
        Me.DataObjectsLabel.Size = New System.Drawing.Size(184, 16)
        Me.DataObjectsLabel.TabIndex = 16
        Me.DataObjectsLabel.Tag = "lng=110"
        Me.DataObjectsLabel.Text = "Data Object"
        '
        'XFieldTextBox
        '
        Me.XFieldTextBox.Location = New System.Drawing.Point(8, 212)
        Me.XFieldTextBox.Name = "XFieldTextBox"
        Me.XFieldTextBox.ReadOnly = True
        Me.XFieldTextBox.Size = New System.Drawing.Size(268, 20)
        Me.XFieldTextBox.TabIndex = 6
        Me.XFieldTextBox.Text = ""
        '
        'YFieldTextBox
        '
        Me.YFieldTextBox.Location = New System.Drawing.Point(8, 168)
        Me.YFieldTextBox.Name = "YFieldTextBox"
        Me.YFieldTextBox.ReadOnly = True
        Me.YFieldTextBox.Size = New System.Drawing.Size(268, 20)
        Me.YFieldTextBox.TabIndex = 4
        Me.YFieldTextBox.Text = ""
        '
        'CriteriasTextBox
        '
        Me.CriteriasTextBox.Location = New System.Drawing.Point(8, 324)
        Me.CriteriasTextBox.Name = "CriteriasTextBox"
        Me.CriteriasTextBox.Size = New System.Drawing.Size(268, 20)
        Me.CriteriasTextBox.TabIndex = 10
        Me.CriteriasTextBox.Text = ""
        '
        'YFieldLink
        '
        Me.YFieldLink.Location = New System.Drawing.Point(8, 152)
        Me.YFieldLink.Name = "YFieldLink"
        Me.YFieldLink.Size = New System.Drawing.Size(252, 16)
        Me.YFieldLink.TabIndex = 3
        Me.YFieldLink.TabStop = True
        Me.YFieldLink.Tag = "lng=117"
        Me.YFieldLink.Text = "Y Field (Value)"
        '
        'XFieldLink
        '
        Me.XFieldLink.Location = New System.Drawing.Point(8, 196)
        Me.XFieldLink.Name = "XFieldLink"
        Me.XFieldLink.Size = New System.Drawing.Size(260, 16)
        Me.XFieldLink.TabIndex = 5
        Me.XFieldLink.TabStop = True
        Me.XFieldLink.Tag = "lng=118"
        Me.XFieldLink.Text = "X Field (Description/Group)"
        '
        'AggregateFunctionLabel
        '
        Me.AggregateFunctionLabel.Location = New System.Drawing.Point(8, 104)
        Me.AggregateFunctionLabel.Name = "AggregateFunctionLabel"
        Me.AggregateFunctionLabel.Size = New System.Drawing.Size(144, 16)
        Me.AggregateFunctionLabel.TabIndex = 26
        Me.AggregateFunctionLabel.Tag = "lng=116"
        Me.AggregateFunctionLabel.Text = "Aggregate Function"
        '
        'AggregateFunctionCombo
        '
        Me.AggregateFunctionCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AggregateFunctionCombo.Location = New System.Drawing.Point(8, 120)
        Me.AggregateFunctionCombo.Name = "AggregateFunctionCombo"
        Me.AggregateFunctionCombo.Size = New System.Drawing.Size(268, 21)
        Me.AggregateFunctionCombo.TabIndex = 2
        '
        'DetailLabel
        '
        Me.DetailLabel.Location = New System.Drawing.Point(8, 56)
        Me.DetailLabel.Name = "DetailLabel"
        Me.DetailLabel.Size = New System.Drawing.Size(100, 16)
        Me.DetailLabel.TabIndex = 28
        Me.DetailLabel.Tag = "lng=115"
        Me.DetailLabel.Text = "Detail"
        '
        'DetailCombo
        '
        Me.DetailCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DetailCombo.Location = New System.Drawing.Point(8, 72)
        Me.DetailCombo.Name = "DetailCombo"
        Me.DetailCombo.Size = New System.Drawing.Size(268, 21)
        Me.DetailCombo.TabIndex = 1
        '
        'FormIDLabel
        '
        Me.FormIDLabel.Location = New System.Drawing.Point(8, 348)
        Me.FormIDLabel.Name = "FormIDLabel"
        Me.FormIDLabel.Size = New System.Drawing.Size(100, 16)
        Me.FormIDLabel.TabIndex = 30
        Me.FormIDLabel.Tag = "lng=121"
        Me.FormIDLabel.Text = "Drill-Down Form"
        '
        'FormIDComboBox
        '
        Me.FormIDComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormIDComboBox.Location = New System.Drawing.Point(8, 364)
        Me.FormIDComboBox.Name = "FormIDComboBox"
        Me.FormIDComboBox.Size = New System.Drawing.Size(268, 21)
        Me.FormIDComboBox.TabIndex = 11
        '
        'DateSplitLabel
        '
        Me.DateSplitLabel.Location = New System.Drawing.Point(8, 240)
        Me.DateSplitLabel.Name = "DateSplitLabel"
        Me.DateSplitLabel.Size = New System.Drawing.Size(220, 16)
        Me.DateSplitLabel.TabIndex = 32
        Me.DateSplitLabel.Tag = "lng=119"
        Me.DateSplitLabel.Text = "Date Split Function"
        '
        'DateSplitComboBox
        '
        Me.DateSplitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DateSplitComboBox.Enabled = False
        Me.DateSplitComboBox.Location = New System.Drawing.Point(8, 256)
        Me.DateSplitComboBox.Name = "DateSplitComboBox"
        Me.DateSplitComboBox.Size = New System.Drawing.Size(268, 21)
        Me.DateSplitComboBox.TabIndex = 7
        '
        'CriteriasHelpLinkLabel
        '
        Me.CriteriasHelpLinkLabel.Location = New System.Drawing.Point(232, 308)
        Me.CriteriasHelpLinkLabel.Name = "CriteriasHelpLinkLabel"
        Me.CriteriasHelpLinkLabel.Size = New System.Drawing.Size(44, 16)
        Me.CriteriasHelpLinkLabel.TabIndex = 9
        Me.CriteriasHelpLinkLabel.TabStop = True
        Me.CriteriasHelpLinkLabel.Text = "Help"
        Me.CriteriasHelpLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NoSkipCheckBox
        '
        Me.NoSkipCheckBox.Location = New System.Drawing.Point(8, 284)
        Me.NoSkipCheckBox.Name = "NoSkipCheckBox"
        Me.NoSkipCheckBox.Size = New System.Drawing.Size(264, 16)
        Me.NoSkipCheckBox.TabIndex = 8
        Me.NoSkipCheckBox.Tag = "lng=255"
        Me.NoSkipCheckBox.Text = "Fill missing period with zero"
        '
        'CriteriasLink
        '
        Me.CriteriasLink.Enabled = False
        Me.CriteriasLink.Location = New System.Drawing.Point(8, 308)
        Me.CriteriasLink.Name = "CriteriasLink"
        Me.CriteriasLink.Size = New System.Drawing.Size(60, 16)
        Me.CriteriasLink.TabIndex = 33
        Me.CriteriasLink.TabStop = True
        Me.CriteriasLink.Tag = "lng=120"
        Me.CriteriasLink.Text = "Criterias"
        '
        'DataSource
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(282, 424)
        Me.Controls.Add(Me.CriteriasLink)
        Me.Controls.Add(Me.NoSkipCheckBox)
        Me.Controls.Add(Me.CriteriasHelpLinkLabel)
        Me.Controls.Add(Me.DateSplitLabel)
        Me.Controls.Add(Me.DateSplitComboBox)
        Me.Controls.Add(Me.FormIDLabel)
        Me.Controls.Add(Me.FormIDComboBox)
        Me.Controls.Add(Me.DetailLabel)
        Me.Controls.Add(Me.DetailCombo)
        Me.Controls.Add(Me.AggregateFunctionLabel)
        Me.Controls.Add(Me.AggregateFunctionCombo)
        Me.Controls.Add(Me.XFieldLink)
        Me.Controls.Add(Me.YFieldLink)
        Me.Controls.Add(Me.CriteriasTextBox)
        Me.Controls.Add(Me.YFieldTextBox)
        Me.Controls.Add(Me.XFieldTextBox)
        Me.Controls.Add(Me.DataObjectsLabel)
        Me.Controls.Add(Me.DataObjectsCombo)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataSource"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=110"
        Me.Text = "Data Source"
        Me.ResumeLayout(False)

    End Sub

End Class
