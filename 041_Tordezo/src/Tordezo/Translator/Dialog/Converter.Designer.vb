Namespace Tordezo.Translator.Dialog

	Partial Class Converter
		Inherits System.Windows.Forms.Form

		Private SaveDLRPanel As System.Windows.Forms.Panel
		Private DLRFilenameTextBox As System.Windows.Forms.TextBox
		Private SaveDLRRadionButton As System.Windows.Forms.RadioButton
		Private DonotSaveDLRRadionButton As System.Windows.Forms.RadioButton
		Private OpenDialogButton As System.Windows.Forms.Button
		Private AddonNamePanel As System.Windows.Forms.Panel
		Private AddonNameTextBox As System.Windows.Forms.TextBox

		#Region " Windows Form Designer generated code "
		
		'Required by the Windows Form Designer
		Private components As System.ComponentModel.IContainer = Nothing
		
		'NOTE: The following procedure is required by the Windows Form Designer
		'It can be modified using the Windows Form Designer.  
		'Do not modify it using the code editor.
		Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
			MyBase.Dispose(disposing)
		End Sub

        Private Sub InitializeComponent()
            Dim label3 As System.Windows.Forms.Label
            Dim label4 As System.Windows.Forms.Label
            Dim label5 As System.Windows.Forms.Label
            Dim label8 As System.Windows.Forms.Label

            Me.SaveDLRPanel = New System.Windows.Forms.Panel
            Me.OpenDialogButton = New System.Windows.Forms.Button
            Me.DonotSaveDLRRadionButton = New System.Windows.Forms.RadioButton
            Me.DLRFilenameTextBox = New System.Windows.Forms.TextBox
            Me.SaveDLRRadionButton = New System.Windows.Forms.RadioButton
            Me.AddonNamePanel = New System.Windows.Forms.Panel
            Me.AddonNameTextBox = New System.Windows.Forms.TextBox
            label3 = New System.Windows.Forms.Label
            label4 = New System.Windows.Forms.Label
            label5 = New System.Windows.Forms.Label
            label8 = New System.Windows.Forms.Label
            Me.SaveDLRPanel.SuspendLayout()
            Me.AddonNamePanel.SuspendLayout()
            Me.SuspendLayout()
            '
            'label3
            '
            label3.Location = New System.Drawing.Point(6, 4)
            label3.Name = "label3"
            label3.Size = New System.Drawing.Size(491, 28)
            label3.TabIndex = 0
            label3.Tag = "Lng=1159"
            label3.Text = "Désirez-vous sauvegarder votre jeu d'édition vers un fichier local ?"
            '
            'label4
            '
            label4.AutoSize = True
            label4.Location = New System.Drawing.Point(25, 60)
            label4.Name = "label4"
            label4.Size = New System.Drawing.Size(75, 13)
            label4.TabIndex = 3
            label4.Tag = "Lng=1161"
            label4.Text = "Nom du fichier"
            '
            'label5
            '
            label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            label5.Location = New System.Drawing.Point(28, 141)
            label5.Name = "label5"
            label5.Size = New System.Drawing.Size(466, 51)
            label5.TabIndex = 6
            label5.Tag = "Lng=1163"
            label5.Text = "Nous vous recommendons de vous assurer d'avoir une copie de sauvegarde de votre j" & _
                "eu d'édition avant de procéder à la conversion de celui-ci."
            '
            'label8
            '
            label8.AutoSize = True
            label8.Location = New System.Drawing.Point(6, 6)
            label8.Name = "label8"
            label8.Size = New System.Drawing.Size(78, 13)
            label8.TabIndex = 0
            label8.Tag = "Lng=1167"
            label8.Text = "Nom du plug-in"
            '
            'SaveDLRPanel
            '
            Me.SaveDLRPanel.Controls.Add(Me.OpenDialogButton)
            Me.SaveDLRPanel.Controls.Add(label5)
            Me.SaveDLRPanel.Controls.Add(Me.DonotSaveDLRRadionButton)
            Me.SaveDLRPanel.Controls.Add(Me.DLRFilenameTextBox)
            Me.SaveDLRPanel.Controls.Add(label4)
            Me.SaveDLRPanel.Controls.Add(Me.SaveDLRRadionButton)
            Me.SaveDLRPanel.Controls.Add(label3)
            Me.SaveDLRPanel.Location = New System.Drawing.Point(6, 12)
            Me.SaveDLRPanel.Name = "SaveDLRPanel"
            Me.SaveDLRPanel.Size = New System.Drawing.Size(500, 243)
            Me.SaveDLRPanel.TabIndex = 29
            Me.SaveDLRPanel.Visible = False
            AddHandler Me.SaveDLRPanel.Enter, AddressOf Me.SaveDLRPanel_Enter
            '
            'OpenDialogButton
            '
            Me.OpenDialogButton.Location = New System.Drawing.Point(302, 75)
            Me.OpenDialogButton.Name = "OpenDialogButton"
            Me.OpenDialogButton.Size = New System.Drawing.Size(27, 22)
            Me.OpenDialogButton.TabIndex = 5
            Me.OpenDialogButton.Text = "..."
            Me.OpenDialogButton.UseVisualStyleBackColor = True
            '
            'DonotSaveDLRRadionButton
            '
            Me.DonotSaveDLRRadionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.DonotSaveDLRRadionButton.Location = New System.Drawing.Point(9, 102)
            Me.DonotSaveDLRRadionButton.Name = "DonotSaveDLRRadionButton"
            Me.DonotSaveDLRRadionButton.Size = New System.Drawing.Size(485, 36)
            Me.DonotSaveDLRRadionButton.TabIndex = 2
            Me.DonotSaveDLRRadionButton.TabStop = True
            Me.DonotSaveDLRRadionButton.Tag = "Lng=1162"
            Me.DonotSaveDLRRadionButton.Text = "Non, je ne veux pas sauvegarder mon jeu d'édition"
            Me.DonotSaveDLRRadionButton.UseVisualStyleBackColor = True
            AddHandler Me.DonotSaveDLRRadionButton.CheckedChanged, AddressOf Me.DonotSaveDLRRadionButton_CheckedChanged
            '
            'DLRFilenameTextBox
            '
            Me.DLRFilenameTextBox.Location = New System.Drawing.Point(28, 76)
            Me.DLRFilenameTextBox.Name = "DLRFilenameTextBox"
            Me.DLRFilenameTextBox.Size = New System.Drawing.Size(268, 20)
            Me.DLRFilenameTextBox.TabIndex = 4
            AddHandler Me.DLRFilenameTextBox.TextChanged, AddressOf Me.AnyTextBox_TextChanged
            '
            'SaveDLRRadionButton
            '
            Me.SaveDLRRadionButton.AutoSize = True
            Me.SaveDLRRadionButton.Checked = True
            Me.SaveDLRRadionButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.SaveDLRRadionButton.Location = New System.Drawing.Point(9, 37)
            Me.SaveDLRRadionButton.Name = "SaveDLRRadionButton"
            Me.SaveDLRRadionButton.Size = New System.Drawing.Size(274, 17)
            Me.SaveDLRRadionButton.TabIndex = 1
            Me.SaveDLRRadionButton.TabStop = True
            Me.SaveDLRRadionButton.Tag = "Lng=1160"
            Me.SaveDLRRadionButton.Text = "Oui, je désire sauvegarder mon jeu d'édition"
            Me.SaveDLRRadionButton.UseVisualStyleBackColor = True
            '
            'AddonNamePanel
            '
            Me.AddonNamePanel.Controls.Add(Me.AddonNameTextBox)
            Me.AddonNamePanel.Controls.Add(label8)
            Me.AddonNamePanel.Location = New System.Drawing.Point(6, 275)
            Me.AddonNamePanel.Name = "AddonNamePanel"
            Me.AddonNamePanel.Size = New System.Drawing.Size(361, 75)
            Me.AddonNamePanel.TabIndex = 30
            Me.AddonNamePanel.Visible = False
            AddHandler Me.AddonNamePanel.Enter, AddressOf Me.AddonNamePanel_Enter
            '
            'AddonNameTextBox
            '
            Me.AddonNameTextBox.Location = New System.Drawing.Point(6, 22)
            Me.AddonNameTextBox.Name = "AddonNameTextBox"
            Me.AddonNameTextBox.Size = New System.Drawing.Size(325, 20)
            Me.AddonNameTextBox.TabIndex = 1
            AddHandler Me.AddonNameTextBox.TextChanged, AddressOf Me.AnyTextBox_TextChanged
            '
            'Converter
            '
            Me.ClientSize = New System.Drawing.Size(519, 367)
            Me.Controls.Add(Me.SaveDLRPanel)
            Me.Controls.Add(Me.AddonNamePanel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Name = "Converter"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.SaveDLRPanel.ResumeLayout(False)
            Me.SaveDLRPanel.PerformLayout()
            Me.AddonNamePanel.ResumeLayout(False)
            Me.AddonNamePanel.PerformLayout()
            Me.ResumeLayout(False)

        End Sub
		
		#End Region

	End Class
End Namespace
