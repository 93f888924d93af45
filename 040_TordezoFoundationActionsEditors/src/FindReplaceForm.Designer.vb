<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindReplaceForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.markWithCheckBox = New System.Windows.Forms.CheckBox
        Me.lblReplaceWith = New System.Windows.Forms.Label
        Me.lblFindWhat = New System.Windows.Forms.Label
        Me.replaceTextBox = New System.Windows.Forms.TextBox
        Me.closeButton = New System.Windows.Forms.Button
        Me.markAllButton = New System.Windows.Forms.Button
        Me.replaceAllButton = New System.Windows.Forms.Button
        Me.replaceButton = New System.Windows.Forms.Button
        Me.searchUpCheckBox = New System.Windows.Forms.CheckBox
        Me.matchWholeWordCheckBox = New System.Windows.Forms.CheckBox
        Me.matchCaseCheckBox = New System.Windows.Forms.CheckBox
        Me.searchTypeDropDownList = New System.Windows.Forms.ComboBox
        Me.searchTypeCheckBox = New System.Windows.Forms.CheckBox
        Me.findButton = New System.Windows.Forms.Button
        Me.findTextBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'markWithCheckBox
        '
        Me.markWithCheckBox.Checked = True
        Me.markWithCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.markWithCheckBox.Location = New System.Drawing.Point(203, 99)
        Me.markWithCheckBox.Name = "markWithCheckBox"
        Me.markWithCheckBox.Size = New System.Drawing.Size(156, 24)
        Me.markWithCheckBox.TabIndex = 5
        Me.markWithCheckBox.Text = "Mark with bookmarks"
        '
        'lblReplaceWith
        '
        Me.lblReplaceWith.AutoSize = True
        Me.lblReplaceWith.Location = New System.Drawing.Point(8, 35)
        Me.lblReplaceWith.Name = "lblReplaceWith"
        Me.lblReplaceWith.Size = New System.Drawing.Size(72, 16)
        Me.lblReplaceWith.TabIndex = 28
        Me.lblReplaceWith.Text = "Replace with:"
        '
        'lblFindWhat
        '
        Me.lblFindWhat.AutoSize = True
        Me.lblFindWhat.Location = New System.Drawing.Point(8, 9)
        Me.lblFindWhat.Name = "lblFindWhat"
        Me.lblFindWhat.Size = New System.Drawing.Size(56, 16)
        Me.lblFindWhat.TabIndex = 16
        Me.lblFindWhat.Text = "Find what:"
        '
        'replaceTextBox
        '
        Me.replaceTextBox.Location = New System.Drawing.Point(128, 32)
        Me.replaceTextBox.Name = "replaceTextBox"
        Me.replaceTextBox.Size = New System.Drawing.Size(236, 20)
        Me.replaceTextBox.TabIndex = 1
        Me.replaceTextBox.Text = ""
        '
        'closeButton
        '
        Me.closeButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.closeButton.Location = New System.Drawing.Point(374, 114)
        Me.closeButton.Name = "closeButton"
        Me.closeButton.TabIndex = 12
        Me.closeButton.Text = "Close"
        '
        'markAllButton
        '
        Me.markAllButton.Enabled = False
        Me.markAllButton.Location = New System.Drawing.Point(374, 87)
        Me.markAllButton.Name = "markAllButton"
        Me.markAllButton.TabIndex = 11
        Me.markAllButton.Text = "&Mark All"
        Me.markAllButton.Visible = False
        '
        'replaceAllButton
        '
        Me.replaceAllButton.Enabled = False
        Me.replaceAllButton.Location = New System.Drawing.Point(374, 60)
        Me.replaceAllButton.Name = "replaceAllButton"
        Me.replaceAllButton.TabIndex = 10
        Me.replaceAllButton.Text = "Replace &All"
        '
        'replaceButton
        '
        Me.replaceButton.Enabled = False
        Me.replaceButton.Location = New System.Drawing.Point(374, 33)
        Me.replaceButton.Name = "replaceButton"
        Me.replaceButton.TabIndex = 9
        Me.replaceButton.Text = "&Replace"
        '
        'searchUpCheckBox
        '
        Me.searchUpCheckBox.Location = New System.Drawing.Point(11, 101)
        Me.searchUpCheckBox.Name = "searchUpCheckBox"
        Me.searchUpCheckBox.Size = New System.Drawing.Size(260, 24)
        Me.searchUpCheckBox.TabIndex = 4
        Me.searchUpCheckBox.Text = "Search up"
        '
        'matchWholeWordCheckBox
        '
        Me.matchWholeWordCheckBox.Location = New System.Drawing.Point(11, 80)
        Me.matchWholeWordCheckBox.Name = "matchWholeWordCheckBox"
        Me.matchWholeWordCheckBox.Size = New System.Drawing.Size(260, 24)
        Me.matchWholeWordCheckBox.TabIndex = 3
        Me.matchWholeWordCheckBox.Text = "Match whole word"
        '
        'matchCaseCheckBox
        '
        Me.matchCaseCheckBox.Location = New System.Drawing.Point(11, 59)
        Me.matchCaseCheckBox.Name = "matchCaseCheckBox"
        Me.matchCaseCheckBox.Size = New System.Drawing.Size(260, 24)
        Me.matchCaseCheckBox.TabIndex = 2
        Me.matchCaseCheckBox.Text = "Match case"
        '
        'searchTypeDropDownList
        '
        Me.searchTypeDropDownList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.searchTypeDropDownList.Enabled = False
        Me.searchTypeDropDownList.Items.AddRange(New Object() {"Regular expressions"})
        Me.searchTypeDropDownList.Location = New System.Drawing.Point(58, 126)
        Me.searchTypeDropDownList.Name = "searchTypeDropDownList"
        Me.searchTypeDropDownList.Size = New System.Drawing.Size(267, 21)
        Me.searchTypeDropDownList.TabIndex = 7
        Me.searchTypeDropDownList.Visible = False
        '
        'searchTypeCheckBox
        '
        Me.searchTypeCheckBox.Location = New System.Drawing.Point(11, 125)
        Me.searchTypeCheckBox.Name = "searchTypeCheckBox"
        Me.searchTypeCheckBox.Size = New System.Drawing.Size(58, 24)
        Me.searchTypeCheckBox.TabIndex = 6
        Me.searchTypeCheckBox.Text = "Use"
        Me.searchTypeCheckBox.Visible = False
        '
        'findButton
        '
        Me.findButton.Enabled = False
        Me.findButton.Location = New System.Drawing.Point(374, 7)
        Me.findButton.Name = "findButton"
        Me.findButton.TabIndex = 8
        Me.findButton.Text = "&Find Next"
        '
        'findTextBox
        '
        Me.findTextBox.Location = New System.Drawing.Point(128, 7)
        Me.findTextBox.Name = "findTextBox"
        Me.findTextBox.Size = New System.Drawing.Size(236, 20)
        Me.findTextBox.TabIndex = 0
        Me.findTextBox.Text = ""
        '
        'FindReplaceForm
        '
        Me.AcceptButton = Me.findButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.closeButton
        Me.ClientSize = New System.Drawing.Size(457, 144)
        Me.Controls.Add(Me.markWithCheckBox)
        Me.Controls.Add(Me.lblReplaceWith)
        Me.Controls.Add(Me.lblFindWhat)
        Me.Controls.Add(Me.replaceTextBox)
        Me.Controls.Add(Me.findTextBox)
        Me.Controls.Add(Me.closeButton)
        Me.Controls.Add(Me.markAllButton)
        Me.Controls.Add(Me.replaceAllButton)
        Me.Controls.Add(Me.replaceButton)
        Me.Controls.Add(Me.searchUpCheckBox)
        Me.Controls.Add(Me.matchWholeWordCheckBox)
        Me.Controls.Add(Me.matchCaseCheckBox)
        Me.Controls.Add(Me.searchTypeDropDownList)
        Me.Controls.Add(Me.searchTypeCheckBox)
        Me.Controls.Add(Me.findButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FindReplaceForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Find/Replace"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents markWithCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents replaceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents closeButton As System.Windows.Forms.Button
    Friend WithEvents markAllButton As System.Windows.Forms.Button
    Friend WithEvents replaceAllButton As System.Windows.Forms.Button
    Friend WithEvents replaceButton As System.Windows.Forms.Button
    Friend WithEvents searchUpCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents matchWholeWordCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents matchCaseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents searchTypeDropDownList As System.Windows.Forms.ComboBox
    Friend WithEvents searchTypeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents findButton As System.Windows.Forms.Button
    Friend WithEvents findTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lblFindWhat As System.Windows.Forms.Label
    Friend WithEvents lblReplaceWith As System.Windows.Forms.Label
End Class
