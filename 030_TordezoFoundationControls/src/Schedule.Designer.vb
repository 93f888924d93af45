Partial Class Schedule

    'The UserControl overrides the Dispose method to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ScheduleCtrl As Janus.Windows.Schedule.Schedule
    Friend WithEvents imgAppointments As System.Windows.Forms.ImageList
    Friend WithEvents imgMain As System.Windows.Forms.ImageList
    Friend WithEvents tlbPrev As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbDay As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbWorkWeek As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbWeek As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbMonth As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbSchedule As System.Windows.Forms.ToolBar
    Friend WithEvents spdSchedulePrintDoc As Janus.Windows.Schedule.SchedulePrintDocument
    Friend WithEvents tlbPrintPreview As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbAllEmployees As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbSep3 As System.Windows.Forms.ToolBarButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Schedule))
        Me.ScheduleCtrl = New Janus.Windows.Schedule.Schedule
        Me.imgAppointments = New System.Windows.Forms.ImageList(Me.components)
        Me.imgMain = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbSchedule = New System.Windows.Forms.ToolBar
        Me.tlbPrev = New System.Windows.Forms.ToolBarButton
        Me.tlbNext = New System.Windows.Forms.ToolBarButton
        Me.tlbSep1 = New System.Windows.Forms.ToolBarButton
        Me.tlbAllEmployees = New System.Windows.Forms.ToolBarButton
        Me.tlbSep2 = New System.Windows.Forms.ToolBarButton
        Me.tlbDay = New System.Windows.Forms.ToolBarButton
        Me.tlbWorkWeek = New System.Windows.Forms.ToolBarButton
        Me.tlbWeek = New System.Windows.Forms.ToolBarButton
        Me.tlbMonth = New System.Windows.Forms.ToolBarButton
        Me.tlbSep3 = New System.Windows.Forms.ToolBarButton
        Me.tlbPrintPreview = New System.Windows.Forms.ToolBarButton
        Me.tlbPrint = New System.Windows.Forms.ToolBarButton
        Me.spdSchedulePrintDoc = New Janus.Windows.Schedule.SchedulePrintDocument
        CType(Me.ScheduleCtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ScheduleCtrl
        '
        Me.ScheduleCtrl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScheduleCtrl.Date = New Date(2004, 10, 25, 0, 0, 0, 0)
        Me.ScheduleCtrl.FirstVisibleTime = System.TimeSpan.Parse("00:00:00")
        Me.ScheduleCtrl.ImageList = Me.imgAppointments
        Me.ScheduleCtrl.Location = New System.Drawing.Point(0, 25)
        Me.ScheduleCtrl.Name = "ScheduleCtrl"
        Me.ScheduleCtrl.ShowTimeAsClocks = False
        Me.ScheduleCtrl.Size = New System.Drawing.Size(480, 326)
        Me.ScheduleCtrl.TabIndex = 0
        Me.ScheduleCtrl.TimeFormat = Janus.Windows.Schedule.TimeFormat.Automatic
        Me.ScheduleCtrl.View = Janus.Windows.Schedule.ScheduleView.Week
        Me.ScheduleCtrl.VisualStyle = Janus.Windows.Schedule.VisualStyle.Office2003
        '
        'imgAppointments
        '
        Me.imgAppointments.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgAppointments.ImageStream = CType(resources.GetObject("imgAppointments.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgAppointments.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgMain
        '
        Me.imgMain.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imgMain.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgMain.ImageStream = CType(resources.GetObject("imgMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMain.TransparentColor = System.Drawing.Color.Transparent
        '
        'tlbSchedule
        '
        Me.tlbSchedule.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbSchedule.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlbPrev, Me.tlbNext, Me.tlbSep1, Me.tlbAllEmployees, Me.tlbSep2, Me.tlbDay, Me.tlbWorkWeek, Me.tlbWeek, Me.tlbMonth, Me.tlbSep3, Me.tlbPrintPreview, Me.tlbPrint})
        Me.tlbSchedule.Divider = False
        Me.tlbSchedule.DropDownArrows = True
        Me.tlbSchedule.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlbSchedule.ImageList = Me.imgMain
        Me.tlbSchedule.Location = New System.Drawing.Point(0, 0)
        Me.tlbSchedule.Name = "tlbSchedule"
        Me.tlbSchedule.ShowToolTips = True
        Me.tlbSchedule.Size = New System.Drawing.Size(480, 26)
        Me.tlbSchedule.TabIndex = 7
        Me.tlbSchedule.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tlbPrev
        '
        Me.tlbPrev.ImageIndex = 0
        Me.tlbPrev.ToolTipText = "Previous Date"
        '
        'tlbNext
        '
        Me.tlbNext.ImageIndex = 1
        Me.tlbNext.ToolTipText = "Next Date"
        '
        'tlbSep1
        '
        Me.tlbSep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlbAllEmployees
        '
        Me.tlbAllEmployees.ImageIndex = 11
        Me.tlbAllEmployees.Text = "All Employees"
        Me.tlbAllEmployees.ToolTipText = "Show All Employees"
        '
        'tlbSep2
        '
        Me.tlbSep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlbDay
        '
        Me.tlbDay.ImageIndex = 5
        Me.tlbDay.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tlbDay.Text = "Day"
        Me.tlbDay.ToolTipText = "Day"
        '
        'tlbWorkWeek
        '
        Me.tlbWorkWeek.ImageIndex = 6
        Me.tlbWorkWeek.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tlbWorkWeek.Text = "Work Week"
        Me.tlbWorkWeek.ToolTipText = "Work Week"
        '
        'tlbWeek
        '
        Me.tlbWeek.ImageIndex = 7
        Me.tlbWeek.Pushed = True
        Me.tlbWeek.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tlbWeek.Text = "Week"
        Me.tlbWeek.ToolTipText = "Week"
        '
        'tlbMonth
        '
        Me.tlbMonth.ImageIndex = 8
        Me.tlbMonth.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tlbMonth.Text = "Month"
        Me.tlbMonth.ToolTipText = "Month"
        '
        'tlbSep3
        '
        Me.tlbSep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlbPrintPreview
        '
        Me.tlbPrintPreview.ImageIndex = 9
        Me.tlbPrintPreview.ToolTipText = "Print Preview"
        '
        'tlbPrint
        '
        Me.tlbPrint.ImageIndex = 10
        Me.tlbPrint.ToolTipText = "Print"
        '
        'spdSchedulePrintDoc
        '
        Me.spdSchedulePrintDoc.DayFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spdSchedulePrintDoc.FooterFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spdSchedulePrintDoc.FooterRight = "11/20/2001"
        Me.spdSchedulePrintDoc.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spdSchedulePrintDoc.MonthFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spdSchedulePrintDoc.Schedule = Me.ScheduleCtrl
        Me.spdSchedulePrintDoc.WeekFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'Schedule
        '
        Me.Controls.Add(Me.ScheduleCtrl)
        Me.Controls.Add(Me.tlbSchedule)
        Me.Name = "Schedule"
        Me.Size = New System.Drawing.Size(480, 352)
        CType(Me.ScheduleCtrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
