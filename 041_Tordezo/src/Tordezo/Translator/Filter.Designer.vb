Namespace Tordezo.Translator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Filter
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
        Me.FilterTextComboBox = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CancelFilterButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TranslationRadionButton = New System.Windows.Forms.RadioButton
        Me.SourceRadioButton = New System.Windows.Forms.RadioButton
        Me.ApplyFilterButton = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.MatchWholeWordCheckBox = New System.Windows.Forms.CheckBox
        Me.MatchCaseCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FilterTextComboBox
        '
        Me.FilterTextComboBox.FormattingEnabled = True
        Me.FilterTextComboBox.Location = New System.Drawing.Point(65, 18)
        Me.FilterTextComboBox.Name = "FilterTextComboBox"
        Me.FilterTextComboBox.Size = New System.Drawing.Size(255, 21)
        Me.FilterTextComboBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Tag = "Lng=720"
        Me.Label1.Text = "Filter :"
        '
        'CancelFilterButton
        '
        Me.CancelFilterButton.Location = New System.Drawing.Point(326, 45)
        Me.CancelFilterButton.Name = "CancelFilterButton"
        Me.CancelFilterButton.Size = New System.Drawing.Size(104, 23)
        Me.CancelFilterButton.TabIndex = 3
        Me.CancelFilterButton.Tag = "Lng=2"
        Me.CancelFilterButton.Text = "Cancel"
        Me.CancelFilterButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TranslationRadionButton)
        Me.GroupBox2.Controls.Add(Me.SourceRadioButton)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(150, 67)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Tag = "Lng=1173"
        Me.GroupBox2.Text = "Look in"
        '
        'TranslationRadionButton
        '
        Me.TranslationRadionButton.AutoSize = True
        Me.TranslationRadionButton.Location = New System.Drawing.Point(6, 44)
        Me.TranslationRadionButton.Name = "TranslationRadionButton"
        Me.TranslationRadionButton.Size = New System.Drawing.Size(77, 17)
        Me.TranslationRadionButton.TabIndex = 1
        Me.TranslationRadionButton.TabStop = True
        Me.TranslationRadionButton.Tag = "Lng=630"
        Me.TranslationRadionButton.Text = "Translation"
        Me.TranslationRadionButton.UseVisualStyleBackColor = True
        '
        'SourceRadioButton
        '
        Me.SourceRadioButton.AutoSize = True
        Me.SourceRadioButton.Checked = True
        Me.SourceRadioButton.Location = New System.Drawing.Point(6, 19)
        Me.SourceRadioButton.Name = "SourceRadioButton"
        Me.SourceRadioButton.Size = New System.Drawing.Size(59, 17)
        Me.SourceRadioButton.TabIndex = 0
        Me.SourceRadioButton.TabStop = True
        Me.SourceRadioButton.Tag = "Lng=723"
        Me.SourceRadioButton.Text = "Source"
        Me.SourceRadioButton.UseVisualStyleBackColor = True
        '
        'ApplyFilterButton
        '
        Me.ApplyFilterButton.Location = New System.Drawing.Point(326, 18)
        Me.ApplyFilterButton.Name = "ApplyFilterButton"
        Me.ApplyFilterButton.Size = New System.Drawing.Size(103, 23)
        Me.ApplyFilterButton.TabIndex = 2
        Me.ApplyFilterButton.Tag = "Lng=1172"
        Me.ApplyFilterButton.Text = "Apply"
        Me.ApplyFilterButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MatchWholeWordCheckBox)
        Me.GroupBox1.Controls.Add(Me.MatchCaseCheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(170, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(150, 67)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = "Lng=56"
        Me.GroupBox1.Text = "Options"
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
        'Filter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(441, 127)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ApplyFilterButton)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CancelFilterButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FilterTextComboBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Filter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "Lng=720"
        Me.Text = "Filter"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend FilterTextComboBox As System.Windows.Forms.ComboBox
    Friend Label1 As System.Windows.Forms.Label
    Friend CancelFilterButton As System.Windows.Forms.Button
    Friend GroupBox2 As System.Windows.Forms.GroupBox
    Friend ApplyFilterButton As System.Windows.Forms.Button
    Friend GroupBox1 As System.Windows.Forms.GroupBox
    Friend MatchWholeWordCheckBox As System.Windows.Forms.CheckBox
    Friend MatchCaseCheckBox As System.Windows.Forms.CheckBox
    Friend TranslationRadionButton As System.Windows.Forms.RadioButton
    Friend SourceRadioButton As System.Windows.Forms.RadioButton
End Class
End Namespace
