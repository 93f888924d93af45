Partial Class LayoutProperties
Inherits Tordezo.Core.TranslatableForm

#Region " Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.OKButton = New System.Windows.Forms.Button
		Me.CloseButton = New System.Windows.Forms.Button
		Me.TitlePanel = New System.Windows.Forms.Panel
		Me.DescriptionLabel = New System.Windows.Forms.Label
		Me.TitleLabel = New System.Windows.Forms.Label
		Me.DarkLine = New System.Windows.Forms.Label
		Me.InfoFrame = New System.Windows.Forms.GroupBox
		Me.PersonalLayoutCheckBox = New System.Windows.Forms.CheckBox
		Me.NameLabel = New System.Windows.Forms.Label
		Me.NameTextBox = New System.Windows.Forms.TextBox
		Me.PermissionsButton = New System.Windows.Forms.Button
		Me.TitlePanel.SuspendLayout()
		Me.InfoFrame.SuspendLayout()
		Me.SuspendLayout()
		'
		'OKButton
		'
		Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(121, 135)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(77, 22)
		Me.OKButton.TabIndex = 3
		Me.OKButton.Tag = "lng=1"
		Me.OKButton.Text = "&OK"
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
		Me.CloseButton.Location = New System.Drawing.Point(203, 135)
		Me.CloseButton.Name = "CloseButton"
		Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CloseButton.Size = New System.Drawing.Size(77, 22)
		Me.CloseButton.TabIndex = 4
		Me.CloseButton.Tag = "lng=2"
		Me.CloseButton.Text = "&Cancel"
		'
		'TitlePanel
		'
		Me.TitlePanel.BackColor = System.Drawing.SystemColors.Window
		Me.TitlePanel.Controls.Add(Me.DescriptionLabel)
		Me.TitlePanel.Controls.Add(Me.TitleLabel)
		Me.TitlePanel.Controls.Add(Me.DarkLine)
		Me.TitlePanel.Cursor = System.Windows.Forms.Cursors.Default
		Me.TitlePanel.Dock = System.Windows.Forms.DockStyle.Top
		Me.TitlePanel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TitlePanel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TitlePanel.Location = New System.Drawing.Point(0, 0)
		Me.TitlePanel.Name = "TitlePanel"
		Me.TitlePanel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TitlePanel.Size = New System.Drawing.Size(284, 49)
		Me.TitlePanel.TabIndex = 9
		'
		'DescriptionLabel
		'
		Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
		Me.DescriptionLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.DescriptionLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DescriptionLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DescriptionLabel.Location = New System.Drawing.Point(8, 16)
		Me.DescriptionLabel.Name = "DescriptionLabel"
		Me.DescriptionLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.DescriptionLabel.Size = New System.Drawing.Size(513, 29)
		Me.DescriptionLabel.TabIndex = 8
		Me.DescriptionLabel.Tag = "lng=245"
		Me.DescriptionLabel.Text = "Enter a name for your layout."
		'
		'TitleLabel
		'
		Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
		Me.TitleLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TitleLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.TitleLabel.Location = New System.Drawing.Point(8, 0)
		Me.TitleLabel.Name = "TitleLabel"
		Me.TitleLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TitleLabel.Size = New System.Drawing.Size(329, 17)
		Me.TitleLabel.TabIndex = 7
		Me.TitleLabel.Tag = "lng=244"
		Me.TitleLabel.Text = "Layout Properties"
		'
		'DarkLine
		'
		Me.DarkLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.DarkLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.DarkLine.Location = New System.Drawing.Point(0, 47)
		Me.DarkLine.Name = "DarkLine"
		Me.DarkLine.Size = New System.Drawing.Size(560, 1)
		Me.DarkLine.TabIndex = 9
		'
		'InfoFrame
		'
		Me.InfoFrame.Controls.Add(Me.PersonalLayoutCheckBox)
		Me.InfoFrame.Controls.Add(Me.NameLabel)
		Me.InfoFrame.Controls.Add(Me.NameTextBox)
		Me.InfoFrame.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.InfoFrame.Location = New System.Drawing.Point(4, 52)
		Me.InfoFrame.Name = "InfoFrame"
		Me.InfoFrame.Size = New System.Drawing.Size(276, 80)
		Me.InfoFrame.TabIndex = 0
		Me.InfoFrame.TabStop = False
		Me.InfoFrame.Tag = "lng=246"
		Me.InfoFrame.Text = "Identification"
		'
		'PersonalLayoutCheckBox
		'
		Me.PersonalLayoutCheckBox.Location = New System.Drawing.Point(8, 56)
		Me.PersonalLayoutCheckBox.Name = "PersonalLayoutCheckBox"
		Me.PersonalLayoutCheckBox.Size = New System.Drawing.Size(192, 20)
		Me.PersonalLayoutCheckBox.TabIndex = 1
		Me.PersonalLayoutCheckBox.Tag = "lng=247"
		Me.PersonalLayoutCheckBox.Text = "Personal layout"
		'
		'NameLabel
		'
		Me.NameLabel.Location = New System.Drawing.Point(8, 16)
		Me.NameLabel.Name = "NameLabel"
		Me.NameLabel.Size = New System.Drawing.Size(100, 16)
		Me.NameLabel.TabIndex = 1
		Me.NameLabel.Tag = "lng=137"
		Me.NameLabel.Text = "Name"
		'
		'NameTextBox
		'
		Me.NameTextBox.Location = New System.Drawing.Point(8, 32)
		Me.NameTextBox.MaxLength = 50
		Me.NameTextBox.Name = "NameTextBox"
		Me.NameTextBox.Size = New System.Drawing.Size(260, 20)
		Me.NameTextBox.TabIndex = 0
		Me.NameTextBox.Text = ""
		'
		'PermissionsButton
		'
		Me.PermissionsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PermissionsButton.BackColor = System.Drawing.SystemColors.Control
		Me.PermissionsButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.PermissionsButton.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.PermissionsButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PermissionsButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PermissionsButton.Location = New System.Drawing.Point(4, 136)
		Me.PermissionsButton.Name = "PermissionsButton"
		Me.PermissionsButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PermissionsButton.Size = New System.Drawing.Size(77, 22)
		Me.PermissionsButton.TabIndex = 2
		Me.PermissionsButton.Tag = "lng=248"
		Me.PermissionsButton.Text = "&Permissions"
		'
		'LayoutProperties
		'
		Me.AcceptButton = Me.OKButton
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.CloseButton
		Me.ClientSize = New System.Drawing.Size(284, 160)
		Me.Controls.Add(Me.PermissionsButton)
		Me.Controls.Add(Me.TitlePanel)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.CloseButton)
		Me.Controls.Add(Me.InfoFrame)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "LayoutProperties"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Tag = "lng=244"
		Me.Text = "Layout Properties"
		Me.TitlePanel.ResumeLayout(False)
		Me.InfoFrame.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

#End Region

    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents DescriptionLabel As System.Windows.Forms.Label
    Public WithEvents TitleLabel As System.Windows.Forms.Label
	Friend WithEvents InfoFrame As System.Windows.Forms.GroupBox
	Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Public WithEvents TitlePanel As System.Windows.Forms.Panel
    Public WithEvents DarkLine As System.Windows.Forms.Label
    Friend WithEvents PersonalLayoutCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents PermissionsButton As System.Windows.Forms.Button
End Class
