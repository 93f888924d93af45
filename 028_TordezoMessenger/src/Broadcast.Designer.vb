<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Broadcast
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents UsersList As System.Windows.Forms.ListView
    Public WithEvents Ok As System.Windows.Forms.Button
    Public WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents SelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents MessageTextBox As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Broadcast))
        Me.UsersList = New System.Windows.Forms.ListView
        Me.MessageTextBox = New System.Windows.Forms.TextBox
        Me.Ok = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.SelectAll = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'UsersList
        '
        Me.UsersList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UsersList.CheckBoxes = True
        Me.UsersList.Location = New System.Drawing.Point(4, 4)
        Me.UsersList.Name = "UsersList"
        Me.UsersList.Size = New System.Drawing.Size(380, 136)
        Me.UsersList.TabIndex = 0
        Me.UsersList.UseCompatibleStateImageBehavior = False
        Me.UsersList.View = System.Windows.Forms.View.List
        '
        'MessageTextBox
        '
        Me.MessageTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessageTextBox.Location = New System.Drawing.Point(4, 146)
        Me.MessageTextBox.Multiline = True
        Me.MessageTextBox.Name = "MessageTextBox"
        Me.MessageTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MessageTextBox.Size = New System.Drawing.Size(380, 88)
        Me.MessageTextBox.TabIndex = 1
        '
        'Ok
        '
        Me.Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ok.BackColor = System.Drawing.SystemColors.Control
        Me.Ok.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Ok.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Ok.Location = New System.Drawing.Point(227, 240)
        Me.Ok.Name = "OK"
        Me.Ok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Ok.Size = New System.Drawing.Size(77, 22)
        Me.Ok.TabIndex = 3
        Me.Ok.Tag = "lng=1;"
        Me.Ok.Text = "&OK"
        Me.Ok.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cancel.Location = New System.Drawing.Point(307, 240)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cancel.Size = New System.Drawing.Size(77, 22)
        Me.Cancel.TabIndex = 4
        Me.Cancel.Tag = "lng=2;"
        Me.Cancel.Text = "&Cancel"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'SelectAll
        '
        Me.SelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SelectAll.Location = New System.Drawing.Point(8, 244)
        Me.SelectAll.Name = "SelectAll"
        Me.SelectAll.Size = New System.Drawing.Size(214, 16)
        Me.SelectAll.TabIndex = 2
        Me.SelectAll.Tag = "lng=400;"
        Me.SelectAll.Text = "Select All"
        '
        'Broadcast
        '
        Me.AcceptButton = Me.Ok
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(392, 266)
        Me.Controls.Add(Me.SelectAll)
        Me.Controls.Add(Me.Ok)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.MessageTextBox)
        Me.Controls.Add(Me.UsersList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(400, 300)
        Me.Name = "Broadcast"
        Me.Tag = "lng=4;"
        Me.Text = "Broadcast"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
