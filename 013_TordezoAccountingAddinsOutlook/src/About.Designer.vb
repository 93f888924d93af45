<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.ProjectName = New System.Windows.Forms.Label
        Me.CaptionConnection = New System.Windows.Forms.Label
        Me.CaptionVersion = New System.Windows.Forms.Label
        Me.Version = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ProjectName
        '
        Me.ProjectName.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProjectName.Location = New System.Drawing.Point(12, 9)
        Me.ProjectName.Name = "ProjectName"
        Me.ProjectName.Size = New System.Drawing.Size(238, 45)
        Me.ProjectName.TabIndex = 1
        Me.ProjectName.Text = "Comptabilité Tordezo"
        Me.ProjectName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CaptionConnection
        '
        Me.CaptionConnection.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionConnection.Location = New System.Drawing.Point(12, 80)
        Me.CaptionConnection.Name = "CaptionConnection"
        Me.CaptionConnection.Size = New System.Drawing.Size(118, 23)
        Me.CaptionConnection.TabIndex = 2
        Me.CaptionConnection.Text = "Connecté à :"
        '
        'CaptionVersion
        '
        Me.CaptionVersion.AutoSize = True
        Me.CaptionVersion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaptionVersion.Location = New System.Drawing.Point(13, 57)
        Me.CaptionVersion.Name = "CaptionVersion"
        Me.CaptionVersion.Size = New System.Drawing.Size(117, 16)
        Me.CaptionVersion.TabIndex = 4
        Me.CaptionVersion.Text = "Version du logiciel:"
        '
        'Version
        '
        Me.Version.AutoSize = True
        Me.Version.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.Location = New System.Drawing.Point(136, 57)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(22, 16)
        Me.Version.TabIndex = 5
        Me.Version.Text = "11"
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(257, 108)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.CaptionVersion)
        Me.Controls.Add(Me.CaptionConnection)
        Me.Controls.Add(Me.ProjectName)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProjectName As System.Windows.Forms.Label
    Friend WithEvents CaptionConnection As System.Windows.Forms.Label
    Friend WithEvents CaptionVersion As System.Windows.Forms.Label
    Friend WithEvents Version As System.Windows.Forms.Label
End Class
