<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectCountry
    Inherits System.Windows.Forms.Form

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
    Me.CountryComboBox = New System.Windows.Forms.ComboBox
    Me.CountryLabel = New System.Windows.Forms.Label
    Me.OKButton = New System.Windows.Forms.Button
    Me.ProgressMajor = New System.Windows.Forms.ProgressBar
    Me.ProgressLabel = New System.Windows.Forms.Label
    Me.InfoLabel = New System.Windows.Forms.Label
    Me.ProgressMinor = New System.Windows.Forms.ProgressBar
    Me.CancelCmdButton = New System.Windows.Forms.Button
    Me.lblTitle = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'CountryComboBox
    '
    Me.CountryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CountryComboBox.FormattingEnabled = True
    Me.CountryComboBox.Location = New System.Drawing.Point(139, 154)
    Me.CountryComboBox.Name = "CountryComboBox"
    Me.CountryComboBox.Size = New System.Drawing.Size(194, 21)
    Me.CountryComboBox.TabIndex = 2
    '
    'CountryLabel
    '
    Me.CountryLabel.AutoSize = True
    Me.CountryLabel.Location = New System.Drawing.Point(68, 157)
    Me.CountryLabel.Name = "CountryLabel"
    Me.CountryLabel.Size = New System.Drawing.Size(46, 13)
    Me.CountryLabel.TabIndex = 1
    Me.CountryLabel.Tag = "Lng=578"
    Me.CountryLabel.Text = "Country"
    '
    'OKButton
    '
    Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.OKButton.Enabled = False
    Me.OKButton.Location = New System.Drawing.Point(328, 314)
    Me.OKButton.Name = "OKButton"
    Me.OKButton.Size = New System.Drawing.Size(77, 22)
    Me.OKButton.TabIndex = 6
    Me.OKButton.Tag = "Lng=1"
    Me.OKButton.Text = "&Ok"
    Me.OKButton.UseVisualStyleBackColor = True
    '
    'ProgressMajor
    '
    Me.ProgressMajor.Location = New System.Drawing.Point(71, 222)
    Me.ProgressMajor.Name = "ProgressMajor"
    Me.ProgressMajor.Size = New System.Drawing.Size(361, 16)
    Me.ProgressMajor.TabIndex = 4
    Me.ProgressMajor.Visible = False
    '
    'ProgressLabel
    '
    Me.ProgressLabel.AutoSize = True
    Me.ProgressLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ProgressLabel.Location = New System.Drawing.Point(68, 204)
    Me.ProgressLabel.Name = "ProgressLabel"
    Me.ProgressLabel.Size = New System.Drawing.Size(164, 13)
    Me.ProgressLabel.TabIndex = 3
    Me.ProgressLabel.Tag = "Lng=582"
    Me.ProgressLabel.Text = "Setting up demo company..."
    Me.ProgressLabel.Visible = False
    '
    'InfoLabel
    '
    Me.InfoLabel.Location = New System.Drawing.Point(68, 98)
    Me.InfoLabel.Name = "InfoLabel"
    Me.InfoLabel.Size = New System.Drawing.Size(364, 39)
    Me.InfoLabel.TabIndex = 0
    Me.InfoLabel.Tag = "Lng=581"
    Me.InfoLabel.Text = "Please select your country in order to benefit from the appropriate demo company"& _
        "."
    '
    'ProgressMinor
    '
    Me.ProgressMinor.Location = New System.Drawing.Point(71, 242)
    Me.ProgressMinor.Name = "ProgressMinor"
    Me.ProgressMinor.Size = New System.Drawing.Size(361, 16)
    Me.ProgressMinor.TabIndex = 5
    Me.ProgressMinor.Visible = False
    '
    'CancelCmdButton
    '
    Me.CancelCmdButton.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.CancelCmdButton.Location = New System.Drawing.Point(411, 314)
    Me.CancelCmdButton.Name = "CancelCmdButton"
    Me.CancelCmdButton.Size = New System.Drawing.Size(77, 22)
    Me.CancelCmdButton.TabIndex = 7
    Me.CancelCmdButton.Tag = "Lng=2"
    Me.CancelCmdButton.Text = "&Cancel"
    Me.CancelCmdButton.UseVisualStyleBackColor = True
    '
    'lblTitle
    '
    Me.lblTitle.BackColor = System.Drawing.Color.Transparent
    Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTitle.ForeColor = System.Drawing.Color.White
    Me.lblTitle.Location = New System.Drawing.Point(0, 0)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(500, 70)
    Me.lblTitle.TabIndex = 10
    Me.lblTitle.Tag = "Lng=750;"
    Me.lblTitle.Text = "Comptabilité Tordezo - compagnie démo"
    Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'SelectCountry
    '
    Me.AcceptButton = Me.OKButton
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImage = Global.My.Resources.Resources.DemoTitle
    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.CancelButton = Me.CancelCmdButton
    Me.ClientSize = New System.Drawing.Size(500, 348)
    Me.Controls.Add(Me.lblTitle)
    Me.Controls.Add(Me.CancelCmdButton)
    Me.Controls.Add(Me.ProgressMinor)
    Me.Controls.Add(Me.InfoLabel)
    Me.Controls.Add(Me.ProgressLabel)
    Me.Controls.Add(Me.ProgressMajor)
    Me.Controls.Add(Me.OKButton)
    Me.Controls.Add(Me.CountryLabel)
    Me.Controls.Add(Me.CountryComboBox)
    Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "SelectCountry"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Tag = "Lng=580"
    Me.Text = "Demo company configuration"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents CountryComboBox As System.Windows.Forms.ComboBox
  Friend WithEvents CountryLabel As System.Windows.Forms.Label
  Friend WithEvents OKButton As System.Windows.Forms.Button
  Friend WithEvents ProgressMajor As System.Windows.Forms.ProgressBar
  Friend WithEvents ProgressLabel As System.Windows.Forms.Label
  Friend WithEvents InfoLabel As System.Windows.Forms.Label
  Friend WithEvents ProgressMinor As System.Windows.Forms.ProgressBar
  Friend WithEvents CancelCmdButton As System.Windows.Forms.Button
  Friend WithEvents lblTitle As System.Windows.Forms.Label

End Class
