Namespace PurchaseOrderCreation
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActionEditor
    Inherits Tordezo.Core.Actions.ActionEditor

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
        Me.Label1 = New System.Windows.Forms.Label
        Me.warehouseEmail = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.supplierID = New System.Windows.Forms.TextBox
        Me.picTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Size = New System.Drawing.Size(383, 27)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(513, 15)
        '
        'linDarkTop
        '
        Me.linDarkTop.Size = New System.Drawing.Size(595, 1)
        '
        'picTitle
        '
        Me.picTitle.Size = New System.Drawing.Size(394, 45)
        '
        'actionName
        '
        Me.actionName.Location = New System.Drawing.Point(104, 53)
        Me.actionName.Size = New System.Drawing.Size(285, 21)
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(231, 159)
        Me.OK.TabIndex = 3
        '
        'cancel
        '
        Me.cancel.Location = New System.Drawing.Point(312, 159)
        Me.cancel.TabIndex = 4
        '
        'Line1
        '
        Me.Line1.Location = New System.Drawing.Point(4, 154)
        Me.Line1.Size = New System.Drawing.Size(385, 1)
        '
        'Line2
        '
        Me.Line2.Location = New System.Drawing.Point(4, 155)
        Me.Line2.Size = New System.Drawing.Size(385, 1)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Warehouse  E-mail:"
        '
        'warehouseEmail
        '
        Me.warehouseEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.warehouseEmail.Location = New System.Drawing.Point(104, 117)
        Me.warehouseEmail.Name = "warehouseEmail"
        Me.warehouseEmail.Size = New System.Drawing.Size(285, 21)
        Me.warehouseEmail.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Supplier:"
        '
        'supplierID
        '
        Me.supplierID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.supplierID.Location = New System.Drawing.Point(104, 86)
        Me.supplierID.Name = "supplierID"
        Me.supplierID.Size = New System.Drawing.Size(285, 21)
        Me.supplierID.TabIndex = 1
        '
        'ActionEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(394, 186)
        Me.Controls.Add(Me.supplierID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.warehouseEmail)
        Me.Controls.Add(Me.Label1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ActionEditor"
        Me.Text = " "
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.warehouseEmail, 0)
        Me.Controls.SetChildIndex(Me.actionName, 0)
        Me.Controls.SetChildIndex(Me.lblActionName, 0)
        Me.Controls.SetChildIndex(Me.Line2, 0)
        Me.Controls.SetChildIndex(Me.Line1, 0)
        Me.Controls.SetChildIndex(Me.cancel, 0)
        Me.Controls.SetChildIndex(Me.OK, 0)
        Me.Controls.SetChildIndex(Me.picTitle, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.supplierID, 0)
        Me.picTitle.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents warehouseEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents supplierID As System.Windows.Forms.TextBox
End Class
End Namespace
