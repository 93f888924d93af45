<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelProperties
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents DescriptionLabel As System.Windows.Forms.Label
    Public WithEvents TitleLabel As System.Windows.Forms.Label
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents CloseButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TitlePanel = New System.Windows.Forms.Panel
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.DarkLine = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.InfoFrame = New System.Windows.Forms.GroupBox
        Me.NameLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.NameLinkLabel = New System.Windows.Forms.LinkLabel
        Me.TitlePanel.SuspendLayout()
        Me.InfoFrame.SuspendLayout()
        Me.SuspendLayout()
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
        Me.TitlePanel.Size = New System.Drawing.Size(283, 49)
        Me.TitlePanel.TabIndex = 13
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
        Me.DescriptionLabel.Tag = "lng=135"
        Me.DescriptionLabel.Text = "Enter a name for your panel."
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
        Me.TitleLabel.Tag = "lng=134"
        Me.TitleLabel.Text = "Panel Properties"
        '
        'DarkLine
        '
        Me.DarkLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DarkLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DarkLine.Location = New System.Drawing.Point(0, 47)
        Me.DarkLine.Name = "DarkLine"
        Me.DarkLine.Size = New System.Drawing.Size(559, 1)
        Me.DarkLine.TabIndex = 9
        '
        'OKButton
        '
        Me.OKButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(120, 112)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(77, 20)
        Me.OKButton.TabIndex = 11
        Me.OKButton.Tag = "lng=1"
        Me.OKButton.Text = "&OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CloseButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(203, 112)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(77, 20)
        Me.CloseButton.TabIndex = 12
        Me.CloseButton.Tag = "lng=2"
        Me.CloseButton.Text = "&Cancel"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'InfoFrame
        '
        Me.InfoFrame.Controls.Add(Me.NameLabel)
        Me.InfoFrame.Controls.Add(Me.NameTextBox)
        Me.InfoFrame.Controls.Add(Me.NameLinkLabel)
        Me.InfoFrame.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.InfoFrame.Location = New System.Drawing.Point(4, 52)
        Me.InfoFrame.Name = "InfoFrame"
        Me.InfoFrame.Size = New System.Drawing.Size(276, 56)
        Me.InfoFrame.TabIndex = 10
        Me.InfoFrame.TabStop = False
        Me.InfoFrame.Tag = "lng=136"
        Me.InfoFrame.Text = "Identification"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(8, 16)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(35, 13)
        Me.NameLabel.TabIndex = 1
        Me.NameLabel.Tag = "lng=137"
        Me.NameLabel.Text = "Name"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(8, 32)
        Me.NameTextBox.MaxLength = 250
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(260, 20)
        Me.NameTextBox.TabIndex = 1
        '
        'NameLinkLabel
        '
        Me.NameLinkLabel.AutoSize = True
        Me.NameLinkLabel.Location = New System.Drawing.Point(8, 16)
        Me.NameLinkLabel.Name = "NameLinkLabel"
        Me.NameLinkLabel.Size = New System.Drawing.Size(60, 13)
        Me.NameLinkLabel.TabIndex = 2
        Me.NameLinkLabel.TabStop = True
        Me.NameLinkLabel.Tag = "lng=137"
        Me.NameLinkLabel.Text = "Name (link)"
        Me.NameLinkLabel.Visible = False
        '
        'PanelProperties
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(283, 136)
        Me.Controls.Add(Me.TitlePanel)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.InfoFrame)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PanelProperties"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=134"
        Me.Text = "Panel Properties"
        Me.TitlePanel.ResumeLayout(False)
        Me.InfoFrame.ResumeLayout(False)
        Me.InfoFrame.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InfoFrame As System.Windows.Forms.GroupBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Public WithEvents TitlePanel As System.Windows.Forms.Panel
    Friend WithEvents NameLinkLabel As System.Windows.Forms.LinkLabel
    Public WithEvents DarkLine As System.Windows.Forms.Label
End Class
