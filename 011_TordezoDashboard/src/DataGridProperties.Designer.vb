<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataGridProperties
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
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents DataSourceLabel As System.Windows.Forms.Label
    Friend WithEvents DataBindingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DataSourceLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DataSourceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AutoRefreshInerval As System.Windows.Forms.Label
    Friend WithEvents TitleLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents AutoRefreshIntervalUpDown As System.Windows.Forms.NumericUpDown
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OKButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.DataSourceLabel = New System.Windows.Forms.Label
        Me.DataBindingComboBox = New System.Windows.Forms.ComboBox
        Me.DataSourceLink = New System.Windows.Forms.LinkLabel
        Me.DataSourceTextBox = New System.Windows.Forms.TextBox
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.TitleTextBox = New System.Windows.Forms.TextBox
        Me.AutoRefreshInerval = New System.Windows.Forms.Label
        Me.AutoRefreshIntervalUpDown = New System.Windows.Forms.NumericUpDown
        Me.TitleLinkLabel = New System.Windows.Forms.LinkLabel
        CType(Me.AutoRefreshIntervalUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(112, 240)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(77, 22)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Tag = "lng=1"
        Me.OKButton.Text = "&OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CloseButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(196, 240)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(77, 22)
        Me.CloseButton.TabIndex = 6
        Me.CloseButton.Tag = "lng=2"
        Me.CloseButton.Text = "&Cancel"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'DataSourceLabel
        '
        Me.DataSourceLabel.AutoSize = True
        Me.DataSourceLabel.Location = New System.Drawing.Point(8, 48)
        Me.DataSourceLabel.Name = "DataSourceLabel"
        Me.DataSourceLabel.Size = New System.Drawing.Size(67, 13)
        Me.DataSourceLabel.TabIndex = 23
        Me.DataSourceLabel.Tag = "lng=110"
        Me.DataSourceLabel.Text = "Data Source"
        '
        'DataBindingComboBox
        '
        Me.DataBindingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataBindingComboBox.Location = New System.Drawing.Point(8, 64)
        Me.DataBindingComboBox.Name = "DataBindingComboBox"
        Me.DataBindingComboBox.Size = New System.Drawing.Size(216, 21)
        Me.DataBindingComboBox.TabIndex = 1
        '
        'DataSourceLink
        '
        Me.DataSourceLink.Location = New System.Drawing.Point(232, 68)
        Me.DataSourceLink.Name = "DataSourceLink"
        Me.DataSourceLink.Size = New System.Drawing.Size(40, 13)
        Me.DataSourceLink.TabIndex = 2
        Me.DataSourceLink.TabStop = True
        Me.DataSourceLink.Tag = "lng=112"
        Me.DataSourceLink.Text = "&Build"
        '
        'DataSourceTextBox
        '
        Me.DataSourceTextBox.Location = New System.Drawing.Point(8, 92)
        Me.DataSourceTextBox.Multiline = True
        Me.DataSourceTextBox.Name = "DataSourceTextBox"
        Me.DataSourceTextBox.ReadOnly = True
        Me.DataSourceTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataSourceTextBox.Size = New System.Drawing.Size(264, 94)
        Me.DataSourceTextBox.TabIndex = 3
        Me.DataSourceTextBox.TabStop = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Location = New System.Drawing.Point(8, 8)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(27, 13)
        Me.TitleLabel.TabIndex = 25
        Me.TitleLabel.Tag = "lng=94"
        Me.TitleLabel.Text = "Title"
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(8, 24)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(264, 20)
        Me.TitleTextBox.TabIndex = 0
        '
        'AutoRefreshInerval
        '
        Me.AutoRefreshInerval.Location = New System.Drawing.Point(8, 196)
        Me.AutoRefreshInerval.Name = "AutoRefreshInerval"
        Me.AutoRefreshInerval.Size = New System.Drawing.Size(224, 16)
        Me.AutoRefreshInerval.TabIndex = 27
        Me.AutoRefreshInerval.Tag = "lng=99"
        Me.AutoRefreshInerval.Text = "Auto Refresh Interval"
        '
        'AutoRefreshIntervalUpDown
        '
        Me.AutoRefreshIntervalUpDown.Location = New System.Drawing.Point(8, 212)
        Me.AutoRefreshIntervalUpDown.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.AutoRefreshIntervalUpDown.Name = "AutoRefreshIntervalUpDown"
        Me.AutoRefreshIntervalUpDown.ReadOnly = True
        Me.AutoRefreshIntervalUpDown.Size = New System.Drawing.Size(72, 20)
        Me.AutoRefreshIntervalUpDown.TabIndex = 4
        '
        'TitleLinkLabel
        '
        Me.TitleLinkLabel.AutoSize = True
        Me.TitleLinkLabel.Location = New System.Drawing.Point(8, 8)
        Me.TitleLinkLabel.Name = "TitleLinkLabel"
        Me.TitleLinkLabel.Size = New System.Drawing.Size(52, 13)
        Me.TitleLinkLabel.TabIndex = 46
        Me.TitleLinkLabel.TabStop = True
        Me.TitleLinkLabel.Tag = "lng=94"
        Me.TitleLinkLabel.Text = "Title (link)"
        Me.TitleLinkLabel.Visible = False
        '
        'DataGridProperties
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(278, 268)
        Me.Controls.Add(Me.AutoRefreshIntervalUpDown)
        Me.Controls.Add(Me.TitleTextBox)
        Me.Controls.Add(Me.DataSourceTextBox)
        Me.Controls.Add(Me.DataBindingComboBox)
        Me.Controls.Add(Me.DataSourceLink)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.AutoRefreshInerval)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.DataSourceLabel)
        Me.Controls.Add(Me.TitleLinkLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DataGridProperties"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=114"
        Me.Text = "Data Grid Properties"
        CType(Me.AutoRefreshIntervalUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
