Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The schedule control as a form of the ERP hosts it: bound to the usrPlanifDetail rows of the
''' company, appointments added and changed in the control are written back to its data set, and
''' the form hears of each change.
''' </summary>
Public Class ScheduleTests
    Implements IClassFixture(Of ErpFixture)

    ''' <summary>
    ''' xUnit builds one ErpFixture for the whole class, so rows written by one test stay in the
    ''' database the other test reads.
    ''' </summary>
    Private ReadOnly _erp As ErpFixture

    Public Sub New(ByVal erp As ErpFixture)
        _erp = erp
    End Sub

    <Fact>
    Public Sub AppointmentsAreShownAddedAndChanged()
        ' The row goes in through the connection before OpenObject, so the data set loads it; its
        ' Descr is how the final query finds it again.
        _erp.Application.Database.Connection.ExecuteScalar("INSERT INTO usrPlanifDetail (StartDate, EndDate, Subject, Descr) VALUES ('2026-03-02 09:00', '2026-03-02 10:00', 'Inventory', 'Count the stock')", Nothing)
        Dim dataSet As EvmeVio.IDataSet = _erp.Application.BusinessObjectUtils.GetDataObject("usrPlanifDetail").Sections.Header.DataSet
        dataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault)
        ' The form writes the record the control reports changed, as ErpHost's form does.
        Dim changes As Integer = 0
        ' The handler counts each ValueChange and saves the data set, so the queries run after the
        ' form is gone see what the control wrote.
        Dim events As New VelviDex.CControlEvents()
        AddHandler events.ValueChange, Sub(ByRef control As Object)
                                           changes += 1
                                           CType(CType(control, Schedule).DataSource, EvmeVio.IDataSet).Save(0, Nothing)
                                       End Sub

        Using form As New Form()
            Dim schedule As New Schedule()
            form.Controls.Add(schedule)
            form.Show()
            schedule.Events1 = events
            schedule.DataSource = dataSet

            ' ScheduleCtrl is not public; reflection reaches the inner Janus schedule so the test
            ' can read its appointments and edit one as a user would.
            Dim control As Janus.Windows.Schedule.Schedule = CType(GetType(Schedule).GetProperty("ScheduleCtrl", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(schedule, Nothing), Janus.Windows.Schedule.Schedule)
            ' The inserted row is the only appointment shown, and the control's date moves to that
            ' appointment's day.
            Dim shown As Janus.Windows.Schedule.ScheduleAppointment = Assert.Single(control.Appointments.Cast(Of Janus.Windows.Schedule.ScheduleAppointment)())
            Assert.Equal("Inventory", shown.Text)
            Assert.Equal(New Date(2026, 3, 2), control.Date)

            ' Adding through the control appends a second row, leaves the data set on it (Subject
            ' is Delivery) and raises exactly one ValueChange.
            schedule.AddScheduleAppointment(0, "Delivery", "Truck at the dock", New Date(2026, 3, 3, 8, 0, 0), New Date(2026, 3, 3, 9, 0, 0), -1)
            Assert.Equal(2, dataSet.Count)
            Assert.Equal("Delivery", dataSet.Section.Members.Item("Subject").Value.CurrentValue)
            Assert.Equal(1, changes)

            ' Editing the shown appointment's text moves the data set back to its row, position 1,
            ' writes the new subject there and raises a second ValueChange.
            shown.Text = "Inventory count"
            Assert.Equal(1, dataSet.Position)
            Assert.Equal("Inventory count", dataSet.Section.Members.Item("Subject").Value.CurrentValue)
            Assert.Equal(2, changes)
        End Using
        Assert.Equal("Inventory count", _erp.Scalar("SELECT Subject FROM usrPlanifDetail WHERE Descr LIKE 'Count the stock'"))
        ' The appointment was added with no owner, so its ExEmplID stays null.
        Assert.Equal(New Date(2026, 3, 3, 8, 0, 0), _erp.Scalar("SELECT StartDate FROM usrPlanifDetail WHERE Subject = 'Delivery' AND Descr LIKE 'Truck at the dock' AND ExEmplID IS NULL"))
    End Sub

    ''' <summary>
    ''' Typed on the control's selected time spans, under a current owner: Enter adds the row, unless
    ''' AddingAppointmentTest cancels it; Escape drops it.
    ''' </summary>
    <Fact>
    Public Sub AnAppointmentIsTypedIn()
        Dim dataSet As EvmeVio.IDataSet = _erp.Application.BusinessObjectUtils.GetDataObject("usrPlanifDetail").Sections.Header.DataSet
        dataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault)
        Dim events As New VelviDex.CControlEvents()
        ' Every change is saved at once, so a row committed by Enter reaches the database.
        AddHandler events.ValueChange, Sub(ByRef control As Object) CType(CType(control, Schedule).DataSource, EvmeVio.IDataSet).Save(0, Nothing)
        Dim day As Date
        Using form As New Form()
            Dim schedule As New Schedule()
            form.Controls.Add(schedule)
            form.Show()
            schedule.Events1 = events
            schedule.DataSource = dataSet
            ' Owner 7 is made current, so a typed appointment is stored with ExEmplID 7.
            schedule.AddOwner(7, "Smith")
            schedule.CurrentOwnerID = 7
            Dim cancel As Boolean = False
            ' The lambda captures cancel, so setting it between typings decides whether that
            ' typing's row is refused.
            AddHandler schedule.AddingAppointmentTest, Sub(ByRef c As Boolean) c = cancel
            Dim control As Janus.Windows.Schedule.Schedule = CType(GetType(Schedule).GetProperty("ScheduleCtrl", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(schedule, Nothing), Janus.Windows.Schedule.Schedule)
            ' Keys reach the focused control as the message loop hands them to it: the line, then the box typed in.
            Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
            ' WndProc is called directly with a built message, skipping the message queue; &H100
            ' is WM_KEYDOWN and &H102 is WM_CHAR.
            Dim press = Sub(target As Control, msg As Integer, key As Integer) wndProc.Invoke(target, New Object() {Message.Create(target.Handle, msg, New IntPtr(key), IntPtr.Zero)})
            ' The items whose DateRange starts at hour or hour + 1 on day are selected, two hour
            ' slots; for hour 10 the row runs from 10:00 to 12:00, as the last asserts check.
            Dim type = Sub(text As String, hour As Integer, last As Keys)
                           control.SelectedItems.Clear()
                           For Each item As ListViewItem In control.Items
                               If TypeOf item.Tag Is Janus.Windows.Schedule.DateRange AndAlso {hour, hour + 1}.Contains(CType(item.Tag, Janus.Windows.Schedule.DateRange).Start.Hour) AndAlso CType(item.Tag, Janus.Windows.Schedule.DateRange).Start.Date = day Then item.Selected = True
                           Next
                           Dim target As Control = control
                           For Each c As Char In text
                               press(target, &H100, AscW(Char.ToUpper(c)))
                               press(target, &H102, AscW(c))
                               ' The first character opens an edit box in the control, and every
                               ' later key goes to that box; Single requires exactly one.
                               target = control.Controls.OfType(Of TextBox)().Single()
                           Next
                           ' The closing key goes to the edit box: Enter commits the text, Escape
                           ' drops it.
                           press(target, &H100, last)
                       End Sub
            ' type reads day through its closure, so it must be set before the first call.
            day = control.Date
            type("Client visit", 10, Keys.Enter)
            cancel = True
            type("Cancelled visit", 13, Keys.Enter)
            cancel = False
            type("Dropped visit", 15, Keys.Escape)
        End Using
        ' Of the three typed subjects ending in "visit", only the first is stored: one was
        ' cancelled by the handler and one dropped by Escape. Subjects from the other test do not
        ' match.
        Assert.Equal(1, CInt(_erp.Scalar("SELECT COUNT(*) FROM usrPlanifDetail WHERE Subject LIKE '%visit'")))
        Assert.Equal(7, CInt(_erp.Scalar("SELECT ExEmplID FROM usrPlanifDetail WHERE Subject = 'Client visit'")))
        Assert.Equal(day.AddHours(10), _erp.Scalar("SELECT StartDate FROM usrPlanifDetail WHERE Subject = 'Client visit'"))
        Assert.Equal(day.AddHours(12), _erp.Scalar("SELECT EndDate FROM usrPlanifDetail WHERE Subject = 'Client visit'"))
    End Sub

End Class
