<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoryPurge
    Inherits Tordezo.Core.TranslatableForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grpMain As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkRetainUnread As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cboOlderThan As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents rdbPurgeAll As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rdbPurgeOlderThan As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnCancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents grpBottom As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblAttention As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpMain = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.lblWarning = New System.Windows.Forms.Label
        Me.lblAttention = New System.Windows.Forms.Label
        Me.grpBottom = New Janus.Windows.EditControls.UIGroupBox
        Me.btnCancel = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.rdbPurgeOlderThan = New Janus.Windows.EditControls.UIRadioButton
        Me.rdbPurgeAll = New Janus.Windows.EditControls.UIRadioButton
        Me.cboOlderThan = New Janus.Windows.EditControls.UIComboBox
        Me.chkRetainUnread = New Janus.Windows.EditControls.UICheckBox
        CType(Me.grpMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMain.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMain
        '
        Me.grpMain.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.grpMain.Controls.Add(Me.UiGroupBox1)
        Me.grpMain.Controls.Add(Me.lblWarning)
        Me.grpMain.Controls.Add(Me.lblAttention)
        Me.grpMain.Controls.Add(Me.grpBottom)
        Me.grpMain.Controls.Add(Me.rdbPurgeOlderThan)
        Me.grpMain.Controls.Add(Me.rdbPurgeAll)
        Me.grpMain.Controls.Add(Me.cboOlderThan)
        Me.grpMain.Controls.Add(Me.chkRetainUnread)
        Me.grpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpMain.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.grpMain.Location = New System.Drawing.Point(0, 0)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(426, 172)
        Me.grpMain.TabIndex = 0
        Me.grpMain.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.Top
        Me.UiGroupBox1.Location = New System.Drawing.Point(-4, 44)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(424, 16)
        Me.UiGroupBox1.TabIndex = 11
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.BackColor = System.Drawing.Color.Transparent
        Me.lblWarning.Location = New System.Drawing.Point(8, 28)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(377, 16)
        Me.lblWarning.TabIndex = 10
        Me.lblWarning.Tag = "lng=336;"
        Me.lblWarning.Text = "L'épuration de l'historique des conversations est un processus irréversible."
        '
        'lblAttention
        '
        Me.lblAttention.AutoSize = True
        Me.lblAttention.BackColor = System.Drawing.Color.Transparent
        Me.lblAttention.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttention.Location = New System.Drawing.Point(8, 8)
        Me.lblAttention.Name = "lblAttention"
        Me.lblAttention.Size = New System.Drawing.Size(64, 18)
        Me.lblAttention.TabIndex = 9
        Me.lblAttention.Tag = "lng=335;"
        Me.lblAttention.Text = "Attention:"
        '
        'grpBottom
        '
        Me.grpBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBottom.BackgroundStyle = Janus.Windows.EditControls.BackgroundStyle.Panel
        Me.grpBottom.Controls.Add(Me.btnCancel)
        Me.grpBottom.Controls.Add(Me.btnOK)
        Me.grpBottom.FrameStyle = Janus.Windows.EditControls.FrameStyle.Top
        Me.grpBottom.Location = New System.Drawing.Point(-4, 134)
        Me.grpBottom.Name = "grpBottom"
        Me.grpBottom.Size = New System.Drawing.Size(428, 36)
        Me.grpBottom.TabIndex = 8
        Me.grpBottom.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(352, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Tag = "lng=2;"
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(272, 12)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Tag = "lng=1;"
        Me.btnOK.Text = "&OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'rdbPurgeOlderThan
        '
        Me.rdbPurgeOlderThan.BackColor = System.Drawing.Color.Transparent
        Me.rdbPurgeOlderThan.Location = New System.Drawing.Point(12, 84)
        Me.rdbPurgeOlderThan.Name = "rdbPurgeOlderThan"
        Me.rdbPurgeOlderThan.Size = New System.Drawing.Size(236, 16)
        Me.rdbPurgeOlderThan.TabIndex = 0
        Me.rdbPurgeOlderThan.Tag = "lng=333;"
        Me.rdbPurgeOlderThan.Text = "Supprimer les message datant de plus de"
        Me.rdbPurgeOlderThan.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'rdbPurgeAll
        '
        Me.rdbPurgeAll.BackColor = System.Drawing.Color.Transparent
        Me.rdbPurgeAll.Checked = True
        Me.rdbPurgeAll.Location = New System.Drawing.Point(12, 60)
        Me.rdbPurgeAll.Name = "rdbPurgeAll"
        Me.rdbPurgeAll.Size = New System.Drawing.Size(196, 16)
        Me.rdbPurgeAll.TabIndex = 0
        Me.rdbPurgeAll.TabStop = True
        Me.rdbPurgeAll.Tag = "lng=332;"
        Me.rdbPurgeAll.Text = "Purge all messages"
        Me.rdbPurgeAll.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cboOlderThan
        '
        Me.cboOlderThan.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cboOlderThan.Enabled = False
        Me.cboOlderThan.Location = New System.Drawing.Point(256, 82)
        Me.cboOlderThan.Name = "cboOlderThan"
        Me.cboOlderThan.Size = New System.Drawing.Size(164, 20)
        Me.cboOlderThan.TabIndex = 0
        Me.cboOlderThan.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'chkRetainUnread
        '
        Me.chkRetainUnread.BackColor = System.Drawing.Color.Transparent
        Me.chkRetainUnread.Checked = True
        Me.chkRetainUnread.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRetainUnread.Location = New System.Drawing.Point(12, 112)
        Me.chkRetainUnread.Name = "chkRetainUnread"
        Me.chkRetainUnread.Size = New System.Drawing.Size(256, 20)
        Me.chkRetainUnread.TabIndex = 0
        Me.chkRetainUnread.Tag = "lng=334;"
        Me.chkRetainUnread.Text = "Retain unread messages"
        Me.chkRetainUnread.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'HistoryPurge
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(426, 172)
        Me.Controls.Add(Me.grpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HistoryPurge"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "lng=331;"
        Me.Text = "HistoryPurge"
        CType(Me.grpMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMain.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
