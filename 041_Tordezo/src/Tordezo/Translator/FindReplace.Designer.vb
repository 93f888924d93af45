Namespace Tordezo.Translator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindReplace
    Inherits Tordezo.Core.TranslatableForm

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
        Me.MatchWholeWordCheckBox = New System.Windows.Forms.CheckBox
        Me.MatchCaseCheckBox = New System.Windows.Forms.CheckBox
        Me.FindTextComboBox = New System.Windows.Forms.ComboBox
        Me.ReplaceComboBox = New System.Windows.Forms.ComboBox
        Me.CloseButton = New System.Windows.Forms.Button
        Me.ReplaceButton = New System.Windows.Forms.Button
        Me.ReplaceAllButton = New System.Windows.Forms.Button
        Me.FindButton = New System.Windows.Forms.Button
        Dim Label1 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim GroupBox2 As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox
        GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(12, 21)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(33, 13)
        Label1.TabIndex = 1
        Label1.Tag = "Lng=1179"
        Label1.Text = "Find :"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(12, 54)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(53, 13)
        Label2.TabIndex = 3
        Label2.Tag = "Lng=1180"
        Label2.Text = "Replace :"
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(Me.MatchWholeWordCheckBox)
        GroupBox2.Controls.Add(Me.MatchCaseCheckBox)
        GroupBox2.Location = New System.Drawing.Point(15, 78)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(305, 67)
        GroupBox2.TabIndex = 5
        GroupBox2.TabStop = False
        GroupBox2.Tag = "Lng=56"
        GroupBox2.Text = "Options"
        '
        'MatchWholeWordCheckBox
        '
        Me.MatchWholeWordCheckBox.AutoSize = True
        Me.MatchWholeWordCheckBox.Enabled = False
        Me.MatchWholeWordCheckBox.Location = New System.Drawing.Point(6, 42)
        Me.MatchWholeWordCheckBox.Name = "MatchWholeWordCheckBox"
        Me.MatchWholeWordCheckBox.Size = New System.Drawing.Size(113, 17)
        Me.MatchWholeWordCheckBox.TabIndex = 1
        Me.MatchWholeWordCheckBox.Tag = "Lng=1175"
        Me.MatchWholeWordCheckBox.Text = "Match whole word"
        Me.MatchWholeWordCheckBox.UseVisualStyleBackColor = True
        Me.MatchWholeWordCheckBox.Visible = False
        '
        'MatchCaseCheckBox
        '
        Me.MatchCaseCheckBox.AutoSize = True
        Me.MatchCaseCheckBox.Location = New System.Drawing.Point(6, 19)
        Me.MatchCaseCheckBox.Name = "MatchCaseCheckBox"
        Me.MatchCaseCheckBox.Size = New System.Drawing.Size(82, 17)
        Me.MatchCaseCheckBox.TabIndex = 0
        Me.MatchCaseCheckBox.Tag = "Lng=1174"
        Me.MatchCaseCheckBox.Text = "Match case"
        Me.MatchCaseCheckBox.UseVisualStyleBackColor = True
        '
        'FindTextComboBox
        '
        Me.FindTextComboBox.FormattingEnabled = True
        Me.FindTextComboBox.Location = New System.Drawing.Point(92, 18)
        Me.FindTextComboBox.Name = "FindTextComboBox"
        Me.FindTextComboBox.Size = New System.Drawing.Size(228, 21)
        Me.FindTextComboBox.TabIndex = 0
        '
        'ReplaceComboBox
        '
        Me.ReplaceComboBox.FormattingEnabled = True
        Me.ReplaceComboBox.Location = New System.Drawing.Point(92, 51)
        Me.ReplaceComboBox.Name = "ReplaceComboBox"
        Me.ReplaceComboBox.Size = New System.Drawing.Size(228, 21)
        Me.ReplaceComboBox.TabIndex = 2
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(326, 47)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(104, 23)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Tag = "Lng=46"
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'ReplaceButton
        '
        Me.ReplaceButton.Location = New System.Drawing.Point(326, 93)
        Me.ReplaceButton.Name = "ReplaceButton"
        Me.ReplaceButton.Size = New System.Drawing.Size(104, 23)
        Me.ReplaceButton.TabIndex = 6
        Me.ReplaceButton.Tag = "Lng=1134"
        Me.ReplaceButton.Text = "Replace"
        Me.ReplaceButton.UseVisualStyleBackColor = True
        '
        'ReplaceAllButton
        '
        Me.ReplaceAllButton.Location = New System.Drawing.Point(326, 122)
        Me.ReplaceAllButton.Name = "ReplaceAllButton"
        Me.ReplaceAllButton.Size = New System.Drawing.Size(104, 23)
        Me.ReplaceAllButton.TabIndex = 7
        Me.ReplaceAllButton.Tag = "Lng=1178"
        Me.ReplaceAllButton.Text = "Replace all"
        Me.ReplaceAllButton.UseVisualStyleBackColor = True
        '
        'FindButton
        '
        Me.FindButton.Location = New System.Drawing.Point(326, 18)
        Me.FindButton.Name = "FindButton"
        Me.FindButton.Size = New System.Drawing.Size(104, 23)
        Me.FindButton.TabIndex = 8
        Me.FindButton.Tag = "Lng=1177"
        Me.FindButton.Text = "Find next"
        Me.FindButton.UseVisualStyleBackColor = True
        '
        'FindReplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 155)
        Me.Controls.Add(Me.FindButton)
        Me.Controls.Add(Me.ReplaceAllButton)
        Me.Controls.Add(GroupBox2)
        Me.Controls.Add(Me.ReplaceButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Label2)
        Me.Controls.Add(Me.ReplaceComboBox)
        Me.Controls.Add(Label1)
        Me.Controls.Add(Me.FindTextComboBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FindReplace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Lng=1181"
        Me.Text = "Search and replace"
        Me.TopMost = True
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend FindTextComboBox As System.Windows.Forms.ComboBox
    Friend ReplaceComboBox As System.Windows.Forms.ComboBox
    Friend CloseButton As System.Windows.Forms.Button
    Friend ReplaceButton As System.Windows.Forms.Button
    Friend MatchWholeWordCheckBox As System.Windows.Forms.CheckBox
    Friend MatchCaseCheckBox As System.Windows.Forms.CheckBox
    Friend ReplaceAllButton As System.Windows.Forms.Button
    Friend FindButton As System.Windows.Forms.Button
End Class
End Namespace
