Namespace AssemblyCreation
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
        Me.itemID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.AdjustQuantityWithDemandForecast = New System.Windows.Forms.CheckBox
        Me.picTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Size = New System.Drawing.Size(381, 27)
        '
        'lblTitle
        '
        Me.lblTitle.Size = New System.Drawing.Size(381, 15)
        '
        'linDarkTop
        '
        Me.linDarkTop.Size = New System.Drawing.Size(463, 1)
        '
        'picTitle
        '
        Me.picTitle.Size = New System.Drawing.Size(394, 45)
        '
        'actionName
        '
        Me.actionName.Size = New System.Drawing.Size(285, 21)
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(231, 133)
        Me.OK.TabIndex = 2
        '
        'cancel
        '
        Me.cancel.Location = New System.Drawing.Point(312, 133)
        Me.cancel.TabIndex = 3
        '
        'Line1
        '
        Me.Line1.Location = New System.Drawing.Point(4, 128)
        Me.Line1.Size = New System.Drawing.Size(385, 1)
        '
        'Line2
        '
        Me.Line2.Location = New System.Drawing.Point(4, 129)
        Me.Line2.Size = New System.Drawing.Size(385, 1)
        '
        'itemID
        '
        Me.itemID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.itemID.Location = New System.Drawing.Point(104, 79)
        Me.itemID.Name = "itemID"
        Me.itemID.Size = New System.Drawing.Size(285, 21)
        Me.itemID.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Item:"
        '
        'AdjustQuantityWithDemandForecast
        '
        Me.AdjustQuantityWithDemandForecast.AutoSize = True
        Me.AdjustQuantityWithDemandForecast.Location = New System.Drawing.Point(7, 108)
        Me.AdjustQuantityWithDemandForecast.Name = "AdjustQuantityWithDemandForecast"
        Me.AdjustQuantityWithDemandForecast.Size = New System.Drawing.Size(222, 17)
        Me.AdjustQuantityWithDemandForecast.TabIndex = 12
        Me.AdjustQuantityWithDemandForecast.Text = "Build quantity based on demand forecast"
        Me.AdjustQuantityWithDemandForecast.UseVisualStyleBackColor = True
        '
        'ActionEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(394, 160)
        Me.Controls.Add(Me.AdjustQuantityWithDemandForecast)
        Me.Controls.Add(Me.itemID)
        Me.Controls.Add(Me.Label2)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ActionEditor"
        Me.Controls.SetChildIndex(Me.lblActionName, 0)
        Me.Controls.SetChildIndex(Me.Line2, 0)
        Me.Controls.SetChildIndex(Me.Line1, 0)
        Me.Controls.SetChildIndex(Me.cancel, 0)
        Me.Controls.SetChildIndex(Me.OK, 0)
        Me.Controls.SetChildIndex(Me.actionName, 0)
        Me.Controls.SetChildIndex(Me.picTitle, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.itemID, 0)
        Me.Controls.SetChildIndex(Me.AdjustQuantityWithDemandForecast, 0)
        Me.picTitle.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents itemID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AdjustQuantityWithDemandForecast As System.Windows.Forms.CheckBox

End Class
End Namespace
