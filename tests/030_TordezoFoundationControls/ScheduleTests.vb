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

    Private ReadOnly _erp As ErpFixture

    Public Sub New(ByVal erp As ErpFixture)
        _erp = erp
    End Sub

    <Fact>
    Public Sub AppointmentsAreShownAddedAndChanged()
        _erp.Application.Database.Connection.ExecuteScalar("INSERT INTO usrPlanifDetail (StartDate, EndDate, Subject, Descr) VALUES ('2026-03-02 09:00', '2026-03-02 10:00', 'Inventory', 'Count the stock')", Nothing)
        Dim dataSet As EvmeVio.IDataSet = _erp.Application.BusinessObjectUtils.GetDataObject("usrPlanifDetail").Sections.Header.DataSet
        dataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault)
        ' The form writes the record the control reports changed, as ErpHost's form does.
        Dim changes As Integer = 0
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

            Dim control As Janus.Windows.Schedule.Schedule = CType(GetType(Schedule).GetProperty("ScheduleCtrl", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(schedule, Nothing), Janus.Windows.Schedule.Schedule)
            Dim shown As Janus.Windows.Schedule.ScheduleAppointment = Assert.Single(control.Appointments.Cast(Of Janus.Windows.Schedule.ScheduleAppointment)())
            Assert.Equal("Inventory", shown.Text)
            Assert.Equal(New Date(2026, 3, 2), control.Date)

            schedule.AddScheduleAppointment(0, "Delivery", "Truck at the dock", New Date(2026, 3, 3, 8, 0, 0), New Date(2026, 3, 3, 9, 0, 0), -1)
            Assert.Equal(2, dataSet.Count)
            Assert.Equal("Delivery", dataSet.Section.Members.Item("Subject").Value.CurrentValue)
            Assert.Equal(1, changes)

            shown.Text = "Inventory count"
            Assert.Equal(1, dataSet.Position)
            Assert.Equal("Inventory count", dataSet.Section.Members.Item("Subject").Value.CurrentValue)
            Assert.Equal(2, changes)
        End Using
        Assert.Equal("Inventory count", _erp.Scalar("SELECT Subject FROM usrPlanifDetail WHERE Descr LIKE 'Count the stock'"))
        Assert.Equal(New Date(2026, 3, 3, 8, 0, 0), _erp.Scalar("SELECT StartDate FROM usrPlanifDetail WHERE Subject = 'Delivery' AND Descr LIKE 'Truck at the dock' AND ExEmplID IS NULL"))
    End Sub

End Class
