Namespace Tordezo.Translator
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Welcome
    Inherits Tordezo.Core.TranslatableForm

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
        Dim Label10 As System.Windows.Forms.Label
        Dim label1 As System.Windows.Forms.Label
        Dim label2 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim label11 As System.Windows.Forms.Label
        Dim label12 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Welcome))
        Me.DatabaseTitle = New System.Windows.Forms.Label()
        Me.CreateDLRPanel = New System.Windows.Forms.Panel()
        Me.label15 = New System.Windows.Forms.Label()
        Me.DLRCultureListBox = New System.Windows.Forms.ListBox()
        Me.PersonalizedCurrentCieRadioButton = New System.Windows.Forms.RadioButton()
        Me.PersonalizedOtherCieRadioButton = New System.Windows.Forms.RadioButton()
        Me.SelectDatabasePanel = New System.Windows.Forms.Panel()
        Me.label17 = New System.Windows.Forms.Label()
        Me.label16 = New System.Windows.Forms.Label()
        Me.ModifyResourcePanel = New System.Windows.Forms.Panel()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.ModifyDLRRadioButton = New System.Windows.Forms.RadioButton()
        Me.ModifyAddonRadionButton = New System.Windows.Forms.RadioButton()
        Me.StartUpTranslationPanel = New System.Windows.Forms.Panel()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.ModifyResourceRadionButton = New System.Windows.Forms.RadioButton()
        Me.CreateResourceRadioButton = New System.Windows.Forms.RadioButton()
        Me.CreateResourcePanel = New System.Windows.Forms.Panel()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label9 = New System.Windows.Forms.Label()
        Me.CreateDLRRadioButton = New System.Windows.Forms.RadioButton()
        Me.CreatePluginRadioButton = New System.Windows.Forms.RadioButton()
        Me.CreateAddonPanel = New System.Windows.Forms.Panel()
        Me.label14 = New System.Windows.Forms.Label()
        Me.label13 = New System.Windows.Forms.Label()
        Me.CreateEmptyAddonRadioButton = New System.Windows.Forms.RadioButton()
        Me.CreateAddonFromCultureRadioButton = New System.Windows.Forms.RadioButton()
        Me.AddonCultureComboBox = New System.Windows.Forms.ComboBox()
        Label10 = New System.Windows.Forms.Label()
        label1 = New System.Windows.Forms.Label()
        label2 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        label11 = New System.Windows.Forms.Label()
        label12 = New System.Windows.Forms.Label()
        Me.CreateDLRPanel.SuspendLayout()
        Me.SelectDatabasePanel.SuspendLayout()
        Me.ModifyResourcePanel.SuspendLayout()
        Me.StartUpTranslationPanel.SuspendLayout()
        Me.CreateResourcePanel.SuspendLayout()
        Me.CreateAddonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label10
        '
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(10, 10)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(535, 37)
        Label10.TabIndex = 21
        Label10.Tag = "Lng=1264"
        Label10.Text = "Veuillez choisir la langue que vous désirez utiliser pour créer votre ressource de langue"
        '
        'label1
        '
        label1.AutoSize = True
        label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label1.Location = New System.Drawing.Point(10, 45)
        label1.Name = "label1"
        label1.Size = New System.Drawing.Size(148, 13)
        label1.TabIndex = 22
        label1.Tag = "Lng=1105"
        label1.Text = "What do you wish to do?"
        '
        'label2
        '
        label2.AutoSize = True
        label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label2.Location = New System.Drawing.Point(10, 10)
        label2.Name = "label2"
        label2.Size = New System.Drawing.Size(148, 13)
        label2.TabIndex = 22
        label2.Tag = "Lng=1105"
        label2.Text = "What do you wish to do?"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(10, 10)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(148, 13)
        Label8.TabIndex = 22
        Label8.Tag = "Lng=1105"
        Label8.Text = "What do you wish to do?"
        '
        'label11
        '
        label11.AutoSize = True
        label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label11.Location = New System.Drawing.Point(10, 10)
        label11.Name = "label11"
        label11.Size = New System.Drawing.Size(148, 13)
        label11.TabIndex = 22
        label11.Tag = "Lng=1105"
        label11.Text = "What do you wish to do?"
        '
        'label12
        '
        label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        label12.Location = New System.Drawing.Point(10, 10)
        label12.Name = "label12"
        label12.Size = New System.Drawing.Size(535, 13)
        label12.TabIndex = 21
        label12.Tag = "Lng=1110"
        label12.Text = "Veuillez choisir la langue que vous désirez utiliser pour créer votre plug-in"
        '
        'DatabaseTitle
        '
        Me.DatabaseTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatabaseTitle.Location = New System.Drawing.Point(10, 10)
        Me.DatabaseTitle.Name = "DatabaseTitle"
        Me.DatabaseTitle.Size = New System.Drawing.Size(533, 31)
        Me.DatabaseTitle.TabIndex = 21
        Me.DatabaseTitle.Tag = ""
        Me.DatabaseTitle.Text = "Vous êtres présentent connection à la compagnie : {0}."
        '
        'CreateDLRPanel
        '
        Me.CreateDLRPanel.Controls.Add(Me.label15)
        Me.CreateDLRPanel.Controls.Add(Me.DLRCultureListBox)
        Me.CreateDLRPanel.Controls.Add(Label10)
        Me.CreateDLRPanel.Location = New System.Drawing.Point(12, 568)
        Me.CreateDLRPanel.Name = "CreateDLRPanel"
        Me.CreateDLRPanel.Size = New System.Drawing.Size(555, 272)
        Me.CreateDLRPanel.TabIndex = 19
        Me.CreateDLRPanel.Visible = False
        '
        'label15
        '
        Me.label15.Location = New System.Drawing.Point(27, 44)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(525, 43)
        Me.label15.TabIndex = 27
        Me.label15.Tag = "Lng=1225"
        Me.label15.Text = resources.GetString("label15.Text")
        '
        'DLRCultureListBox
        '
        Me.DLRCultureListBox.FormattingEnabled = True
        Me.DLRCultureListBox.Location = New System.Drawing.Point(30, 103)
        Me.DLRCultureListBox.Name = "DLRCultureListBox"
        Me.DLRCultureListBox.Size = New System.Drawing.Size(237, 108)
        Me.DLRCultureListBox.TabIndex = 0
        AddHandler Me.DLRCultureListBox.DoubleClick, AddressOf Me.DLRCultureListBox_DoubleClick
        '
        'PersonalizedCurrentCieRadioButton
        '
        Me.PersonalizedCurrentCieRadioButton.Checked = True
        Me.PersonalizedCurrentCieRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonalizedCurrentCieRadioButton.Location = New System.Drawing.Point(30, 69)
        Me.PersonalizedCurrentCieRadioButton.Name = "PersonalizedCurrentCieRadioButton"
        Me.PersonalizedCurrentCieRadioButton.Size = New System.Drawing.Size(516, 18)
        Me.PersonalizedCurrentCieRadioButton.TabIndex = 20
        Me.PersonalizedCurrentCieRadioButton.TabStop = True
        Me.PersonalizedCurrentCieRadioButton.Tag = "Lng=1195"
        Me.PersonalizedCurrentCieRadioButton.Text = "Personnaliser cette compagnie."
        Me.PersonalizedCurrentCieRadioButton.UseVisualStyleBackColor = True
        '
        'PersonalizedOtherCieRadioButton
        '
        Me.PersonalizedOtherCieRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersonalizedOtherCieRadioButton.Location = New System.Drawing.Point(30, 154)
        Me.PersonalizedOtherCieRadioButton.Name = "PersonalizedOtherCieRadioButton"
        Me.PersonalizedOtherCieRadioButton.Size = New System.Drawing.Size(517, 18)
        Me.PersonalizedOtherCieRadioButton.TabIndex = 23
        Me.PersonalizedOtherCieRadioButton.Tag = "Lng=1196"
        Me.PersonalizedOtherCieRadioButton.Text = "Personnaliser une autre compagnie."
        Me.PersonalizedOtherCieRadioButton.UseVisualStyleBackColor = True
        '
        'SelectDatabasePanel
        '
        Me.SelectDatabasePanel.Controls.Add(Me.label17)
        Me.SelectDatabasePanel.Controls.Add(Me.label16)
        Me.SelectDatabasePanel.Controls.Add(Me.PersonalizedOtherCieRadioButton)
        Me.SelectDatabasePanel.Controls.Add(label1)
        Me.SelectDatabasePanel.Controls.Add(Me.DatabaseTitle)
        Me.SelectDatabasePanel.Controls.Add(Me.PersonalizedCurrentCieRadioButton)
        Me.SelectDatabasePanel.Location = New System.Drawing.Point(572, 568)
        Me.SelectDatabasePanel.Name = "SelectDatabasePanel"
        Me.SelectDatabasePanel.Size = New System.Drawing.Size(555, 272)
        Me.SelectDatabasePanel.TabIndex = 30
        Me.SelectDatabasePanel.Visible = False
        '
        'label17
        '
        Me.label17.Location = New System.Drawing.Point(46, 175)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(499, 36)
        Me.label17.TabIndex = 25
        Me.label17.Tag = "Lng=1208"
        Me.label17.Text = "Si vous désirez travailler dans une autre compagnie, cette option vous permettra de choisir cette dernière."
        '
        'label16
        '
        Me.label16.Location = New System.Drawing.Point(46, 90)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(497, 43)
        Me.label16.TabIndex = 24
        Me.label16.Tag = "Lng=1207"
        Me.label16.Text = "Cette option vous permet de travailler dans la compagnie qui est présentement en cours d'utilisation. "
        '
        'ModifyResourcePanel
        '
        Me.ModifyResourcePanel.Controls.Add(Me.label4)
        Me.ModifyResourcePanel.Controls.Add(Me.label3)
        Me.ModifyResourcePanel.Controls.Add(Me.ModifyDLRRadioButton)
        Me.ModifyResourcePanel.Controls.Add(label2)
        Me.ModifyResourcePanel.Controls.Add(Me.ModifyAddonRadionButton)
        Me.ModifyResourcePanel.Location = New System.Drawing.Point(572, 9)
        Me.ModifyResourcePanel.Name = "ModifyResourcePanel"
        Me.ModifyResourcePanel.Size = New System.Drawing.Size(555, 272)
        Me.ModifyResourcePanel.TabIndex = 31
        Me.ModifyResourcePanel.Visible = False
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(46, 51)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(501, 61)
        Me.label4.TabIndex = 25
        Me.label4.Tag = "Lng=1216"
        Me.label4.Text = resources.GetString("label4.Text")
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(46, 147)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(501, 60)
        Me.label3.TabIndex = 24
        Me.label3.Tag = "Lng=1214"
        Me.label3.Text = "Cette option vous permet de modifier un plug-in à partir d'un fichier situé sur votre système.  Pour avoir le droit de modifier un plug-in, vous devez en être le développeur."
        '
        'ModifyDLRRadioButton
        '
        Me.ModifyDLRRadioButton.Checked = True
        Me.ModifyDLRRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModifyDLRRadioButton.Location = New System.Drawing.Point(30, 30)
        Me.ModifyDLRRadioButton.Name = "ModifyDLRRadioButton"
        Me.ModifyDLRRadioButton.Size = New System.Drawing.Size(518, 18)
        Me.ModifyDLRRadioButton.TabIndex = 20
        Me.ModifyDLRRadioButton.TabStop = True
        Me.ModifyDLRRadioButton.Tag = "Lng=1215"
        Me.ModifyDLRRadioButton.Text = "Modifier la langue personnalisée d'une compagnie"
        Me.ModifyDLRRadioButton.UseVisualStyleBackColor = True
        '
        'ModifyAddonRadionButton
        '
        Me.ModifyAddonRadionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModifyAddonRadionButton.Location = New System.Drawing.Point(30, 126)
        Me.ModifyAddonRadionButton.Name = "ModifyAddonRadionButton"
        Me.ModifyAddonRadionButton.Size = New System.Drawing.Size(518, 18)
        Me.ModifyAddonRadionButton.TabIndex = 23
        Me.ModifyAddonRadionButton.Tag = "Lng=1213"
        Me.ModifyAddonRadionButton.Text = "Modifier un plug-in de langue existant"
        Me.ModifyAddonRadionButton.UseVisualStyleBackColor = True
        '
        'StartUpTranslationPanel
        '
        Me.StartUpTranslationPanel.Controls.Add(Me.label6)
        Me.StartUpTranslationPanel.Controls.Add(Me.label5)
        Me.StartUpTranslationPanel.Controls.Add(Me.ModifyResourceRadionButton)
        Me.StartUpTranslationPanel.Controls.Add(Me.CreateResourceRadioButton)
        Me.StartUpTranslationPanel.Controls.Add(Label8)
        Me.StartUpTranslationPanel.Location = New System.Drawing.Point(12, 290)
        Me.StartUpTranslationPanel.Name = "StartUpTranslationPanel"
        Me.StartUpTranslationPanel.Size = New System.Drawing.Size(555, 272)
        Me.StartUpTranslationPanel.TabIndex = 18
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(46, 147)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(497, 42)
        Me.label6.TabIndex = 26
        Me.label6.Tag = "Lng=1220"
        Me.label6.Text = "Cette option vous permet de continuer une langue en cours de traduction ou d'ajuster une langue lors d'un changement de version de votre application Tordezo."
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(46, 51)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(492, 69)
        Me.label5.TabIndex = 25
        Me.label5.Tag = "Lng=1218"
        Me.label5.Text = resources.GetString("label5.Text")
        '
        'ModifyResourceRadionButton
        '
        Me.ModifyResourceRadionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModifyResourceRadionButton.Location = New System.Drawing.Point(30, 126)
        Me.ModifyResourceRadionButton.Name = "ModifyResourceRadionButton"
        Me.ModifyResourceRadionButton.Size = New System.Drawing.Size(516, 18)
        Me.ModifyResourceRadionButton.TabIndex = 24
        Me.ModifyResourceRadionButton.Tag = "Lng=1219"
        Me.ModifyResourceRadionButton.Text = "Modifier une langue existante"
        Me.ModifyResourceRadionButton.UseVisualStyleBackColor = True
        '
        'CreateResourceRadioButton
        '
        Me.CreateResourceRadioButton.Checked = True
        Me.CreateResourceRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateResourceRadioButton.Location = New System.Drawing.Point(30, 30)
        Me.CreateResourceRadioButton.Name = "CreateResourceRadioButton"
        Me.CreateResourceRadioButton.Size = New System.Drawing.Size(516, 18)
        Me.CreateResourceRadioButton.TabIndex = 23
        Me.CreateResourceRadioButton.TabStop = True
        Me.CreateResourceRadioButton.Tag = "Lng=1217"
        Me.CreateResourceRadioButton.Text = "Créer une nouvelle langue"
        Me.CreateResourceRadioButton.UseVisualStyleBackColor = True
        '
        'CreateResourcePanel
        '
        Me.CreateResourcePanel.Controls.Add(Me.label7)
        Me.CreateResourcePanel.Controls.Add(Me.label9)
        Me.CreateResourcePanel.Controls.Add(Me.CreateDLRRadioButton)
        Me.CreateResourcePanel.Controls.Add(label11)
        Me.CreateResourcePanel.Controls.Add(Me.CreatePluginRadioButton)
        Me.CreateResourcePanel.Location = New System.Drawing.Point(12, 9)
        Me.CreateResourcePanel.Name = "CreateResourcePanel"
        Me.CreateResourcePanel.Size = New System.Drawing.Size(555, 272)
        Me.CreateResourcePanel.TabIndex = 32
        Me.CreateResourcePanel.Visible = False
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(46, 51)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(500, 43)
        Me.label7.TabIndex = 25
        Me.label7.Tag = "Lng=1212"
        Me.label7.Text = resources.GetString("label7.Text")
        '
        'label9
        '
        Me.label9.Location = New System.Drawing.Point(46, 147)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(501, 42)
        Me.label9.TabIndex = 24
        Me.label9.Tag = "Lng=1210"
        Me.label9.Text = "Cette option vous permet de créer un plug-in de langue pour votre application.  Cchoisissez cette option si vous désirez publier votre langue sur Internet."
        '
        'CreateDLRRadioButton
        '
        Me.CreateDLRRadioButton.Checked = True
        Me.CreateDLRRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateDLRRadioButton.Location = New System.Drawing.Point(30, 30)
        Me.CreateDLRRadioButton.Name = "CreateDLRRadioButton"
        Me.CreateDLRRadioButton.Size = New System.Drawing.Size(516, 18)
        Me.CreateDLRRadioButton.TabIndex = 20
        Me.CreateDLRRadioButton.TabStop = True
        Me.CreateDLRRadioButton.Tag = "Lng=1211"
        Me.CreateDLRRadioButton.Text = "Personnaliser la langue d'une compagnie"
        Me.CreateDLRRadioButton.UseVisualStyleBackColor = True
        '
        'CreatePluginRadioButton
        '
        Me.CreatePluginRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreatePluginRadioButton.Location = New System.Drawing.Point(30, 126)
        Me.CreatePluginRadioButton.Name = "CreatePluginRadioButton"
        Me.CreatePluginRadioButton.Size = New System.Drawing.Size(516, 18)
        Me.CreatePluginRadioButton.TabIndex = 23
        Me.CreatePluginRadioButton.Tag = "Lng=1209"
        Me.CreatePluginRadioButton.Text = "Créer un plug-in de langue"
        Me.CreatePluginRadioButton.UseVisualStyleBackColor = True
        '
        'CreateAddonPanel
        '
        Me.CreateAddonPanel.Controls.Add(Me.label14)
        Me.CreateAddonPanel.Controls.Add(Me.label13)
        Me.CreateAddonPanel.Controls.Add(Me.CreateEmptyAddonRadioButton)
        Me.CreateAddonPanel.Controls.Add(Me.CreateAddonFromCultureRadioButton)
        Me.CreateAddonPanel.Controls.Add(Me.AddonCultureComboBox)
        Me.CreateAddonPanel.Controls.Add(label12)
        Me.CreateAddonPanel.Location = New System.Drawing.Point(572, 290)
        Me.CreateAddonPanel.Name = "CreateAddonPanel"
        Me.CreateAddonPanel.Size = New System.Drawing.Size(555, 272)
        Me.CreateAddonPanel.TabIndex = 33
        Me.CreateAddonPanel.Visible = False
        '
        'label14
        '
        Me.label14.Location = New System.Drawing.Point(46, 147)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(497, 42)
        Me.label14.TabIndex = 26
        Me.label14.Tag = "Lng=1224"
        Me.label14.Text = "Cette option vous permet de baser votre plug-in sur une langue existante.  Ceci a comme effet de copier les traductions existantes dans la langue source dans votre nouveau plug-in."
        '
        'label13
        '
        Me.label13.Location = New System.Drawing.Point(46, 51)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(497, 43)
        Me.label13.TabIndex = 25
        Me.label13.Tag = "Lng=1222"
        Me.label13.Text = resources.GetString("label13.Text")
        '
        'CreateEmptyAddonRadioButton
        '
        Me.CreateEmptyAddonRadioButton.Checked = True
        Me.CreateEmptyAddonRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateEmptyAddonRadioButton.Location = New System.Drawing.Point(30, 30)
        Me.CreateEmptyAddonRadioButton.Name = "CreateEmptyAddonRadioButton"
        Me.CreateEmptyAddonRadioButton.Size = New System.Drawing.Size(515, 18)
        Me.CreateEmptyAddonRadioButton.TabIndex = 24
        Me.CreateEmptyAddonRadioButton.TabStop = True
        Me.CreateEmptyAddonRadioButton.Tag = "Lng=1221"
        Me.CreateEmptyAddonRadioButton.Text = "Créer un plug-in de langue vide"
        Me.CreateEmptyAddonRadioButton.UseVisualStyleBackColor = True
        '
        'CreateAddonFromCultureRadioButton
        '
        Me.CreateAddonFromCultureRadioButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreateAddonFromCultureRadioButton.Location = New System.Drawing.Point(30, 126)
        Me.CreateAddonFromCultureRadioButton.Name = "CreateAddonFromCultureRadioButton"
        Me.CreateAddonFromCultureRadioButton.Size = New System.Drawing.Size(522, 18)
        Me.CreateAddonFromCultureRadioButton.TabIndex = 23
        Me.CreateAddonFromCultureRadioButton.Tag = "Lng=1223"
        Me.CreateAddonFromCultureRadioButton.Text = "Créer un plug-in de langue à partir d'une langue existante."
        Me.CreateAddonFromCultureRadioButton.UseVisualStyleBackColor = True
        AddHandler Me.CreateAddonFromCultureRadioButton.CheckedChanged, AddressOf Me.CreateAddonFromCultureRadioButton_CheckedChanged
        '
        'AddonCultureComboBox
        '
        Me.AddonCultureComboBox.FormattingEnabled = True
        Me.AddonCultureComboBox.Location = New System.Drawing.Point(49, 192)
        Me.AddonCultureComboBox.Name = "AddonCultureComboBox"
        Me.AddonCultureComboBox.Size = New System.Drawing.Size(237, 21)
        Me.AddonCultureComboBox.TabIndex = 22
        '
        'Welcome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(1139, 846)
        Me.ControlBox = False
        Me.Controls.Add(Me.StartUpTranslationPanel)
        Me.Controls.Add(Me.CreateDLRPanel)
        Me.Controls.Add(Me.SelectDatabasePanel)
        Me.Controls.Add(Me.CreateAddonPanel)
        Me.Controls.Add(Me.ModifyResourcePanel)
        Me.Controls.Add(Me.CreateResourcePanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Welcome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CreateDLRPanel.ResumeLayout(False)
        Me.SelectDatabasePanel.ResumeLayout(False)
        Me.SelectDatabasePanel.PerformLayout()
        Me.ModifyResourcePanel.ResumeLayout(False)
        Me.ModifyResourcePanel.PerformLayout()
        Me.StartUpTranslationPanel.ResumeLayout(False)
        Me.StartUpTranslationPanel.PerformLayout()
        Me.CreateResourcePanel.ResumeLayout(False)
        Me.CreateResourcePanel.PerformLayout()
        Me.CreateAddonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend CreateDLRPanel As System.Windows.Forms.Panel
    Friend DLRCultureListBox As System.Windows.Forms.ListBox
    Friend PersonalizedCurrentCieRadioButton As System.Windows.Forms.RadioButton
    Friend PersonalizedOtherCieRadioButton As System.Windows.Forms.RadioButton
    Friend SelectDatabasePanel As System.Windows.Forms.Panel
    Private DatabaseTitle As System.Windows.Forms.Label
    Friend ModifyResourcePanel As System.Windows.Forms.Panel
    Friend ModifyDLRRadioButton As System.Windows.Forms.RadioButton
    Friend ModifyAddonRadionButton As System.Windows.Forms.RadioButton
    Private label3 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Friend StartUpTranslationPanel As System.Windows.Forms.Panel
    Private ModifyResourceRadionButton As System.Windows.Forms.RadioButton
    Private CreateResourceRadioButton As System.Windows.Forms.RadioButton
    Private label6 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Friend CreateResourcePanel As System.Windows.Forms.Panel
    Private label7 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Friend CreateDLRRadioButton As System.Windows.Forms.RadioButton
    Friend CreatePluginRadioButton As System.Windows.Forms.RadioButton
    Friend CreateAddonPanel As System.Windows.Forms.Panel
    Private CreateAddonFromCultureRadioButton As System.Windows.Forms.RadioButton
    Private CreateEmptyAddonRadioButton As System.Windows.Forms.RadioButton
    Friend AddonCultureComboBox As System.Windows.Forms.ComboBox
    Private label14 As System.Windows.Forms.Label
    Private label13 As System.Windows.Forms.Label
    Private label15 As System.Windows.Forms.Label
    Private label16 As System.Windows.Forms.Label
    Private label17 As System.Windows.Forms.Label
End Class
End Namespace
