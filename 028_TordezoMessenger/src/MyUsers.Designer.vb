<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyUsers
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents SelectedUsers As System.Windows.Forms.CheckedListBox
    Friend WithEvents SelectAllCheckbox As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents CancelUIButton As Janus.Windows.EditControls.UIButton
    Friend WithEvents OKUIButton As Janus.Windows.EditControls.UIButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.SelectAllCheckbox = New Janus.Windows.EditControls.UICheckBox
        Me.CancelUIButton = New Janus.Windows.EditControls.UIButton
        Me.OKUIButton = New Janus.Windows.EditControls.UIButton
        Me.SelectedUsers = New System.Windows.Forms.CheckedListBox
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox1.Controls.Add(Me.SelectAllCheckbox)
        Me.UiGroupBox1.Controls.Add(Me.CancelUIButton)
        Me.UiGroupBox1.Controls.Add(Me.OKUIButton)
        Me.UiGroupBox1.Controls.Add(Me.SelectedUsers)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(364, 205)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'SelectAllCheckbox
        '
        Me.SelectAllCheckbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectAllCheckbox.BackColor = System.Drawing.Color.Transparent
        Me.SelectAllCheckbox.Checked = True
        Me.SelectAllCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SelectAllCheckbox.Location = New System.Drawing.Point(4, 180)
        Me.SelectAllCheckbox.Name = "SelectAllCheckbox"
        Me.SelectAllCheckbox.Size = New System.Drawing.Size(196, 20)
        Me.SelectAllCheckbox.TabIndex = 13
        Me.SelectAllCheckbox.Tag = "lng=400;"
        Me.SelectAllCheckbox.Text = "Select / Deselect All"
        Me.SelectAllCheckbox.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'CancelUIButton
        '
        Me.CancelUIButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelUIButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelUIButton.Location = New System.Drawing.Point(284, 179)
        Me.CancelUIButton.Name = "CancelUIButton"
        Me.CancelUIButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelUIButton.TabIndex = 12
        Me.CancelUIButton.Tag = "lng=2;"
        Me.CancelUIButton.Text = "&Cancel"
        Me.CancelUIButton.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'OKUIButton
        '
        Me.OKUIButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKUIButton.Location = New System.Drawing.Point(204, 179)
        Me.OKUIButton.Name = "OKUIButton"
        Me.OKUIButton.Size = New System.Drawing.Size(75, 23)
        Me.OKUIButton.TabIndex = 11
        Me.OKUIButton.Tag = "lng=1;"
        Me.OKUIButton.Text = "&OK"
        Me.OKUIButton.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'SelectedUsers
        '
        Me.SelectedUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SelectedUsers.CheckOnClick = True
        Me.SelectedUsers.IntegralHeight = False
        Me.SelectedUsers.Location = New System.Drawing.Point(4, 4)
        Me.SelectedUsers.Name = "SelectedUsers"
        Me.SelectedUsers.Size = New System.Drawing.Size(356, 171)
        Me.SelectedUsers.TabIndex = 10
        '
        'MyUsers
        '
        Me.AcceptButton = Me.OKUIButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CancelUIButton
        Me.ClientSize = New System.Drawing.Size(364, 205)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.MinimumSize = New System.Drawing.Size(372, 239)
        Me.Name = "MyUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=399;"
        Me.Text = "My Users"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
