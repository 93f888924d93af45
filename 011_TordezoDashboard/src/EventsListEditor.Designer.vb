Partial Class EventsListEditor
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents HeaderPane As Tordezo.Common.Components.Pane
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents IconPicture As System.Windows.Forms.PictureBox
    Friend WithEvents FooterPane As Tordezo.Common.Components.Pane
    Public WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents EventColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ActionsColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents EventsList As System.Windows.Forms.ListView

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EventsListEditor))
        Me.HeaderPane = New Tordezo.Common.Components.Pane(Me.components)
        Me.DescriptionLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.IconPicture = New System.Windows.Forms.PictureBox
        Me.FooterPane = New Tordezo.Common.Components.Pane(Me.components)
        Me.OKButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.EventsList = New System.Windows.Forms.ListView
        Me.EventColumn = New System.Windows.Forms.ColumnHeader
        Me.ActionsColumn = New System.Windows.Forms.ColumnHeader
        Me.HeaderPane.SuspendLayout()
        CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FooterPane.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPane
        '
        Me.HeaderPane.Angle = 45
        Me.HeaderPane.BorderSide = System.Windows.Forms.Border3DSide.Bottom
        Me.HeaderPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.HeaderPane.Controls.Add(Me.DescriptionLabel)
        Me.HeaderPane.Controls.Add(Me.TitleLabel)
        Me.HeaderPane.Controls.Add(Me.IconPicture)
        Me.HeaderPane.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPane.FromColor = System.Drawing.Color.Blue
        Me.HeaderPane.Image = Nothing
        Me.HeaderPane.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPane.Name = "HeaderPane"
        Me.HeaderPane.Size = New System.Drawing.Size(420, 72)
        Me.HeaderPane.TabIndex = 7
        Me.HeaderPane.ToColor = System.Drawing.Color.White
        Me.HeaderPane.UseBorderStyle = False
        Me.HeaderPane.UseCustomBorder = False
        Me.HeaderPane.UseCustomColors = False
        Me.HeaderPane.UseFrameBorder = True
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.Location = New System.Drawing.Point(64, 32)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(344, 40)
        Me.DescriptionLabel.TabIndex = 1
        Me.DescriptionLabel.Tag = "lng=123"
        Me.DescriptionLabel.Text = "This list displays the events supported by the selected indicator. Double-click o" & _
            "n the event to modify its list of actions."
        '
        'TitleLabel
        '
        Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(64, 8)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(184, 16)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Tag = "lng=122"
        Me.TitleLabel.Text = "Events List"
        '
        'IconPicture
        '
        Me.IconPicture.BackColor = System.Drawing.Color.Transparent
        Me.IconPicture.Image = CType(resources.GetObject("IconPicture.Image"), System.Drawing.Image)
        Me.IconPicture.Location = New System.Drawing.Point(8, 12)
        Me.IconPicture.Name = "IconPicture"
        Me.IconPicture.Size = New System.Drawing.Size(48, 48)
        Me.IconPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconPicture.TabIndex = 7
        Me.IconPicture.TabStop = False
        '
        'FooterPane
        '
        Me.FooterPane.Angle = 90
        Me.FooterPane.BorderSide = System.Windows.Forms.Border3DSide.Top
        Me.FooterPane.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.FooterPane.Controls.Add(Me.OKButton)
        Me.FooterPane.Controls.Add(Me.CloseButton)
        Me.FooterPane.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FooterPane.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FooterPane.FromColor = System.Drawing.SystemColors.Control
        Me.FooterPane.Image = Nothing
        Me.FooterPane.Location = New System.Drawing.Point(0, 384)
        Me.FooterPane.Name = "FooterPane"
        Me.FooterPane.Size = New System.Drawing.Size(420, 34)
        Me.FooterPane.TabIndex = 1
        Me.FooterPane.ToColor = System.Drawing.SystemColors.Control
        Me.FooterPane.UseBorderStyle = False
        Me.FooterPane.UseCustomBorder = False
        Me.FooterPane.UseCustomColors = True
        Me.FooterPane.UseFrameBorder = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(252, 8)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OKButton.Size = New System.Drawing.Size(77, 22)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Tag = "lng=1"
        Me.OKButton.Text = "&OK"
        Me.OKButton.UseVisualStyleBackColor = False
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.Control
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CloseButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CloseButton.Location = New System.Drawing.Point(336, 8)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CloseButton.Size = New System.Drawing.Size(77, 22)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Tag = "lng=2"
        Me.CloseButton.Text = "&Cancel"
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'EventsList
        '
        Me.EventsList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EventsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.EventColumn, Me.ActionsColumn})
        Me.EventsList.FullRowSelect = True
        Me.EventsList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.EventsList.HideSelection = False
        Me.EventsList.Location = New System.Drawing.Point(8, 80)
        Me.EventsList.MultiSelect = False
        Me.EventsList.Name = "EventsList"
        Me.EventsList.Size = New System.Drawing.Size(404, 300)
        Me.EventsList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.EventsList.TabIndex = 0
        Me.EventsList.UseCompatibleStateImageBehavior = False
        Me.EventsList.View = System.Windows.Forms.View.Details
        '
        'EventColumn
        '
        Me.EventColumn.Text = "Event"
        Me.EventColumn.Width = 290
        '
        'ActionsColumn
        '
        Me.ActionsColumn.Text = "Actions"
        Me.ActionsColumn.Width = 90
        '
        'EventsListEditor
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(420, 418)
        Me.Controls.Add(Me.EventsList)
        Me.Controls.Add(Me.FooterPane)
        Me.Controls.Add(Me.HeaderPane)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EventsListEditor"
        Me.ShowInTaskbar = False
        Me.Tag = "lng=122"
        Me.Text = "Events List"
        Me.HeaderPane.ResumeLayout(False)
        Me.HeaderPane.PerformLayout()
        CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FooterPane.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
