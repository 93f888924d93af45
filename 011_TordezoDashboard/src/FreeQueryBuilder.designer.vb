<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FreeQueryBuilder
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
        Me.OKButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.QuickHelpButton = New System.Windows.Forms.Button
        Me.FreeQueryTabControl = New System.Windows.Forms.TabControl
        Me.QueryPage = New System.Windows.Forms.TabPage
        Me.QueryEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.DrillDownQueryPage = New System.Windows.Forms.TabPage
        Me.DrillDownQueryEditor = New ActiproSoftware.SyntaxEditor.SyntaxEditor
        Me.OptionsPage = New System.Windows.Forms.TabPage
        Me.FormIDLabel = New System.Windows.Forms.Label
        Me.FormIDComboBox = New System.Windows.Forms.ComboBox
        Me.DataObjectsLabel = New System.Windows.Forms.Label
        Me.DataObjectsCombo = New System.Windows.Forms.ComboBox
        Me.OutputFormatTextBox = New System.Windows.Forms.TextBox
        Dim OutputFormatLabel As System.Windows.Forms.Label
        OutputFormatLabel = New System.Windows.Forms.Label
        Me.FreeQueryTabControl.SuspendLayout()
        Me.QueryPage.SuspendLayout()
        Me.DrillDownQueryPage.SuspendLayout()
        Me.OptionsPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'OutputFormatLabel
        '
        OutputFormatLabel.AutoSize = True
        OutputFormatLabel.BackColor = System.Drawing.Color.Transparent
        OutputFormatLabel.Location = New System.Drawing.Point(6, 91)
        OutputFormatLabel.Name = "OutputFormatLabel"
        OutputFormatLabel.Size = New System.Drawing.Size(74, 13)
        OutputFormatLabel.TabIndex = 13
        OutputFormatLabel.Tag = "Lng=482;"
        OutputFormatLabel.Text = "Output Format"
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(433, 259)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(77, 22)
        Me.OKButton.TabIndex = 7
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
        Me.CloseButton.Location = New System.Drawing.Point(517, 259)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(77, 22)
        Me.CloseButton.TabIndex = 8
        Me.CloseButton.Tag = "lng=2"
        Me.CloseButton.Text = "&Cancel"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'QuickHelpButton
        '
        Me.QuickHelpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.QuickHelpButton.BackColor = System.Drawing.SystemColors.Control
        Me.QuickHelpButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.QuickHelpButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.QuickHelpButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickHelpButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.QuickHelpButton.Location = New System.Drawing.Point(2, 259)
        Me.QuickHelpButton.Name = "QuickHelpButton"
        Me.QuickHelpButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.QuickHelpButton.Size = New System.Drawing.Size(77, 22)
        Me.QuickHelpButton.TabIndex = 6
        Me.QuickHelpButton.Tag = "lng=440"
        Me.QuickHelpButton.Text = "&Help"
        Me.QuickHelpButton.UseVisualStyleBackColor = False
        '
        'FreeQueryTabControl
        '
        Me.FreeQueryTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FreeQueryTabControl.Controls.Add(Me.QueryPage)
        Me.FreeQueryTabControl.Controls.Add(Me.DrillDownQueryPage)
        Me.FreeQueryTabControl.Controls.Add(Me.OptionsPage)
        Me.FreeQueryTabControl.Location = New System.Drawing.Point(2, 3)
        Me.FreeQueryTabControl.Name = "FreeQueryTabControl"
        Me.FreeQueryTabControl.SelectedIndex = 0
        Me.FreeQueryTabControl.Size = New System.Drawing.Size(592, 250)
        Me.FreeQueryTabControl.TabIndex = 5
        '
        'QueryPage
        '
        Me.QueryPage.Controls.Add(Me.QueryEditor)
        Me.QueryPage.Location = New System.Drawing.Point(4, 22)
        Me.QueryPage.Name = "QueryPage"
        Me.QueryPage.Padding = New System.Windows.Forms.Padding(3)
        Me.QueryPage.Size = New System.Drawing.Size(584, 224)
        Me.QueryPage.TabIndex = 0
        Me.QueryPage.Tag = "Lng=126"
        Me.QueryPage.Text = "Query"
        Me.QueryPage.UseVisualStyleBackColor = True
        '
        'QueryEditor
        '
        Me.QueryEditor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QueryEditor.Font = New System.Drawing.Font("Courier New", 10.0!)
        Me.QueryEditor.Location = New System.Drawing.Point(6, 6)
        Me.QueryEditor.Name = "QueryEditor"
        Me.QueryEditor.Size = New System.Drawing.Size(572, 212)
        Me.QueryEditor.TabIndex = 8
        '
        'DrillDownQueryPage
        '
        Me.DrillDownQueryPage.Controls.Add(Me.DrillDownQueryEditor)
        Me.DrillDownQueryPage.Location = New System.Drawing.Point(4, 22)
        Me.DrillDownQueryPage.Name = "DrillDownQueryPage"
        Me.DrillDownQueryPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DrillDownQueryPage.Size = New System.Drawing.Size(584, 224)
        Me.DrillDownQueryPage.TabIndex = 1
        Me.DrillDownQueryPage.Tag = "Lng=478"
        Me.DrillDownQueryPage.Text = "Drill-Down Criteria"
        Me.DrillDownQueryPage.UseVisualStyleBackColor = True
        '
        'DrillDownQueryEditor
        '
        Me.DrillDownQueryEditor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DrillDownQueryEditor.Font = New System.Drawing.Font("Courier New", 10.0!)
        Me.DrillDownQueryEditor.Location = New System.Drawing.Point(6, 6)
        Me.DrillDownQueryEditor.Name = "DrillDownQueryEditor"
        Me.DrillDownQueryEditor.Size = New System.Drawing.Size(572, 212)
        Me.DrillDownQueryEditor.TabIndex = 2
        '
        'OptionsPage
        '
        Me.OptionsPage.Controls.Add(Me.FormIDLabel)
        Me.OptionsPage.Controls.Add(Me.FormIDComboBox)
        Me.OptionsPage.Controls.Add(Me.DataObjectsLabel)
        Me.OptionsPage.Controls.Add(Me.DataObjectsCombo)
        Me.OptionsPage.Controls.Add(Me.OutputFormatTextBox)
        Me.OptionsPage.Controls.Add(OutputFormatLabel)
        Me.OptionsPage.Location = New System.Drawing.Point(4, 22)
        Me.OptionsPage.Name = "OptionsPage"
        Me.OptionsPage.Size = New System.Drawing.Size(584, 224)
        Me.OptionsPage.TabIndex = 2
        Me.OptionsPage.Tag = "Lng=56"
        Me.OptionsPage.Text = "Options"
        Me.OptionsPage.UseVisualStyleBackColor = True
        '
        'FormIDLabel
        '
        Me.FormIDLabel.Location = New System.Drawing.Point(6, 49)
        Me.FormIDLabel.Name = "FormIDLabel"
        Me.FormIDLabel.Size = New System.Drawing.Size(100, 16)
        Me.FormIDLabel.TabIndex = 32
        Me.FormIDLabel.Tag = "lng=121"
        Me.FormIDLabel.Text = "Drill-Down Form"
        '
        'FormIDComboBox
        '
        Me.FormIDComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FormIDComboBox.Location = New System.Drawing.Point(6, 65)
        Me.FormIDComboBox.Name = "FormIDComboBox"
        Me.FormIDComboBox.Size = New System.Drawing.Size(236, 21)
        Me.FormIDComboBox.TabIndex = 4
        '
        'DataObjectsLabel
        '
        Me.DataObjectsLabel.Location = New System.Drawing.Point(6, 7)
        Me.DataObjectsLabel.Name = "DataObjectsLabel"
        Me.DataObjectsLabel.Size = New System.Drawing.Size(184, 16)
        Me.DataObjectsLabel.TabIndex = 18
        Me.DataObjectsLabel.Tag = "lng=110"
        Me.DataObjectsLabel.Text = "Data Object"
        '
        'DataObjectsCombo
        '
        Me.DataObjectsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataObjectsCombo.Location = New System.Drawing.Point(6, 23)
        Me.DataObjectsCombo.Name = "DataObjectsCombo"
        Me.DataObjectsCombo.Size = New System.Drawing.Size(236, 21)
        Me.DataObjectsCombo.Sorted = True
        Me.DataObjectsCombo.TabIndex = 3
        '
        'OutputFormatTextBox
        '
        Me.OutputFormatTextBox.Location = New System.Drawing.Point(6, 107)
        Me.OutputFormatTextBox.Name = "OutputFormatTextBox"
        Me.OutputFormatTextBox.Size = New System.Drawing.Size(236, 20)
        Me.OutputFormatTextBox.TabIndex = 5
        '
        'FreeQueryBuilder
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(596, 284)
        Me.Controls.Add(Me.FreeQueryTabControl)
        Me.Controls.Add(Me.QuickHelpButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CloseButton)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 200)
        Me.Name = "FreeQueryBuilder"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=125"
        Me.Text = "Free Query Builder"
        Me.FreeQueryTabControl.ResumeLayout(False)
        Me.QueryPage.ResumeLayout(False)
        Me.DrillDownQueryPage.ResumeLayout(False)
        Me.OptionsPage.ResumeLayout(False)
        Me.OptionsPage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#Region "Properties"
    Public WithEvents OKButton As System.Windows.Forms.Button
    Public WithEvents QuickHelpButton As System.Windows.Forms.Button
    Friend WithEvents FreeQueryTabControl As System.Windows.Forms.TabControl
    Friend WithEvents QueryPage As System.Windows.Forms.TabPage
    Friend WithEvents DrillDownQueryPage As System.Windows.Forms.TabPage
    Friend WithEvents OptionsPage As System.Windows.Forms.TabPage
    Friend WithEvents QueryEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents DrillDownQueryEditor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    Friend WithEvents OutputFormatTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DataObjectsLabel As System.Windows.Forms.Label
    Friend WithEvents DataObjectsCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FormIDLabel As System.Windows.Forms.Label
    Friend WithEvents FormIDComboBox As System.Windows.Forms.ComboBox
    Public WithEvents CloseButton As System.Windows.Forms.Button
#End Region

End Class
