Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Core.Actions
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActionEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public lblDescription As System.Windows.Forms.Label
    Public lblTitle As System.Windows.Forms.Label
    Public linDarkTop As System.Windows.Forms.Label
    Public picTitle As System.Windows.Forms.Panel
    Public actionName As System.Windows.Forms.TextBox
    Public OK As System.Windows.Forms.Button
    Public cancel As System.Windows.Forms.Button
    Public Line1 As System.Windows.Forms.Label
    Public Line2 As System.Windows.Forms.Label
    Public lblActionName As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActionEditor))
        Me.picTitle = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.linDarkTop = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.actionName = New System.Windows.Forms.TextBox
        Me.OK = New System.Windows.Forms.Button
        Me.cancel = New System.Windows.Forms.Button
        Me.Line1 = New System.Windows.Forms.Label
        Me.Line2 = New System.Windows.Forms.Label
        Me.lblActionName = New System.Windows.Forms.Label
        Me.picTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTitle
        '
        Me.picTitle.BackColor = System.Drawing.SystemColors.Window
        Me.picTitle.Controls.Add(Me.lblTitle)
        Me.picTitle.Controls.Add(Me.linDarkTop)
        Me.picTitle.Controls.Add(Me.lblDescription)
        Me.picTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTitle.Size = New System.Drawing.Size(350, 45)
        Me.picTitle.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(337, 15)
        Me.lblTitle.TabIndex = 5
        Me.lblTitle.Text = "Action Editor"
        '
        'linDarkTop
        '
        Me.linDarkTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linDarkTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.linDarkTop.Location = New System.Drawing.Point(0, 44)
        Me.linDarkTop.Name = "linDarkTop"
        Me.linDarkTop.Size = New System.Drawing.Size(419, 1)
        Me.linDarkTop.TabIndex = 7
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDescription.Location = New System.Drawing.Point(8, 15)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDescription.Size = New System.Drawing.Size(337, 27)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Tag = "Lng=67;"
        Me.lblDescription.Text = "Enter a unique name to represent this action in the list of actions to execute wh" & _
            "en the event is triggered."
        '
        'actionName
        '
        Me.actionName.AcceptsReturn = True
        Me.actionName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.actionName.BackColor = System.Drawing.SystemColors.Window
        Me.actionName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.actionName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.actionName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.actionName.Location = New System.Drawing.Point(104, 52)
        Me.actionName.MaxLength = 0
        Me.actionName.Name = "actionName"
        Me.actionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.actionName.Size = New System.Drawing.Size(241, 21)
        Me.actionName.TabIndex = 0
        '
        'OK
        '
        Me.OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK.BackColor = System.Drawing.SystemColors.Control
        Me.OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(187, 83)
        Me.OK.Name = "OK"
        Me.OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK.Size = New System.Drawing.Size(77, 22)
        Me.OK.TabIndex = 1
        Me.OK.Tag = "Lng=1;"
        Me.OK.Text = "&OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cancel.Location = New System.Drawing.Point(268, 83)
        Me.cancel.Name = "cancel"
        Me.cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cancel.Size = New System.Drawing.Size(77, 22)
        Me.cancel.TabIndex = 2
        Me.cancel.Tag = "Lng=2;"
        Me.cancel.Text = "&Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'Line1
        '
        Me.Line1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Line1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line1.Location = New System.Drawing.Point(4, 78)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(341, 1)
        Me.Line1.TabIndex = 5
        '
        'Line2
        '
        Me.Line2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Line2.BackColor = System.Drawing.Color.White
        Me.Line2.Location = New System.Drawing.Point(4, 79)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(341, 1)
        Me.Line2.TabIndex = 6
        '
        'lblActionName
        '
        Me.lblActionName.BackColor = System.Drawing.SystemColors.Control
        Me.lblActionName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActionName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActionName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActionName.Location = New System.Drawing.Point(4, 56)
        Me.lblActionName.Name = "lblActionName"
        Me.lblActionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActionName.Size = New System.Drawing.Size(97, 16)
        Me.lblActionName.TabIndex = 3
        Me.lblActionName.Tag = "Lng=69;"
        Me.lblActionName.Text = "Action Name:"
        '
        'ActionEditor
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(350, 110)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.actionName)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.Line2)
        Me.Controls.Add(Me.lblActionName)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(356, 142)
        Me.Name = "ActionEditor"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Lng=209;"
        Me.Text = "Action Editor"
        Me.picTitle.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
        AddHandler Me.Load, AddressOf ActionEditor_Load
        AddHandler Me.OK.Click, AddressOf OK_Click

    End Sub
End Class
End Namespace
