Partial Class NotificationPopup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CloseLink As System.Windows.Forms.LinkLabel
    Friend WithEvents MessagePane As Tordezo.Common.Components.Pane
    Friend WithEvents TitleLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DescriptionLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AcceptLink As System.Windows.Forms.LinkLabel
    Friend WithEvents NotificationPicture As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NotificationPopup))
        Me.MessagePane = New Tordezo.Common.Components.Pane(Me.components)
        Me.AcceptLink = New System.Windows.Forms.LinkLabel
        Me.CloseLink = New System.Windows.Forms.LinkLabel
        Me.DescriptionLink = New System.Windows.Forms.LinkLabel
        Me.TitleLink = New System.Windows.Forms.LinkLabel
        Me.NotificationPicture = New System.Windows.Forms.PictureBox
        Me.MessagePane.SuspendLayout()
        CType(Me.NotificationPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MessagePane
        '
        Me.MessagePane.Angle = 45.0!
        Me.MessagePane.BackColor = System.Drawing.SystemColors.Control
        Me.MessagePane.BorderSide = System.Windows.Forms.Border3DSide.All
        Me.MessagePane.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.MessagePane.Controls.Add(Me.AcceptLink)
        Me.MessagePane.Controls.Add(Me.CloseLink)
        Me.MessagePane.Controls.Add(Me.DescriptionLink)
        Me.MessagePane.Controls.Add(Me.TitleLink)
        Me.MessagePane.Controls.Add(Me.NotificationPicture)
        Me.MessagePane.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MessagePane.FromColor = System.Drawing.Color.Orange
        Me.MessagePane.Image = Nothing
        Me.MessagePane.Location = New System.Drawing.Point(0, 0)
        Me.MessagePane.Name = "MessagePane"
        Me.MessagePane.Size = New System.Drawing.Size(264, 80)
        Me.MessagePane.TabIndex = 12
        Me.MessagePane.ToColor = System.Drawing.Color.Moccasin
        Me.MessagePane.UseBorderStyle = False
        Me.MessagePane.UseCustomBorder = True
        Me.MessagePane.UseCustomColors = False
        Me.MessagePane.UseFrameBorder = True
        '
        'AcceptLink
        '
        Me.AcceptLink.AutoSize = True
        Me.AcceptLink.BackColor = System.Drawing.Color.Transparent
        Me.AcceptLink.LinkColor = System.Drawing.Color.Blue
        Me.AcceptLink.Location = New System.Drawing.Point(160, 59)
        Me.AcceptLink.Name = "AcceptLink"
        Me.AcceptLink.Size = New System.Drawing.Size(50, 13)
        Me.AcceptLink.TabIndex = 12
        Me.AcceptLink.TabStop = True
        Me.AcceptLink.Tag = "lng=46;"
        Me.AcceptLink.Text = "Accepter"
        Me.AcceptLink.Visible = False
        '
        'CloseLink
        '
        Me.CloseLink.AutoSize = True
        Me.CloseLink.BackColor = System.Drawing.Color.Transparent
        Me.CloseLink.LinkColor = System.Drawing.Color.Blue
        Me.CloseLink.Location = New System.Drawing.Point(216, 59)
        Me.CloseLink.Name = "CloseLink"
        Me.CloseLink.Size = New System.Drawing.Size(44, 13)
        Me.CloseLink.TabIndex = 0
        Me.CloseLink.TabStop = True
        Me.CloseLink.Tag = "lng=46;"
        Me.CloseLink.Text = "Refuser"
        '
        'DescriptionLink
        '
        Me.DescriptionLink.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLink.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DescriptionLink.LinkColor = System.Drawing.Color.Black
        Me.DescriptionLink.Location = New System.Drawing.Point(64, 24)
        Me.DescriptionLink.Name = "DescriptionLink"
        Me.DescriptionLink.Size = New System.Drawing.Size(192, 32)
        Me.DescriptionLink.TabIndex = 2
        Me.DescriptionLink.TabStop = True
        Me.DescriptionLink.Text = "You have 2 unread messages from Jane Sample"
        '
        'TitleLink
        '
        Me.TitleLink.BackColor = System.Drawing.Color.Transparent
        Me.TitleLink.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.TitleLink.LinkColor = System.Drawing.Color.Black
        Me.TitleLink.Location = New System.Drawing.Point(64, 8)
        Me.TitleLink.Name = "TitleLink"
        Me.TitleLink.Size = New System.Drawing.Size(192, 16)
        Me.TitleLink.TabIndex = 1
        Me.TitleLink.TabStop = True
        Me.TitleLink.Text = "Unread Messages"
        '
        'NotificationPicture
        '
        Me.NotificationPicture.BackColor = System.Drawing.Color.Transparent
        Me.NotificationPicture.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NotificationPicture.Image = CType(resources.GetObject("NotificationPicture.Image"), System.Drawing.Image)
        Me.NotificationPicture.Location = New System.Drawing.Point(8, 16)
        Me.NotificationPicture.Name = "NotificationPicture"
        Me.NotificationPicture.Size = New System.Drawing.Size(48, 48)
        Me.NotificationPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.NotificationPicture.TabIndex = 11
        Me.NotificationPicture.TabStop = False
        '
        'NotificationPopup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(264, 80)
        Me.ControlBox = False
        Me.Controls.Add(Me.MessagePane)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NotificationPopup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.MessagePane.ResumeLayout(False)
        Me.MessagePane.PerformLayout()
        CType(Me.NotificationPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
