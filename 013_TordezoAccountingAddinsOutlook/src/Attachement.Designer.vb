<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Attachement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Attachement))
        Me.AttachementTitle = New System.Windows.Forms.Label
        Me.Cancel = New System.Windows.Forms.Button
        Me.Ok = New System.Windows.Forms.Button
        Me.AttachmentList = New System.Windows.Forms.ListView
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnDeselectAll = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'AttachementTitle
        '
        Me.AttachementTitle.Location = New System.Drawing.Point(13, 9)
        Me.AttachementTitle.Name = "AttachementTitle"
        Me.AttachementTitle.Size = New System.Drawing.Size(340, 28)
        Me.AttachementTitle.TabIndex = 1
        Me.AttachementTitle.Text = "Sélectionnez les objets à afficher dans liste des objets auquels ont pour ajouter" & _
            " des pièces jointes."
        '
        'Cancel
        '
        Me.Cancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(354, 312)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(80, 21)
        Me.Cancel.TabIndex = 2
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'Ok
        '
        Me.Ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Ok.Location = New System.Drawing.Point(268, 312)
        Me.Ok.Name = "Ok"
        Me.Ok.Size = New System.Drawing.Size(80, 21)
        Me.Ok.TabIndex = 3
        Me.Ok.Text = "Ok"
        Me.Ok.UseVisualStyleBackColor = True
        '
        'AttachmentList
        '
        Me.AttachmentList.CheckBoxes = True
        Me.AttachmentList.GridLines = True
        Me.AttachmentList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.AttachmentList.Location = New System.Drawing.Point(16, 41)
        Me.AttachmentList.MultiSelect = False
        Me.AttachmentList.Name = "AttachmentList"
        Me.AttachmentList.Size = New System.Drawing.Size(418, 267)
        Me.AttachmentList.TabIndex = 4
        Me.AttachmentList.UseCompatibleStateImageBehavior = False
        Me.AttachmentList.View = System.Windows.Forms.View.Details
        '
        'btnSelectAll
        '
        Me.btnSelectAll.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnSelectAll.Location = New System.Drawing.Point(16, 312)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(105, 21)
        Me.btnSelectAll.TabIndex = 5
        Me.btnSelectAll.Text = "Sélectionner tout"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnDeselectAll
        '
        Me.btnDeselectAll.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnDeselectAll.Location = New System.Drawing.Point(127, 312)
        Me.btnDeselectAll.Name = "btnDeselectAll"
        Me.btnDeselectAll.Size = New System.Drawing.Size(117, 21)
        Me.btnDeselectAll.TabIndex = 6
        Me.btnDeselectAll.Text = "Désélectionner tout"
        Me.btnDeselectAll.UseVisualStyleBackColor = True
        '
        'Attachement
        '
        Me.AcceptButton = Me.Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(446, 342)
        Me.Controls.Add(Me.btnDeselectAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.AttachmentList)
        Me.Controls.Add(Me.Ok)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.AttachementTitle)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Attachement"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attachement"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AttachementTitle As System.Windows.Forms.Label
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Ok As System.Windows.Forms.Button
    Friend WithEvents AttachmentList As System.Windows.Forms.ListView
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnDeselectAll As System.Windows.Forms.Button
End Class
