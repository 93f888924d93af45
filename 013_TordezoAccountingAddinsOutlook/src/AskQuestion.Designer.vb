Partial Class AskQuestion
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents questionImage As System.Windows.Forms.PictureBox

    Friend WithEvents cmdYes As System.Windows.Forms.Button
    Friend WithEvents cmdNo As System.Windows.Forms.Button
    Friend WithEvents chkDontAskAgain As System.Windows.Forms.CheckBox
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AskQuestion))
		Me.questionImage = New System.Windows.Forms.PictureBox()
		Me.lblQuestion = New System.Windows.Forms.Label()
		Me.cmdYes = New System.Windows.Forms.Button()
		Me.cmdNo = New System.Windows.Forms.Button()
		Me.chkDontAskAgain = New System.Windows.Forms.CheckBox()
		CType(Me.questionImage, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'questionImage
		'
		Me.questionImage.Image = CType(resources.GetObject("questionImage.Image"), System.Drawing.Image)
		Me.questionImage.Location = New System.Drawing.Point(12, 11)
		Me.questionImage.Name = "questionImage"
		Me.questionImage.Size = New System.Drawing.Size(32, 32)
		Me.questionImage.TabIndex = 0
		Me.questionImage.TabStop = False
		'
		'lblQuestion
		'
		Me.lblQuestion.Location = New System.Drawing.Point(52, 10)
		Me.lblQuestion.Name = "lblQuestion"
		Me.lblQuestion.Size = New System.Drawing.Size(385, 45)
		Me.lblQuestion.TabIndex = 1
		Me.lblQuestion.Text = "Poser la question ici"
		'
		'cmdYes
		'
		Me.cmdYes.DialogResult = System.Windows.Forms.DialogResult.Yes
		Me.cmdYes.Location = New System.Drawing.Point(132, 52)
		Me.cmdYes.Name = "cmdYes"
		Me.cmdYes.Size = New System.Drawing.Size(87, 24)
		Me.cmdYes.TabIndex = 1
		Me.cmdYes.Text = "&Yes"
		'
		'cmdNo
		'
		Me.cmdNo.DialogResult = System.Windows.Forms.DialogResult.No
		Me.cmdNo.Location = New System.Drawing.Point(234, 52)
		Me.cmdNo.Name = "cmdNo"
		Me.cmdNo.Size = New System.Drawing.Size(87, 24)
		Me.cmdNo.TabIndex = 2
		Me.cmdNo.Text = "&No"
		'
		'chkDontAskAgain
		'
		Me.chkDontAskAgain.Location = New System.Drawing.Point(12, 81)
		Me.chkDontAskAgain.Name = "chkDontAskAgain"
		Me.chkDontAskAgain.Size = New System.Drawing.Size(201, 23)
		Me.chkDontAskAgain.TabIndex = 3
		Me.chkDontAskAgain.Text = "Don't ask this question again"
		'
		'AskQuestion
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(454, 112)
		Me.ControlBox = False
		Me.Controls.Add(Me.chkDontAskAgain)
		Me.Controls.Add(Me.cmdNo)
		Me.Controls.Add(Me.cmdYes)
		Me.Controls.Add(Me.lblQuestion)
		Me.Controls.Add(Me.questionImage)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Name = "AskQuestion"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Question"
		CType(Me.questionImage, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
