' Shows a small popup in the bottom-right corner of the primary screen for a new message, a
' contact coming online, or a chat invitation. A Show method fills the labels and picture from the
' user given to the constructor and displays the form. Load then places the form and starts a
' timer whose ticks are moved onto the UI thread and drive TimerElapsed through fade-in (when
' allowed), hold, and fade-out and close. Mouse activity over the pane resets the form to full
' opacity and a fresh hold. Clicking a link sets Result and closes the form.
Imports System.Timers
Imports Tordezo.Foundation


Public Class NotificationPopup

#Region " Delegates "

    ''' <summary>
    ''' Takes no parameters, matching TimerElapsed, so Control.Invoke can run it on the form's
    ''' thread.
    ''' </summary>
    Private Delegate Sub TimerElapsedDelegate()

#End Region

#Region " Class Variables "

    ''' <summary>
    ''' Extended window style that keeps the popup from taking focus when it appears; CreateParams
    ''' adds it to the base style.
    ''' </summary>
    Private Const WS_EX_NOACTIVATE As Integer = &H8000000
    ''' <summary>
    ''' Tick length in milliseconds while fading, and also the counter value that stands for full
    ''' opacity.
    ''' </summary>
    Private Const TIMER_FADEOUT_INTERVAL As Integer = 100

    ''' <summary>
    ''' Built once and passed to Invoke on every tick.
    ''' </summary>
    Private _timerElapsedHandler As New TimerElapsedDelegate(AddressOf TimerElapsed)
    Private WithEvents _unloadTimer As System.Timers.Timer

    ''' <summary>
    ''' Milliseconds held at full opacity before fading out; ShowInvitation raises it to 30000.
    ''' TimerElapsed compares the timer's Interval with this value to tell a hold tick from a fade
    ''' tick.
    ''' </summary>
    Private _initialTimerInterval As Integer = 5000
    ''' <summary>
    ''' Integer copy of the opacity from 0 to 100, kept in step with Opacity so each fade phase ends
    ''' on an exact count.
    ''' </summary>
    Private _opacityCounter As Integer
    ''' <summary>
    ''' False in a Remote Desktop session, where the form shows at full opacity and closes right
    ''' after the hold without fading.
    ''' </summary>
    Private _allowFading As Boolean
    ''' <summary>
    ''' True while fading in; cleared when the fade-in ends or when StopTimer runs.
    ''' </summary>
    Private _loading As Boolean
    Private _user As User
    Private _message As Message
#End Region

    Public Sub New()

        MyBase.New()

        ' With fading on, Opacity starts at 0 so the timer can raise it in steps; otherwise it
        ' starts fully visible.
        _allowFading = Not SystemInformation.TerminalServerSession
        If _allowFading Then Opacity = 0.0# Else Opacity = 1.0#

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Only this constructor sets _user, and every Show method reads _user.DisplayName, so a popup
    ''' built with New() fails with NullReferenceException when shown.
    ''' </summary>
    Public Sub New(ByVal user As User)
        Me.New()
        _user = user
    End Sub

#Region " Properties "

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim baseParams As System.Windows.Forms.CreateParams = MyBase.CreateParams

            baseParams.ExStyle = baseParams.ExStyle Or WS_EX_NOACTIVATE
            Return baseParams
        End Get
    End Property

#End Region

#Region " Public Methods "

    Public Sub ShowMessageNotification()
        ' Exactly one pending user message picks the singular texts. Any other count, zero
        ' included, takes the plural format, which gets the count as {0} and the display name as
        ' {1}.
        If _user.PendingMessages.UserMessages.Count = 1 Then
            TitleLink.Text = Instances.Resources.GetText(42, "Common")
            DescriptionLink.Text = String.Format(Globalization.CultureInfo.CurrentCulture, Instances.Resources.GetText(44, "Common"), _user.DisplayName)
        Else
            TitleLink.Text = Instances.Resources.GetText(43, "Common")
            DescriptionLink.Text = String.Format(Globalization.CultureInfo.CurrentCulture, Instances.Resources.GetText(45, "Common"), _user.PendingMessages.UserMessages.Count, _user.DisplayName)
        End If
        CloseLink.Text = Instances.Resources.GetText(46, "Common")
        NotificationPicture.Image = Graphics.Message
        Me.Show()
    End Sub

    Public Sub ShowOnlineNotification()
        TitleLink.Text = Instances.Resources.GetText(49, "Common")
        DescriptionLink.Text = String.Format(Globalization.CultureInfo.CurrentCulture, Instances.Resources.GetText(41, "Common"), _user.DisplayName)
        NotificationPicture.Image = Graphics.User
        CloseLink.Text = Instances.Resources.GetText(46, "Common")
        Me.Show()
    End Sub

    ''' <summary>
    ''' Keeps the invitation for the Message property, turns the pane orange, shows AcceptLink and
    ''' lengthens the hold to 30 seconds before showing the form.
    ''' </summary>
    Public Sub ShowInvitation(ByVal message As Message)
        _message = message
        MessagePane.FromColor = Color.Orange
        MessagePane.ToColor = Color.Moccasin
        MessagePane.UseCustomColors = True

        TitleLink.Text = Instances.Resources.GetText(364, "Common")
        DescriptionLink.Text = String.Format(Globalization.CultureInfo.CurrentCulture, Instances.Resources.GetText(363, "Common"), _user.DisplayName)
        NotificationPicture.Image = Graphics.Invitation
        AcceptLink.Text = Instances.Resources.GetText(365, "Common")
        AcceptLink.Visible = True
        CloseLink.Text = Instances.Resources.GetText(366, "Common")

        _initialTimerInterval = 30000

        Me.Show()

    End Sub

    Public ReadOnly Property User() As User
        Get
            Return _user
        End Get
    End Property

    Public ReadOnly Property Message() As Message
        Get
            Return _message
        End Get
    End Property

    ''' <summary>
    ''' True only when the form was closed through the title, description or accept link; closing
    ''' through CloseLink or by the timer leaves it False.
    ''' </summary>
    Public ReadOnly Property Result() As Boolean
        Get
            Return _result
        End Get
    End Property

#End Region

#Region " Private Methods "

    Private Sub NotificationPopup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _loading = True
        ' Four pixels in from the right and bottom edges of the primary screen's working area,
        ' which leaves out the taskbar.
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Right - Me.Width - 4, Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height - 4)
        ' Starts with 100 ms ticks for the fade-in; without fading, the first tick simply ends the
        ' load phase.
        _unloadTimer = New System.Timers.Timer(TIMER_FADEOUT_INTERVAL)
        _unloadTimer.Start()
    End Sub

    Private Sub NotificationPopup_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        _unloadTimer.Stop()
        _unloadTimer.Dispose()
    End Sub

    Private Sub _unloadTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _unloadTimer.Elapsed
        ' System.Timers.Timer raises Elapsed on a thread-pool thread; Invoke runs TimerElapsed on
        ' the form's UI thread, where Opacity and Close can be used.
        Me.Invoke(_timerElapsedHandler)
    End Sub

    ''' <summary>
    ''' Runs on each mouse move, enter and hover over the pane. It cancels any fade, sets full
    ''' opacity with the counter at 100 and restarts the hold, so the popup stays while the pointer
    ''' keeps moving and fades out fully once a hold runs out. It does nothing once the timer is
    ''' stopped.
    ''' </summary>
    Private Sub StopTimer()
        If _unloadTimer.Enabled Then
            _unloadTimer.Stop()
            Me.SuspendLayout()
            Opacity = 1.0#
            _opacityCounter = TIMER_FADEOUT_INTERVAL
            Me.ResumeLayout()
            _loading = False
            _unloadTimer.Interval = _initialTimerInterval
            _unloadTimer.Start()
        End If
    End Sub

    Private _result As Boolean

    ''' <summary>
    ''' Example with fading and the 5000 ms hold: ten 100 ms ticks raise Opacity by 0.1 and the
    ''' counter to 100. The eleventh tick starts the hold. When the hold ends, twenty ticks lower
    ''' Opacity by 0.05 and the counter by 5 to 0, and the next tick closes the form, about 8
    ''' seconds in all.
    ''' </summary>
    Private Sub TimerElapsed()

        ' A tick arriving at the hold interval ends the hold: later ticks go back to 100 ms, and
        ' this same tick already takes the first fade-out step below.
        If _unloadTimer.Interval = _initialTimerInterval Then
            _unloadTimer.Interval = TIMER_FADEOUT_INTERVAL
        End If

        If _loading Then
            ' Either test ends the fade-in: without fading Opacity is 1.0 on the first tick, and
            ' with fading the counter reaches 100 after ten steps even if the summed Opacity is
            ' not exactly 1.0.
            If Opacity = 1.0# OrElse _opacityCounter = TIMER_FADEOUT_INTERVAL Then
                _loading = False
                _unloadTimer.Interval = _initialTimerInterval
            Else
                Opacity += 0.1
                _opacityCounter += 10
            End If
        ElseIf _allowFading AndAlso Not Opacity = 0.0# AndAlso Not _opacityCounter = 0 Then
            Opacity -= 0.05
            _opacityCounter -= 5
        Else
            ' Reached after the fade-out, or on the first tick after the hold when fading is off.
            _unloadTimer.Stop()
            _unloadTimer.Dispose()
            Me.Close()
        End If

    End Sub

#Region " Event Handlers "

    Private Sub MessagePane_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MessagePane.MouseMove
        Call Me.StopTimer()
    End Sub

    Private Sub MessagePane_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessagePane.MouseEnter
        Call Me.StopTimer()
    End Sub

    Private Sub MessagePane_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessagePane.MouseHover
        Call Me.StopTimer()
    End Sub

    ''' <summary>
    ''' The title, description and accept links all close the form with Result True.
    ''' </summary>
    Private Sub TitleLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TitleLink.LinkClicked
        _result = True
        Call Me.Close()
    End Sub

    Private Sub DescriptionLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DescriptionLink.LinkClicked
        _result = True
        Call Me.Close()
    End Sub

    Private Sub MessagePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _result = True
        Call Me.Close()
    End Sub

    Private Sub AcceptLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AcceptLink.LinkClicked
        _result = True
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Closes the form and leaves Result False, the same as a timer close.
    ''' </summary>
    Private Sub CloseLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CloseLink.LinkClicked
        Call Me.Close()
    End Sub

#End Region

#End Region

End Class
