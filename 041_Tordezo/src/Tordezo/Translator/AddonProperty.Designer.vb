Namespace Tordezo.Translator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddonProperty
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend DescriptionEditBox As System.Windows.Forms.TextBox
    Friend DetailedDescriptionHeaderPane As Tordezo.Common.Components.Pane
    Friend DetailedDescriptionHeaderLabel As System.Windows.Forms.Label
    Friend DescriptionLabel As System.Windows.Forms.Label
    Friend UrlEditBox As System.Windows.Forms.TextBox
    Friend AuthorEditBox As System.Windows.Forms.TextBox
    Friend AbstractEditBox As System.Windows.Forms.TextBox
    Friend LanguageComboBox As System.Windows.Forms.ComboBox
    Friend NameEditBox As System.Windows.Forms.TextBox
    Friend PropertiesCancelButton As System.Windows.Forms.Button
    Friend PropertiesAcceptButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PropertiesPanel As System.Windows.Forms.Panel
        Dim DeveloperHeaderPane As Tordezo.Common.Components.Pane
        Dim DeveloperHeaderLabel As System.Windows.Forms.Label
        Dim UrlLabel As System.Windows.Forms.Label
        Dim AuthorLabel As System.Windows.Forms.Label
        Dim LanguageLabel As System.Windows.Forms.Label
        Dim DetailsHeaderPane As Tordezo.Common.Components.Pane
        Dim DetailsHeaderLabel As System.Windows.Forms.Label
        Dim AbstractLabel As System.Windows.Forms.Label
        Dim NameLabel As System.Windows.Forms.Label
        Me.PropertiesCancelButton = New System.Windows.Forms.Button()
        Me.PropertiesAcceptButton = New System.Windows.Forms.Button()
        Me.DescriptionEditBox = New System.Windows.Forms.TextBox()
        Me.DetailedDescriptionHeaderPane = New Tordezo.Common.Components.Pane(Me.components)
        Me.DetailedDescriptionHeaderLabel = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.UrlEditBox = New System.Windows.Forms.TextBox()
        Me.AuthorEditBox = New System.Windows.Forms.TextBox()
        Me.AbstractEditBox = New System.Windows.Forms.TextBox()
        Me.LanguageComboBox = New System.Windows.Forms.ComboBox()
        Me.NameEditBox = New System.Windows.Forms.TextBox()
        PropertiesPanel = New System.Windows.Forms.Panel()
        DeveloperHeaderPane = New Tordezo.Common.Components.Pane(Me.components)
        DeveloperHeaderLabel = New System.Windows.Forms.Label()
        UrlLabel = New System.Windows.Forms.Label()
        AuthorLabel = New System.Windows.Forms.Label()
        LanguageLabel = New System.Windows.Forms.Label()
        DetailsHeaderPane = New Tordezo.Common.Components.Pane(Me.components)
        DetailsHeaderLabel = New System.Windows.Forms.Label()
        AbstractLabel = New System.Windows.Forms.Label()
        NameLabel = New System.Windows.Forms.Label()
        PropertiesPanel.SuspendLayout()
        Me.DetailedDescriptionHeaderPane.SuspendLayout()
        DeveloperHeaderPane.SuspendLayout()
        DetailsHeaderPane.SuspendLayout()
        Me.SuspendLayout()
        '
        'PropertiesPanel
        '
        PropertiesPanel.Controls.Add(Me.PropertiesCancelButton)
        PropertiesPanel.Controls.Add(Me.PropertiesAcceptButton)
        PropertiesPanel.Controls.Add(Me.DescriptionEditBox)
        PropertiesPanel.Controls.Add(Me.DetailedDescriptionHeaderPane)
        PropertiesPanel.Controls.Add(Me.DescriptionLabel)
        PropertiesPanel.Controls.Add(DeveloperHeaderPane)
        PropertiesPanel.Controls.Add(Me.UrlEditBox)
        PropertiesPanel.Controls.Add(Me.AuthorEditBox)
        PropertiesPanel.Controls.Add(UrlLabel)
        PropertiesPanel.Controls.Add(AuthorLabel)
        PropertiesPanel.Controls.Add(DetailsHeaderPane)
        PropertiesPanel.Controls.Add(Me.AbstractEditBox)
        PropertiesPanel.Controls.Add(Me.LanguageComboBox)
        PropertiesPanel.Controls.Add(Me.NameEditBox)
        PropertiesPanel.Controls.Add(LanguageLabel)
        PropertiesPanel.Controls.Add(AbstractLabel)
        PropertiesPanel.Controls.Add(NameLabel)
        PropertiesPanel.Dock = System.Windows.Forms.DockStyle.Fill
        PropertiesPanel.Location = New System.Drawing.Point(0, 0)
        PropertiesPanel.Name = "PropertiesPanel"
        PropertiesPanel.Size = New System.Drawing.Size(493, 413)
        PropertiesPanel.TabIndex = 0
        PropertiesPanel.Tag = ""
        PropertiesPanel.Text = "Properties"
        '
        'PropertiesCancelButton
        '
        Me.PropertiesCancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PropertiesCancelButton.Location = New System.Drawing.Point(409, 377)
        Me.PropertiesCancelButton.Name = "PropertiesCancelButton"
        Me.PropertiesCancelButton.Size = New System.Drawing.Size(75, 23)
        Me.PropertiesCancelButton.TabIndex = 7
        Me.PropertiesCancelButton.Tag = "Lng=2"
        Me.PropertiesCancelButton.Text = "Cancel"
        Me.PropertiesCancelButton.UseVisualStyleBackColor = True
        AddHandler Me.PropertiesCancelButton.Click, AddressOf Me.HandlerPropertiesCancelButtonClick
        '
        'PropertiesAcceptButton
        '
        Me.PropertiesAcceptButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PropertiesAcceptButton.Location = New System.Drawing.Point(328, 377)
        Me.PropertiesAcceptButton.Name = "PropertiesAcceptButton"
        Me.PropertiesAcceptButton.Size = New System.Drawing.Size(75, 23)
        Me.PropertiesAcceptButton.TabIndex = 6
        Me.PropertiesAcceptButton.Tag = "Lng=1"
        Me.PropertiesAcceptButton.Text = "Accept"
        Me.PropertiesAcceptButton.UseVisualStyleBackColor = True
        AddHandler Me.PropertiesAcceptButton.Click, AddressOf Me.HandlePropertiesAcceptButtonClick
        '
        'DescriptionEditBox
        '
        Me.DescriptionEditBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionEditBox.Location = New System.Drawing.Point(108, 225)
        Me.DescriptionEditBox.Multiline = True
        Me.DescriptionEditBox.Name = "DescriptionEditBox"
        Me.DescriptionEditBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionEditBox.Size = New System.Drawing.Size(376, 146)
        Me.DescriptionEditBox.TabIndex = 5
        '
        'DetailedDescriptionHeaderPane
        '
        Me.DetailedDescriptionHeaderPane.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailedDescriptionHeaderPane.Angle = 90.0!
        Me.DetailedDescriptionHeaderPane.BorderSide = System.Windows.Forms.Border3DSide.All
        Me.DetailedDescriptionHeaderPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.DetailedDescriptionHeaderPane.Controls.Add(Me.DetailedDescriptionHeaderLabel)
        Me.DetailedDescriptionHeaderPane.FromColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.DetailedDescriptionHeaderPane.Image = Nothing
        Me.DetailedDescriptionHeaderPane.Location = New System.Drawing.Point(11, 194)
        Me.DetailedDescriptionHeaderPane.Name = "DetailedDescriptionHeaderPane"
        Me.DetailedDescriptionHeaderPane.Size = New System.Drawing.Size(473, 20)
        Me.DetailedDescriptionHeaderPane.TabIndex = 0
        Me.DetailedDescriptionHeaderPane.ToColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(76, Byte), Integer))
        Me.DetailedDescriptionHeaderPane.UseBorderStyle = False
        Me.DetailedDescriptionHeaderPane.UseCustomBorder = False
        Me.DetailedDescriptionHeaderPane.UseCustomColors = True
        Me.DetailedDescriptionHeaderPane.UseFrameBorder = True
        '
        'DetailedDescriptionHeaderLabel
        '
        Me.DetailedDescriptionHeaderLabel.AutoSize = True
        Me.DetailedDescriptionHeaderLabel.BackColor = System.Drawing.Color.Transparent
        Me.DetailedDescriptionHeaderLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailedDescriptionHeaderLabel.Location = New System.Drawing.Point(3, 4)
        Me.DetailedDescriptionHeaderLabel.Name = "DetailedDescriptionHeaderLabel"
        Me.DetailedDescriptionHeaderLabel.Size = New System.Drawing.Size(121, 13)
        Me.DetailedDescriptionHeaderLabel.TabIndex = 0
        Me.DetailedDescriptionHeaderLabel.Tag = "lng=625"
        Me.DetailedDescriptionHeaderLabel.Text = "Detailed Description"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.Location = New System.Drawing.Point(14, 225)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(60, 13)
        Me.DescriptionLabel.TabIndex = 0
        Me.DescriptionLabel.Tag = "lng=626"
        Me.DescriptionLabel.Text = "Description"
        '
        'DeveloperHeaderPane
        '
        DeveloperHeaderPane.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DeveloperHeaderPane.Angle = 90.0!
        DeveloperHeaderPane.BorderSide = System.Windows.Forms.Border3DSide.All
        DeveloperHeaderPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        DeveloperHeaderPane.Controls.Add(DeveloperHeaderLabel)
        DeveloperHeaderPane.FromColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(154, Byte), Integer))
        DeveloperHeaderPane.Image = Nothing
        DeveloperHeaderPane.Location = New System.Drawing.Point(11, 114)
        DeveloperHeaderPane.Name = "DeveloperHeaderPane"
        DeveloperHeaderPane.Size = New System.Drawing.Size(473, 20)
        DeveloperHeaderPane.TabIndex = 0
        DeveloperHeaderPane.ToColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(76, Byte), Integer))
        DeveloperHeaderPane.UseBorderStyle = False
        DeveloperHeaderPane.UseCustomBorder = False
        DeveloperHeaderPane.UseCustomColors = True
        DeveloperHeaderPane.UseFrameBorder = True
        '
        'DeveloperHeaderLabel
        '
        DeveloperHeaderLabel.AutoSize = True
        DeveloperHeaderLabel.BackColor = System.Drawing.Color.Transparent
        DeveloperHeaderLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DeveloperHeaderLabel.Location = New System.Drawing.Point(3, 4)
        DeveloperHeaderLabel.Name = "DeveloperHeaderLabel"
        DeveloperHeaderLabel.Size = New System.Drawing.Size(65, 13)
        DeveloperHeaderLabel.TabIndex = 0
        DeveloperHeaderLabel.Tag = "lng=622"
        DeveloperHeaderLabel.Text = "Developer"
        '
        'UrlEditBox
        '
        Me.UrlEditBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UrlEditBox.Location = New System.Drawing.Point(108, 163)
        Me.UrlEditBox.Name = "UrlEditBox"
        Me.UrlEditBox.Size = New System.Drawing.Size(376, 20)
        Me.UrlEditBox.TabIndex = 4
        '
        'AuthorEditBox
        '
        Me.AuthorEditBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AuthorEditBox.Location = New System.Drawing.Point(108, 140)
        Me.AuthorEditBox.Name = "AuthorEditBox"
        Me.AuthorEditBox.Size = New System.Drawing.Size(376, 20)
        Me.AuthorEditBox.TabIndex = 3
        '
        'UrlLabel
        '
        UrlLabel.AutoSize = True
        UrlLabel.BackColor = System.Drawing.Color.Transparent
        UrlLabel.Location = New System.Drawing.Point(14, 166)
        UrlLabel.Name = "UrlLabel"
        UrlLabel.Size = New System.Drawing.Size(46, 13)
        UrlLabel.TabIndex = 0
        UrlLabel.Tag = "lng=624"
        UrlLabel.Text = "Website"
        '
        'AuthorLabel
        '
        AuthorLabel.AutoSize = True
        AuthorLabel.BackColor = System.Drawing.Color.Transparent
        AuthorLabel.Location = New System.Drawing.Point(14, 143)
        AuthorLabel.Name = "AuthorLabel"
        AuthorLabel.Size = New System.Drawing.Size(38, 13)
        AuthorLabel.TabIndex = 0
        AuthorLabel.Tag = "lng=623"
        AuthorLabel.Text = "Author"
        '
        'DetailsHeaderPane
        '
        DetailsHeaderPane.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DetailsHeaderPane.Angle = 90.0!
        DetailsHeaderPane.BorderSide = System.Windows.Forms.Border3DSide.All
        DetailsHeaderPane.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        DetailsHeaderPane.Controls.Add(DetailsHeaderLabel)
        DetailsHeaderPane.FromColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(154, Byte), Integer))
        DetailsHeaderPane.Image = Nothing
        DetailsHeaderPane.Location = New System.Drawing.Point(11, 10)
        DetailsHeaderPane.Name = "DetailsHeaderPane"
        DetailsHeaderPane.Size = New System.Drawing.Size(473, 20)
        DetailsHeaderPane.TabIndex = 0
        DetailsHeaderPane.ToColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(76, Byte), Integer))
        DetailsHeaderPane.UseBorderStyle = False
        DetailsHeaderPane.UseCustomBorder = False
        DetailsHeaderPane.UseCustomColors = True
        DetailsHeaderPane.UseFrameBorder = True
        '
        'DetailsHeaderLabel
        '
        DetailsHeaderLabel.AutoSize = True
        DetailsHeaderLabel.BackColor = System.Drawing.Color.Transparent
        DetailsHeaderLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DetailsHeaderLabel.Location = New System.Drawing.Point(3, 4)
        DetailsHeaderLabel.Name = "DetailsHeaderLabel"
        DetailsHeaderLabel.Size = New System.Drawing.Size(90, 13)
        DetailsHeaderLabel.TabIndex = 0
        DetailsHeaderLabel.Tag = "lng=619"
        DetailsHeaderLabel.Text = "Add-on Details"
        '
        'AbstractEditBox
        '
        Me.AbstractEditBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AbstractEditBox.Location = New System.Drawing.Point(108, 59)
        Me.AbstractEditBox.Name = "AbstractEditBox"
        Me.AbstractEditBox.Size = New System.Drawing.Size(376, 20)
        Me.AbstractEditBox.TabIndex = 1
        '
        'LanguageComboBox
        '
        Me.LanguageComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LanguageComboBox.Location = New System.Drawing.Point(108, 82)
        Me.LanguageComboBox.Name = "LanguageComboBox"
        Me.LanguageComboBox.Size = New System.Drawing.Size(376, 21)
        Me.LanguageComboBox.TabIndex = 2
        '
        'NameEditBox
        '
        Me.NameEditBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NameEditBox.Location = New System.Drawing.Point(108, 36)
        Me.NameEditBox.Name = "NameEditBox"
        Me.NameEditBox.Size = New System.Drawing.Size(376, 20)
        Me.NameEditBox.TabIndex = 0
        '
        'LanguageLabel
        '
        LanguageLabel.AutoSize = True
        LanguageLabel.BackColor = System.Drawing.Color.Transparent
        LanguageLabel.Location = New System.Drawing.Point(14, 86)
        LanguageLabel.Name = "LanguageLabel"
        LanguageLabel.Size = New System.Drawing.Size(55, 13)
        LanguageLabel.TabIndex = 0
        LanguageLabel.Tag = "lng=621"
        LanguageLabel.Text = "Language"
        '
        'AbstractLabel
        '
        AbstractLabel.AutoSize = True
        AbstractLabel.BackColor = System.Drawing.Color.Transparent
        AbstractLabel.Location = New System.Drawing.Point(14, 62)
        AbstractLabel.Name = "AbstractLabel"
        AbstractLabel.Size = New System.Drawing.Size(46, 13)
        AbstractLabel.TabIndex = 0
        AbstractLabel.Tag = "lng=620;"
        AbstractLabel.Text = "Résumé"
        '
        'NameLabel
        '
        NameLabel.AutoSize = True
        NameLabel.BackColor = System.Drawing.Color.Transparent
        NameLabel.Location = New System.Drawing.Point(14, 39)
        NameLabel.Name = "NameLabel"
        NameLabel.Size = New System.Drawing.Size(35, 13)
        NameLabel.TabIndex = 0
        NameLabel.Tag = "lng=137;"
        NameLabel.Text = "Name"
        '
        'AddonProperty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 413)
        Me.Controls.Add(PropertiesPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(499, 445)
        Me.Name = "AddonProperty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "lng=1136"
        Me.Text = "AddonProperty"
        AddHandler Me.Click, AddressOf Me.HandleAddonPropertyLoad
        AddHandler Me.RefreshLanguageEvent, AddressOf Me.HandleRefreshLanguageEvent
        AddHandler Me.Load, AddressOf Me.HandleAddonPropertyLoad
        PropertiesPanel.ResumeLayout(False)
        PropertiesPanel.PerformLayout()
        Me.DetailedDescriptionHeaderPane.ResumeLayout(False)
        Me.DetailedDescriptionHeaderPane.PerformLayout()
        DeveloperHeaderPane.ResumeLayout(False)
        DeveloperHeaderPane.PerformLayout()
        DetailsHeaderPane.ResumeLayout(False)
        DetailsHeaderPane.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
