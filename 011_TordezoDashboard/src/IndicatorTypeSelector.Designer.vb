Partial Public Class IndicatorTypeSelector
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

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  Friend WithEvents ChartOption As System.Windows.Forms.RadioButton
  Friend WithEvents DataGridOption As System.Windows.Forms.RadioButton
  Friend WithEvents ChartLabel As System.Windows.Forms.Label
  Friend WithEvents DataGridLabel As System.Windows.Forms.Label
  Friend WithEvents HeaderPane As Tordezo.Common.Components.Pane
  Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
  Friend WithEvents TitleLabel As System.Windows.Forms.Label
  Friend WithEvents IconPicture As System.Windows.Forms.PictureBox
  Friend WithEvents FooterPane As Tordezo.Common.Components.Pane
  Public WithEvents OKButton As System.Windows.Forms.Button
  Friend WithEvents CloseButton As System.Windows.Forms.Button
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IndicatorTypeSelector))
    Me.ChartOption = New System.Windows.Forms.RadioButton
    Me.DataGridOption = New System.Windows.Forms.RadioButton
    Me.ChartLabel = New System.Windows.Forms.Label
    Me.DataGridLabel = New System.Windows.Forms.Label
    Me.HeaderPane = New Tordezo.Common.Components.Pane(Me.components)
    Me.DescriptionLabel = New System.Windows.Forms.Label
    Me.TitleLabel = New System.Windows.Forms.Label
    Me.IconPicture = New System.Windows.Forms.PictureBox
    Me.FooterPane = New Tordezo.Common.Components.Pane(Me.components)
    Me.OKButton = New System.Windows.Forms.Button
    Me.CloseButton = New System.Windows.Forms.Button
    Me.HeaderPane.SuspendLayout()
    CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.FooterPane.SuspendLayout()
    Me.SuspendLayout()
    '
    'ChartOption
    '
    Me.ChartOption.Checked = True
    Me.ChartOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ChartOption.Location = New System.Drawing.Point(8, 88)
    Me.ChartOption.Name = "ChartOption"
    Me.ChartOption.Size = New System.Drawing.Size(136, 16)
    Me.ChartOption.TabIndex = 0
    Me.ChartOption.TabStop = True
    Me.ChartOption.Tag = "lng=129"
    Me.ChartOption.Text = "C&hart"
    '
    'DataGridOption
    '
    Me.DataGridOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DataGridOption.Location = New System.Drawing.Point(8, 172)
    Me.DataGridOption.Name = "DataGridOption"
    Me.DataGridOption.Size = New System.Drawing.Size(124, 16)
    Me.DataGridOption.TabIndex = 2
    Me.DataGridOption.Tag = "lng=130"
    Me.DataGridOption.Text = "&Data Grid"
    '
    'ChartLabel
    '
    Me.ChartLabel.Location = New System.Drawing.Point(24, 104)
    Me.ChartLabel.Name = "ChartLabel"
    Me.ChartLabel.Size = New System.Drawing.Size(316, 64)
    Me.ChartLabel.TabIndex = 1
    Me.ChartLabel.Tag = "lng=131"
    Me.ChartLabel.Text = resources.GetString("ChartLabel.Text")
    '
    'DataGridLabel
    '
    Me.DataGridLabel.Location = New System.Drawing.Point(24, 188)
    Me.DataGridLabel.Name = "DataGridLabel"
    Me.DataGridLabel.Size = New System.Drawing.Size(316, 36)
    Me.DataGridLabel.TabIndex = 3
    Me.DataGridLabel.Tag = "lng=132"
    Me.DataGridLabel.Text = "This option create a data grid. A data grid allow to view data directly in  a gri" & _
        "d. You will only have to select a data source."
    '
    'HeaderPane
    '
    Me.HeaderPane.Angle = 45.0!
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
    Me.HeaderPane.Size = New System.Drawing.Size(354, 72)
    Me.HeaderPane.TabIndex = 6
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
    Me.DescriptionLabel.Size = New System.Drawing.Size(260, 32)
    Me.DescriptionLabel.TabIndex = 1
    Me.DescriptionLabel.Tag = "lng=128"
    Me.DescriptionLabel.Text = "Select the type of indicator you want to create in the list bellow. "
    '
    'TitleLabel
    '
    Me.TitleLabel.BackColor = System.Drawing.Color.Transparent
    Me.TitleLabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TitleLabel.Location = New System.Drawing.Point(64, 8)
    Me.TitleLabel.Name = "TitleLabel"
    Me.TitleLabel.Size = New System.Drawing.Size(184, 16)
    Me.TitleLabel.TabIndex = 0
    Me.TitleLabel.Tag = "lng=127"
    Me.TitleLabel.Text = "Indicator Type"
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
    Me.FooterPane.Angle = 90.0!
    Me.FooterPane.BorderSide = System.Windows.Forms.Border3DSide.Top
    Me.FooterPane.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
    Me.FooterPane.Controls.Add(Me.OKButton)
    Me.FooterPane.Controls.Add(Me.CloseButton)
    Me.FooterPane.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.FooterPane.ForeColor = System.Drawing.SystemColors.ControlText
    Me.FooterPane.FromColor = System.Drawing.SystemColors.Control
    Me.FooterPane.Image = Nothing
    Me.FooterPane.Location = New System.Drawing.Point(0, 230)
    Me.FooterPane.Name = "FooterPane"
    Me.FooterPane.Size = New System.Drawing.Size(354, 34)
    Me.FooterPane.TabIndex = 7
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
    Me.OKButton.Location = New System.Drawing.Point(188, 8)
    Me.OKButton.Name = "OKButton"
    Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.OKButton.Size = New System.Drawing.Size(77, 22)
    Me.OKButton.TabIndex = 6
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
    Me.CloseButton.Location = New System.Drawing.Point(272, 8)
    Me.CloseButton.Name = "CloseButton"
    Me.CloseButton.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CloseButton.Size = New System.Drawing.Size(77, 22)
    Me.CloseButton.TabIndex = 7
    Me.CloseButton.Tag = "lng=2"
    Me.CloseButton.Text = "&Cancel"
    Me.CloseButton.UseVisualStyleBackColor = False
    '
    'IndicatorTypeSelector
    '
    Me.AcceptButton = Me.OKButton
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.CancelButton = Me.CloseButton
    Me.ClientSize = New System.Drawing.Size(354, 264)
    Me.Controls.Add(Me.FooterPane)
    Me.Controls.Add(Me.HeaderPane)
    Me.Controls.Add(Me.DataGridLabel)
    Me.Controls.Add(Me.ChartLabel)
    Me.Controls.Add(Me.DataGridOption)
    Me.Controls.Add(Me.ChartOption)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "IndicatorTypeSelector"
    Me.ShowInTaskbar = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Tag = "lng=127"
    Me.Text = "Indicator Type"
    Me.HeaderPane.ResumeLayout(False)
    Me.HeaderPane.PerformLayout()
    CType(Me.IconPicture, System.ComponentModel.ISupportInitialize).EndInit()
    Me.FooterPane.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
