Partial Class ChartLimitsEditor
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

	Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents CloseButton As System.Windows.Forms.Button
	Friend WithEvents LimitsGrid As Janus.Windows.GridEX.GridEX

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.CloseButton = New System.Windows.Forms.Button()
		Me.LimitsGrid = New Janus.Windows.GridEX.GridEX()
		CType(Me.LimitsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.OKButton.Location = New System.Drawing.Point(328, 380)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(77, 22)
		Me.OKButton.TabIndex = 18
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
		Me.CloseButton.Location = New System.Drawing.Point(412, 380)
		Me.CloseButton.Name = "CloseButton"
		Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CloseButton.Size = New System.Drawing.Size(77, 22)
		Me.CloseButton.TabIndex = 19
		Me.CloseButton.Tag = "lng=2"
		Me.CloseButton.Text = "&Cancel"
		Me.CloseButton.UseVisualStyleBackColor = False
		'
		'LimitsGrid
		'
		Me.LimitsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LimitsGrid.ImageSource = Janus.Windows.GridEX.ImageSource.Image
		Me.LimitsGrid.Location = New System.Drawing.Point(4, 4)
		Me.LimitsGrid.Name = "LimitsGrid"
		Me.LimitsGrid.Size = New System.Drawing.Size(484, 368)
		Me.LimitsGrid.TabIndex = 20
		'
		'ChartLimitsEditor
		'
		Me.AcceptButton = Me.OKButton
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.CloseButton
		Me.ClientSize = New System.Drawing.Size(492, 406)
		Me.Controls.Add(Me.LimitsGrid)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.CloseButton)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(336, 272)
		Me.Name = "ChartLimitsEditor"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.Tag = "lng=88"
		Me.Text = "Limits Editor"
		CType(Me.LimitsGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
