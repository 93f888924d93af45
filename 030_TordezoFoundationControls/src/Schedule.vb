' Wraps a schedule grid (ScheduleCtrl) as a COM-registered user control that shows the rows of a
' bound data set as appointments and writes user edits back into that data set. Setting DataSource
' starts LoadSchedule, which asks the host for owners, empties the grid and builds one appointment
' per row through CreateScheduleAppointment. After loading, grid events for added, changed and
' removed appointments go to AddAppointment, WriteChanges and DeleteAppointment. Those methods
' position the data set at the appointment's Index + 1 and report through NotifyChanges. Most
' notifications go out twice: first as a .NET event, then, when an event listener is set, as a
' named custom event whose parameters are read back. The m_isLoadingAppointments and
' m_isClearingAppointments flags stop write-back while the control fills or empties the grid
' itself, and ScheduleAppointmentInfo tags track appointments shown only temporarily under the
' current owner.
Imports Microsoft.Win32
Imports System.Threading
Imports Janus.Windows

''' <summary>
''' Exposed to COM under the ProgId below, so COM hosts can create it. RegisterClass and
''' UnregisterClass add and remove the extra registry entries such a host looks for.
''' </summary>
<ComClass("D6A096E4-2403-4025-BDBE-C47A024DA3F8"), _
System.Runtime.InteropServices.ProgId("DynaSchedule.Schedule.11"), _
CLSCompliant(False)> _
Public Class Schedule
    Inherits System.Windows.Forms.UserControl
    Implements VelviDex.IDataBound, VelviDex.IControlEvents
    Implements VelviDex.IEventSource

#Region " Code gnrs par le dessinateur de composants "

    ''' <summary>
    ''' The order matters: InitializeComponent must create the toolbar buttons and ScheduleCtrl
    ''' before Translate writes their texts and before the work times are read from the grid.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Cet appel est ncessaire au Concepteur Windows Form.
        InitializeComponent()

        Me.SetCurrentUICulture()
        Me.Translate()

        'Capture and display ThreadExceptions.
        AddHandler Application.ThreadException, AddressOf Me.ThreadExceptionHandler

        ' A titre d'exemple a l'utilisateur de ScheduleSuite
        Me.WorkStartTime = Me.ScheduleCtrl.WorkStartTime
        Me.WorkEndTime = ScheduleCtrl.WorkEndTime

        ' work by user action
        ScheduleCtrl.AllowAppointmentDrag = Janus.Windows.Schedule.AllowAppointmentDrag.False
        ScheduleCtrl.AllowDelete = False
        ScheduleCtrl.AllowDrop = False
        ScheduleCtrl.AllowEdit = False
        ScheduleCtrl.AddNewMode = Janus.Windows.Schedule.AddNewMode.AddWhileTyping

        ' No other line in this class changes this flag. Because it stays True, the
        ' temporary-owner display, the bold marking and the owner icon updates are always active.
        Me.m_handleMultiOwner = True
    End Sub

#End Region

#Region "Component Registration"

    ''' <summary>
    ''' Called during COM registration with the full path of the class key.
    ''' Registry.ClassesRoot.OpenSubKey needs a path relative to that hive, so the prefix is
    ''' stripped first.
    ''' </summary>
    <System.Runtime.InteropServices.ComRegisterFunction()> _
    Public Shared Sub RegisterClass(ByVal key As String)

        'Strip off HKEY_CLASSES_ROOT\ from the passed key as you 
        'don't need it
        Dim regKey As RegistryKey
        ' StringBuilder.Replace removes every occurrence of the prefix. For example,
        ' "HKEY_CLASSES_ROOT\CLSID\{...}" becomes "CLSID\{...}".
        Dim builder As New System.Text.StringBuilder(key)
        builder.Replace("HKEY_CLASSES_ROOT\", "")

        'Open the key
        regKey = Registry.ClassesRoot.OpenSubKey(builder.ToString(), True)

        'Add the Control key
        Dim ctrlRegKey As RegistryKey = regKey.CreateSubKey("Control")
        ' An empty Control subkey marks the class as an ActiveX control for containers that list
        ' controls. Each subkey is closed as soon as it is written.
        ctrlRegKey.Close()
        ctrlRegKey = Nothing

        'Add the MiscStatus key and default value
        Dim miscStatRegKey As RegistryKey = regKey.CreateSubKey("MiscStatus")
        ' Passing Nothing as the name writes the key's default value. The number is stored as a
        ' string, not as a DWORD.
        miscStatRegKey.SetValue(Nothing, "131457")
        miscStatRegKey.Close()
        miscStatRegKey = Nothing

        'Add the TypeLib Key
        Dim typeLibRegKey As RegistryKey = regKey.CreateSubKey("TypeLib")
        ' The default value links the class to the type library with this identifier.
        typeLibRegKey.SetValue(Nothing, "FF5AA6F2-537C-46DF-8EEF-3792BA92F28D")
        typeLibRegKey.Close()
        typeLibRegKey = Nothing

        'modify the InprocServer32 key default value and add a code base value.
        Dim inProcRegKey As RegistryKey = regKey.OpenSubKey("InprocServer32", True)
        ' CodeBase records where the running assembly was loaded from, so the runtime can find it
        ' by path when COM activates the class.
        inProcRegKey.SetValue("CodeBase", System.Reflection.Assembly.GetExecutingAssembly.CodeBase)
        inProcRegKey.Close()
        inProcRegKey = Nothing

        'Close the key
        regKey.Close()

    End Sub

    ''' <summary>
    ''' Undoes RegisterClass. Every delete passes False for its throw-on-missing argument, so
    ''' entries that are already gone are skipped. Any exception inside the Try is swallowed, so
    ''' unregistration does not fail because of leftovers.
    ''' </summary>
    <System.Runtime.InteropServices.ComUnregisterFunction()> _
    Public Shared Sub UnregisterClass(ByVal key As String)

        Dim regKey As RegistryKey = Nothing
        Dim builder As New System.Text.StringBuilder(key)
        builder.Replace("HKEY_CLASSES_ROOT\", "")

        Try
            regKey = Registry.ClassesRoot.OpenSubKey(builder.ToString(), True)
            If (Not (regKey Is Nothing)) Then
                'Remove the control key
                regKey.DeleteSubKey("Control", False)
                'Remove the MiscStatus key
                regKey.DeleteSubKey("MiscStatus", False)
                'Remove the TypeLib key
                regKey.DeleteSubKey("TypeLib", False)
                'Remove the codebase entry
                Dim inprocKey As RegistryKey = regKey.OpenSubKey("InprocServer32", True)
                ' The CodeBase value is removed, but the InprocServer32 key itself is kept.
                inprocKey.DeleteValue("CodeBase", False)
                inprocKey.Close()
                inprocKey = Nothing
            End If
        Catch e As Exception
        Finally
            ' Runs even after a swallowed exception, so the class key is always closed once it has
            ' been opened.
            If regKey IsNot Nothing Then
                regKey.Close()
            End If
        End Try
    End Sub

#End Region


#Region "Ncessaire au fonctionnement des evnements"

    ''' <summary>
    ''' Each of these events is raised just before a custom event of the same name goes to
    ''' m_eventListener. The ByRef arguments let .NET handlers answer back, such as setting Cancel
    ''' to veto a typed-in appointment.
    ''' </summary>
    Public Event AddingAppointmentTest(ByRef Cancel As Boolean)
    ''' <summary>
    ''' A handler that fills the owners itself sets Processed to True, and the listener is then not
    ''' asked (see RaiseRequestOwnersEvent).
    ''' </summary>
    Public Event RequestOwners(ByRef Processed As Boolean)
    ''' <summary>
    ''' ShowAppointment counts only when Processed is also True; see ShowAppointmentTemporarily.
    ''' </summary>
    Public Event CanShowAppointment(ByVal AppointmentID As Integer, ByVal OwnerID As Integer, ByRef ShowAppointment As Boolean, ByRef Processed As Boolean)
    ''' <summary>
    ''' OwnerID is ByRef: a handler may assign a different owner and set Processed, and the
    ''' double-click handler then moves the appointment to that owner.
    ''' </summary>
    Public Event AppointmentDoubleClick(ByRef OwnerID As Integer, ByVal AppointmentID As Integer, ByRef Processed As Boolean)
    Public Event AppointmentChanged(ByVal AppointmentID As Integer, ByVal AppointmentIndex As Integer)
    Public Event AppointmentSelected(ByVal AppointmentID As Integer, ByVal AppointmentIndex As Integer, ByVal OwnerID As Integer)
    Public Event CurrentOwnerChanged(ByVal OwnerID As Integer)
    Public Event ViewChanged()
    Public Event Scroll()
    Public Event MoveNext()
    Public Event MovePrevious()

#End Region

#Region "Implementation de l'interface _Schedule"

    ''' <summary>
    ''' These are the member names looked up in the data set's current section.
    ''' CreateScheduleAppointment reads them at load time and WriteChanges writes them on every
    ''' change. m_dataField also backs both DetailTableName and DataField.
    ''' </summary>
    Private m_dataField As String = "usrPlanifDetail"
    Private m_startDateMember As String = "StartDate"
    Private m_endDateMember As String = "EndDate"
    Private m_subjectMember As String = "Subject"
    Private m_descriptionMember As String = "Descr"
    Private m_ownerMember As String = "ExEmplID"

    ''' <summary>
    ''' This is the only way to change the value that DataField returns, because the DataField
    ''' setter discards its input.
    ''' </summary>
    Public Property DetailTableName() As String
        Get
            Return Me.m_dataField
        End Get
        Set(ByVal Value As String)
            Me.m_dataField = Value
        End Set
    End Property
    ''' <summary>
    ''' The member-name properties are read at the time of use, so a new name applies to the next
    ''' LoadSchedule and to every later write-back. Appointments already in the grid are not
    ''' rebuilt.
    ''' </summary>
    Public Property StartDateMember() As String
        Get
            Return Me.m_startDateMember
        End Get
        Set(ByVal Value As String)
            Me.m_startDateMember = Value
        End Set
    End Property
    Public Property EndDateMember() As String
        Get
            Return Me.m_endDateMember
        End Get
        Set(ByVal Value As String)
            Me.m_endDateMember = Value
        End Set
    End Property
    Public Property SubjectMember() As String
        Get
            Return Me.m_subjectMember
        End Get
        Set(ByVal Value As String)
            Me.m_subjectMember = Value
        End Set
    End Property
    Public Property DescriptionMember() As String
        Get
            Return Me.m_descriptionMember
        End Get
        Set(ByVal Value As String)
            Me.m_descriptionMember = Value
        End Set
    End Property
    Public Property OwnerMember() As String
        Get
            Return Me.m_ownerMember
        End Get
        Set(ByVal Value As String)
            Me.m_ownerMember = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading Handle creates the window if it does not exist yet, so COM hosts always receive a
    ''' live handle.
    ''' </summary>
    Public ReadOnly Property Hwnd() As Integer
        Get
            Return Me.Handle.ToInt32
        End Get
    End Property

    Private m_workStartTime As TimeSpan
    ''' <summary>
    ''' The full TimeSpan goes to the grid, but the first displayed hour keeps only the whole hours.
    ''' For example, 08:30 sets DayStartHour to 8.
    ''' </summary>
    Public Property WorkStartTime() As TimeSpan
        Get
            Return Me.m_workStartTime
        End Get
        Set(ByVal Value As TimeSpan)
            Me.m_workStartTime = Value
            Me.ScheduleCtrl.WorkStartTime = Value
            Me.ScheduleCtrl.DayStartHour = Value.Hours

        End Set
    End Property
    Private m_workEndTime As TimeSpan
    ''' <summary>
    ''' The last displayed hour is one past the end hour, so a partial last hour stays visible. For
    ''' example, 17:30 gives DayEndHour 18, and 17:00 also gives 18.
    ''' </summary>
    Public Property WorkEndTime() As TimeSpan
        Get
            Return Me.m_workEndTime
        End Get
        Set(ByVal Value As TimeSpan)
            Me.m_workEndTime = Value
            Me.ScheduleCtrl.WorkEndTime = Value
            Me.ScheduleCtrl.DayEndHour = Value.Hours + 1
        End Set
    End Property
    ''' <summary>
    ''' FirstDate and LastDate report the range the grid is currently showing, so they change with
    ''' the view and with moving next or previous.
    ''' </summary>
    Public ReadOnly Property FirstDate() As Date
        Get
            Return Me.ScheduleCtrl.DateRange.Start
        End Get
    End Property
    Public ReadOnly Property LastDate() As Date
        Get
            Return Me.ScheduleCtrl.DateRange.End
        End Get
    End Property
    ''' <summary>
    ''' -1 means no current owner in both directions. The getter returns -1 when CurrentOwner is
    ''' Nothing, and the setter clears CurrentOwner when given -1. Any other value is passed to
    ''' Owners.Item.
    ''' </summary>
    Public Property CurrentOwnerID() As Integer
        Get
            If Me.ScheduleCtrl.CurrentOwner Is Nothing Then
                Return -1
            Else
                Return Me.ScheduleCtrl.CurrentOwner.Value
            End If
        End Get
        Set(ByVal Value As Integer)
            If Value = -1 Then
                Me.ScheduleCtrl.CurrentOwner = Nothing
            Else
                Me.ScheduleCtrl.CurrentOwner = Me.ScheduleCtrl.Owners.Item(Value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The button and the separator next to it are shown or hidden together, so no lone separator
    ''' is left behind.
    ''' </summary>
    Public Property ShowAllEmployeesButton() As Boolean
        Get
            Return Me.tlbAllEmployees.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.tlbAllEmployees.Visible = Value
            Me.tlbSep1.Visible = Value
        End Set
    End Property

#End Region

#Region "Implementation partielle de IDataBound"

    ''' <summary>
    ''' The data field comes from DetailTableName; the setter ignores its value.
    ''' </summary>
    Public Property DataField() As String Implements VelviDex.IDataBound.DataField
        Get
            Return Me.m_dataField
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
    Private m_dataSet As EvmeVio.IDataSet
    ''' <summary>
    ''' When unbound, the getter returns an empty string rather than Nothing. Assigning a non-null
    ''' object that does not implement EvmeVio.IDataSet raises InvalidCastException at the
    ''' assignment.
    ''' </summary>
    Public Property DataSource() As Object Implements VelviDex.IDataBound.DataSource
        Get
            If Me.m_dataSet Is Nothing Then Return ""
            Return m_dataSet
        End Get
        Set(ByVal Value As Object)
            m_dataSet = Value
            ' Unbinding only empties the grid; owners are left as they are. Binding always
            ' triggers a full reload.
            If Me.m_dataSet Is Nothing Then
                Me.ClearSchedule()
            Else
                Me.LoadSchedule()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Single values are never exchanged; the whole data set is the unit of binding.
    ''' </summary>
    Public Property DataValue() As Object Implements VelviDex.IDataBound.DataValue
        Get
            Return Nothing
        End Get
        Set(ByVal Value As Object)
        End Set
    End Property

    Public Sub SetInfo(ByRef Member As EvmeVio.IMember) Implements VelviDex.IDataBound.SetInfo
    End Sub

    ''' <summary>
    ''' Always reports date data, whatever members are configured.
    ''' </summary>
    Public ReadOnly Property SupportedDataTypes() As EvmeVio.DataTypeEnum Implements VelviDex.IDataBound.SupportedDataTypes
        Get
            Return EvmeVio.DataTypeEnum.dtDate
        End Get
    End Property
#End Region

#Region "Implementation partielle de IControlEvents"

    ''' <summary>
    ''' Assigned through Events1. NotifyChanges calls it with no null check, so it must be set
    ''' before any appointment is written back or deleted.
    ''' </summary>
    Private m_controlEvents As VelviDex.CControlEvents

    Public Property Tag1() As String Implements VelviDex.IControlEvents.Tag1
        Get
            Return ""
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

#End Region

#Region "Implementation ev IEventSource"
    ''' <summary>
    ''' Optional. Each Raise*Event helper and RaiseCustomEvent check for Nothing and skip the
    ''' listener call when it is not set.
    ''' </summary>
    Private m_eventListener As VelviDex.IEventListener
    Public WriteOnly Property Events1() As VelviDex.CControlEvents Implements VelviDex.IEventSource.Events1
        Set(ByVal Value As VelviDex.CControlEvents)
            Me.m_controlEvents = Value
        End Set
    End Property

    Public WriteOnly Property EventListener() As VelviDex.IEventListener Implements VelviDex.IEventSource.EventListener
        Set(ByVal Value As VelviDex.IEventListener)
            Me.m_eventListener = Value
        End Set
    End Property

    ''' <summary>
    ''' Does nothing, so custom events cannot be muted by name.
    ''' </summary>
    Public Sub MuteCustomEvent(ByVal EventName As String, ByVal State As Boolean) Implements VelviDex.IEventSource.MuteCustomEvent
    End Sub

#End Region

    ''' <summary>
    ''' The grid is switched to multi-owner mode before the owner is added, so adding any owner
    ''' turns multi-owner display on.
    ''' </summary>
    Public Sub AddOwner(ByVal OwnerID As Integer, ByVal OwnerName As String)
        If Not Me.ScheduleCtrl.MultiOwner Then
            Me.ScheduleCtrl.MultiOwner = True
        End If
        Me.ScheduleCtrl.Owners.Add(OwnerID, OwnerName, 5)
    End Sub

    ''' <summary>
    ''' Multi-owner mode is turned off before the owners are removed. Appointments keep their Owner
    ''' values.
    ''' </summary>
    Public Sub ClearOwner()
        If Me.ScheduleCtrl.MultiOwner Then
            Me.ScheduleCtrl.MultiOwner = False
        End If
        Me.ScheduleCtrl.Owners.Clear()
    End Sub

#Region "IDataBound spcifique"

    ' flag utile afin de ne pas traiter les AddingAppointmentTest Evt lors de l'affichage
    ' et viter un AddingAppointment.
    Private m_isClearingAppointments, m_isLoadingAppointments As Boolean
    ''' <summary>
    ''' The flag lasts only for the Clear call. If the grid raises RemovingAppointment for these
    ''' appointments, DeleteAppointment leaves the data set's rows untouched, so emptying the
    ''' display never deletes records.
    ''' </summary>
    Private Sub ClearSchedule()
        Me.m_isClearingAppointments = True
        Me.ScheduleCtrl.Appointments.Clear()
        Me.m_isClearingAppointments = False
    End Sub

    ''' <summary>
    ''' The loading flag is raised first, so appointments added here do not create new rows or fire
    ''' AddingAppointmentTest. Owners are requested before any appointment is built so
    ''' CreateScheduleAppointment can assign them. The grid is then emptied and rebuilt from the
    ''' first row to EOF.
    ''' </summary>
    Private Sub LoadSchedule()
        Me.m_isLoadingAppointments = True
        Me.PopulateOwnersCombo()
        Me.ClearSchedule()
        Me.m_dataSet.MoveFirst()
        While Not Me.m_dataSet.EOF
            ' Each appointment arrives with its Tag already set, and while the loading flag is up
            ' AddAppointment does not add a data set row.
            Me.ScheduleCtrl.Appointments.Add(Me.CreateScheduleAppointment)
            Me.m_dataSet.MoveNext()
        End While
        Dim appo As Janus.Windows.Schedule.ScheduleAppointmentOwner
        If Me.m_handleMultiOwner Then
            ' Runs only after every appointment exists, so each owner's icon reflects the whole
            ' loaded set.
            For Each appo In Me.ScheduleCtrl.Owners
                Me.UpdateOwnerIcon(appo.Value)
            Next
        End If
        ' The grid jumps to the start date of the first row. An empty data set falls back to the
        ' current date and time.
        If Me.m_dataSet.Count > 0 Then
            Me.m_dataSet.MoveFirst()
            Me.ScheduleCtrl.Date = Me.m_dataSet.Section.Members.Item(Me.m_startDateMember).Value.CurrentValue
        Else
            Me.ScheduleCtrl.Date = Now
        End If
        Me.m_isLoadingAppointments = False
    End Sub

#Region " copie & wizz: AddAppointment"
    ' Copi/colle  partir d'ADO de PageData sans controle ACL
    Private Sub AddAppointment(ByVal Appointment As Janus.Windows.Schedule.ScheduleAppointment)
        ' An appointment the user typed in has no info yet, and is not a temporary owner's.
        If Appointment.Tag Is Nothing Then Appointment.Tag = New ScheduleAppointmentInfo(False)
        ' Write-back happens only for user-typed appointments while a data set is bound.
        ' m_dataSet.Add creates the row that WriteChanges then fills.
        If Not Me.m_isLoadingAppointments AndAlso Not Me.m_dataSet Is Nothing Then
            Me.m_dataSet.Add()
            Me.WriteChanges(Appointment)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Data set positions are 1-based and grid indexes 0-based. For example, with Count 3, index 2
    ''' moves to Position 3, while index 3 fails the test and leaves the current position as it is
    ''' (for example, the row just created by m_dataSet.Add).
    ''' </summary>
    Private Sub WriteChanges(ByVal Appointment As Janus.Windows.Schedule.ScheduleAppointment)
        If (Appointment.Index + 1) <= Me.m_dataSet.Count Then
            Me.m_dataSet.Position = Appointment.Index + 1
        End If
        With Me.m_dataSet.Section.Members
            .Item(Me.m_startDateMember).Value.CurrentValue = Appointment.StartTime
            .Item(Me.m_endDateMember).Value.CurrentValue = Appointment.EndTime
            .Item(m_subjectMember).Value.CurrentValue = Appointment.Text
            .Item(m_descriptionMember).Value.CurrentValue = Appointment.Description
            ' An appointment without an owner, or one only shown under a temporary owner, stores a
            ' null owner and is shown bold. A real owner is stored as an Integer and shown not
            ' bold, so bold marks appointments with no saved owner.
            If Appointment.Owner Is Nothing OrElse CType(Appointment.Tag, ScheduleAppointmentInfo).IsTempOwner Then
                ' Cas ou c'est le TempOwner que l'on correspond
                .Item(m_ownerMember).Value.CurrentValue = System.DBNull.Value
                If Me.m_handleMultiOwner Then
                    Appointment.FormatStyle.FontBold = Janus.Windows.Schedule.TriState.True
                End If
            Else
                ' Cas ou c'est un VraiOwner que l'on correspond
                .Item(m_ownerMember).Value.CurrentValue = CInt(Appointment.Owner)
                If Me.m_handleMultiOwner Then
                    Appointment.FormatStyle.FontBold = Janus.Windows.Schedule.TriState.False
                End If
            End If
        End With
        ' The order is: value-change notification, then the .NET AppointmentChanged event, then
        ' the listener's custom event. The appointment's Tag must already hold a
        ' ScheduleAppointmentInfo.
        Me.NotifyChanges()
        RaiseEvent AppointmentChanged(CType(Appointment.Tag, ScheduleAppointmentInfo).ID, Appointment.Index)
        Me.RaiseAppointmentChangedEvent(Appointment)
    End Sub
#Region " copie & wizz: DeleteAppointment"
    ' Copi/colle  partir d'ADO de PageData, sans specificit ACl
    Private Sub DeleteAppointment(ByVal Appointment As Janus.Windows.Schedule.ScheduleAppointment)
        ' During ClearSchedule, removals only affect the display. Otherwise the matching row, at
        ' Index + 1, is deleted from the data set and the change is reported.
        If Not Me.m_isClearingAppointments Then
            Me.m_dataSet.Position = Appointment.Index + 1
            Me.m_dataSet.Delete(Nothing)
            Me.NotifyChanges()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Every write-back and delete reports through this single call to the CControlEvents object
    ''' supplied in Events1.
    ''' </summary>
    Friend Sub NotifyChanges()
        Me.m_controlEvents.RaiseValueChange(Me)
    End Sub

    Private Sub ScheduleCtrl_AppointmentChanged(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentChangeEventArgs) Handles ScheduleCtrl.AppointmentChanged
        ' An owner change on a temporary-owner appointment is ignored, because
        ' ShowAppointmentTemporarily marks the appointment temporary before moving it under the
        ' current owner. Without this check, switching owners would write back every temporary
        ' appointment. Every other change, including an owner change on a non-temporary
        ' appointment, is written back.
        If (e.PropertyChanged <> Janus.Windows.Schedule.AppointmentChange.Owner) OrElse Not CType(e.Appointment.Tag, ScheduleAppointmentInfo).IsTempOwner Then
            Me.WriteChanges(e.Appointment)
        End If
    End Sub
    Private Sub ScheduleCtrl_AppointmentAdded(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles ScheduleCtrl.AppointmentAdded
        Me.AddAppointment(e.Appointment)
    End Sub
    Private Sub ScheduleCtrl_RemovingAppointment(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentCancelEventArgs) Handles ScheduleCtrl.RemovingAppointment
        Me.DeleteAppointment(e.Appointment)
    End Sub
    ''' <summary>
    ''' Skipped during LoadSchedule. Otherwise the .NET event decides first, and its Cancel value is
    ''' passed to the listener. RaiseCustomEvent does not ask the listener once Cancel is True, and
    ''' the final value cancels the add in the grid.
    ''' </summary>
    Private Sub ScheduleCtrl_AddingAppointment(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AddAppointmentEventArgs) Handles ScheduleCtrl.AddingAppointment
        If Not Me.m_isLoadingAppointments Then
            Dim Cancel As Boolean
            RaiseEvent AddingAppointmentTest(Cancel)
            e.Cancel = Cancel
            Me.RaiseCustomEvent("AddingAppointmentTest", e.Appointment, True, e.Cancel)
        End If
    End Sub
    Private Sub ScheduleCtrl_AppointmentDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.Schedule.AppointmentEventArgs) Handles ScheduleCtrl.AppointmentDoubleClick
        Dim OwnerID, AppointmentID As Integer
        Dim Processed As Boolean

        ' The owner reported to handlers is -1 both when there is no owner and when the owner is
        ' only temporary.
        If e.Appointment.Owner Is Nothing OrElse CType(e.Appointment.Tag, ScheduleAppointmentInfo).IsTempOwner Then
            OwnerID = -1
        Else
            OwnerID = CInt(e.Appointment.Owner)
        End If
        Dim oldowner As Integer = OwnerID
        AppointmentID = CType(e.Appointment.Tag, ScheduleAppointmentInfo).ID
        RaiseEvent AppointmentDoubleClick(OwnerID, AppointmentID, Processed)
        Me.RaiseAppointmentDoubleClickEvent(OwnerID, AppointmentID, Processed)
        ' Only a processed answer with a different owner changes anything. For example, owner 7
        ' changed to 12 sets Owner to 12, writes it back and refreshes the icon of owner 12. A
        ' change to -1 instead removes the owner and lets ShowAppointmentTemporarily decide
        ' whether to show the appointment under the current owner.
        If Processed AndAlso OwnerID <> oldowner Then
            ' Si Owner Change alors ce n'est plus un tempowner
            CType(e.Appointment.Tag, ScheduleAppointmentInfo).IsTempOwner = False
            If OwnerID = -1 Then
                e.Appointment.Owner = Nothing
                Me.ShowAppointmentTemporarily(e.Appointment)
            Else
                e.Appointment.Owner = OwnerID
                Me.WriteChanges(e.Appointment)
            End If
            Dim appo As Janus.Windows.Schedule.ScheduleAppointmentOwner
            ' The icon is refreshed only if the new owner value exists in the owner list, since
            ' UpdateOwnerIcon looks the owner up with Owners.Item.
            For Each appo In Me.ScheduleCtrl.Owners
                If CInt(appo.Value) = OwnerID Then
                    Me.UpdateOwnerIcon(OwnerID)
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub ScheduleCtrl_SelectedAppointmentsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ScheduleCtrl.SelectedAppointmentsChanged
        Dim AppointmentID, AppointmentIndex, OwnerID As Integer

        AppointmentID = -1
        AppointmentIndex = -1
        OwnerID = -1
        ' Only the first selected appointment is reported, and -1 is used for each value when
        ' nothing is selected. Unlike the double-click handler, a temporary owner is reported here
        ' as the owner.
        If Me.ScheduleCtrl.SelectedAppointments.Count > 0 Then
            With Me.ScheduleCtrl.SelectedAppointments(0)
                AppointmentID = CType(.Tag, ScheduleAppointmentInfo).ID
                AppointmentIndex = .Index
                If Not .Owner Is Nothing Then OwnerID = CInt(.Owner)
            End With
        End If
        RaiseEvent AppointmentSelected(AppointmentID, AppointmentIndex, OwnerID)
        Me.RaiseAppointmentSelectedEvent(AppointmentID, AppointmentIndex, OwnerID)
    End Sub
    Private Sub ScheduleCtrl_CurrentOwnerChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ScheduleCtrl.CurrentOwnerChanged
        ' Temporary appointments are moved under the new current owner before anyone is told, so
        ' handlers already see the updated placement.
        Me.RefreshTemporaryAppointments()
        RaiseEvent CurrentOwnerChanged(Me.GetCurrentOwnerValue)
        Me.RaiseCurrentOwnerChangedEvent()
    End Sub
    Private Sub ScheduleCtrl_ViewChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ScheduleCtrl.ViewChanged
        ' Every view button is released first, so at most one stays pushed. A view not listed
        ' below leaves all of them released. This handler keeps the buttons in step and raises no
        ' event; the toolbar handler raises ViewChanged.
        tlbDay.Pushed = False
        tlbWorkWeek.Pushed = False
        tlbWeek.Pushed = False
        tlbMonth.Pushed = False
        Select Case Me.ScheduleCtrl.View
            Case Janus.Windows.Schedule.ScheduleView.Day
                tlbDay.Pushed = True
            Case Janus.Windows.Schedule.ScheduleView.WorkWeek
                tlbWorkWeek.Pushed = True
            Case Janus.Windows.Schedule.ScheduleView.Week
                tlbWeek.Pushed = True
            Case Janus.Windows.Schedule.ScheduleView.Month
                tlbMonth.Pushed = True
        End Select
    End Sub
    Private Sub ScheduleCtrl_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles ScheduleCtrl.Scroll
        RaiseEvent Scroll()
        Me.RaiseScrollEvent()
    End Sub

#Region "Raise d'evnement utilisateur"

    ''' <summary>
    ''' Nothing is sent when the caller uses Cancel and it is already True, or when no listener is
    ''' set. Otherwise the appointment's start, end, subject and description go into the parameters,
    ''' and Cancel goes with them when UseCancelParam is set. Cancel is read back, and unless it
    ''' ended up True the four values are copied back, so the listener may edit the appointment
    ''' before it is added.
    ''' </summary>
    Private Sub RaiseCustomEvent(ByVal EventName As String, ByVal Appointment As Janus.Windows.Schedule.ScheduleAppointment, ByVal UseCancelParam As Boolean, ByRef CancelValue As Boolean)
        Dim params As LormeVio.CParameters = New LormeVio.CParametersClass
        If Not (UseCancelParam AndAlso CancelValue) Then
            If Not Me.m_eventListener Is Nothing Then
                Dim AppointmentStartDate, AppointmentEndDate As DateTime
                Dim AppointmentSubject As String, AppointmentDescription As String
                With Appointment
                    AppointmentStartDate = .StartTime
                    AppointmentEndDate = .EndTime
                    AppointmentSubject = .Text
                    AppointmentDescription = .Description
                End With
                With params
                    .AddParameter("AppointmentStartDate", AppointmentStartDate)
                    .AddParameter("AppointmentEndDate", AppointmentEndDate)
                    .AddParameter("AppointmentSubject", AppointmentSubject)
                    .AddParameter("AppointmentDescription", AppointmentDescription)
                End With
                If UseCancelParam Then
                    params.AddParameter("Cancel", CancelValue)
                End If
                Me.m_eventListener.RaiseCustomEvent(EventName, params)
                If UseCancelParam Then
                    CancelValue = CBool(params("Cancel").Value)
                End If
                ' récupère les valeurs possiblement modifiées par le listener
                If Not (UseCancelParam AndAlso CancelValue) Then
                    With Appointment
                        .StartTime = CDate(params("AppointmentStartDate").Value)
                        .EndTime = CDate(params("AppointmentEndDate").Value)
                        .Text = CStr(params("AppointmentSubject").Value)
                        .Description = CStr(params("AppointmentDescription").Value)
                    End With
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The listener is asked only when no .NET handler marked the request Processed. The listener's
    ''' Processed value is then returned to the caller.
    ''' </summary>
    Private Overloads Sub RaiseRequestOwnersEvent(ByRef Processed As Boolean)
        If Not Processed Then
            ' @FIX - ce test existait dans l'appli DC_Object 
            '        avant le dplacement de la partie Owners de CSI dans l'vent RequestOwners
            '        je le repute ncessaire car CSI modifie la collection des owners
            '        en dehors du handler de l'vnement RequestOwners
            '        et l'empche par cette voie de signaler que le traitement ete "Processed"
            If Not Me.m_eventListener Is Nothing Then
                Dim params As LormeVio.CParameters = New LormeVio.CParametersClass
                params.AddParameter("Processed", Processed)
                Me.m_eventListener.RaiseCustomEvent("RequestOwners", params)
                Processed = CBool(params("Processed").Value)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Follows the same rule: the listener is asked only if no .NET handler processed the question.
    ''' Both CanShow and Processed are read back from it.
    ''' </summary>
    Private Overloads Sub RaiseCanShowAppointmentEvent(ByVal Appointment As Janus.Windows.Schedule.ScheduleAppointment, ByVal OwnerID As Integer, ByRef CanShow As Boolean, ByRef Processed As Boolean)
        If Not Processed Then
            ' @FIX - idem RaiseRequestOwnersEvent (voir ci-dessus)
            If Not Me.m_eventListener Is Nothing Then
                Dim params As LormeVio.CParameters = New LormeVio.CParametersClass
                With params
                    .AddParameter("AppointmentID", CType(Appointment.Tag, ScheduleAppointmentInfo).ID)
                    .AddParameter("OwnerID", OwnerID)
                    .AddParameter("CanShow", CanShow)
                    .AddParameter("Processed", Processed)
                End With
                Me.m_eventListener.RaiseCustomEvent("CanShowAppointment", params)
                CanShow = CBool(params("CanShow").Value)
                Processed = CBool(params("Processed").Value)
            End If
        End If
    End Sub
    ''' <summary>
    ''' OwnerID is read back along with Processed, so the listener can reassign the owner just as a
    ''' .NET handler can.
    ''' </summary>
    Private Overloads Sub RaiseAppointmentDoubleClickEvent(ByRef OwnerID As Integer, ByVal AppointmentID As Integer, ByRef Processed As Boolean)
        If Not Processed Then
            ' @FIX - idem RaiseRequestOwnersEvent (voir ci-dessus)
            If Not Me.m_eventListener Is Nothing Then
                Dim params As LormeVio.CParameters = New LormeVio.CParametersClass
                With params
                    .AddParameter("OwnerID", OwnerID)
                    .AddParameter("AppointmentID", AppointmentID)
                    .AddParameter("Processed", Processed)
                End With
                Me.m_eventListener.RaiseCustomEvent("AppointmentDoubleClick", params)
                OwnerID = CInt(params("OwnerID").Value)
                Processed = CBool(params("Processed").Value)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Notification only: no parameter is read back.
    ''' </summary>
    Private Overloads Sub RaiseAppointmentChangedEvent(ByVal Appointment As Janus.Windows.Schedule.ScheduleAppointment)
        If Not Me.m_eventListener Is Nothing Then
            Dim params As LormeVio.CParameters = New LormeVio.CParametersClass
            With params
                .AddParameter("AppointmentID", CType(Appointment.Tag, ScheduleAppointmentInfo).ID)
                .AddParameter("AppointmentIndex", Appointment.Index)
            End With
            Me.m_eventListener.RaiseCustomEvent("AppointmentChanged", params)
        End If
    End Sub
    ''' <summary>
    ''' The same -1 conventions as the .NET AppointmentSelected event apply.
    ''' </summary>
    Private Overloads Sub RaiseAppointmentSelectedEvent(ByVal AppointmentID As Integer, ByVal AppointmentIndex As Integer, ByVal OwnerID As Integer)
        If Not Me.m_eventListener Is Nothing Then
            Dim params As LormeVio.CParameters = New LormeVio.CParametersClass
            With params
                .AddParameter("AppointmentID", AppointmentID)
                .AddParameter("AppointmentIndex", AppointmentIndex)
                .AddParameter("OwnerID", OwnerID)
            End With
            Me.m_eventListener.RaiseCustomEvent("AppointmentSelected", params)
        End If
    End Sub
    ''' <summary>
    ''' Scroll, ViewChanged, MoveNext and MovePrevious send no parameters, so Nothing is passed in
    ''' place of a parameter collection.
    ''' </summary>
    Private Sub RaiseScrollEvent()
        If Not Me.m_eventListener Is Nothing Then
            Me.m_eventListener.RaiseCustomEvent("Scroll", Nothing)
        End If
    End Sub
    Private Sub RaiseViewChangedEvent()
        If Not Me.m_eventListener Is Nothing Then
            Me.m_eventListener.RaiseCustomEvent("ViewChanged", Nothing)
        End If
    End Sub
    Private Sub RaiseMoveNextEvent()
        If Not Me.m_eventListener Is Nothing Then
            Me.m_eventListener.RaiseCustomEvent("MoveNext", Nothing)
        End If
    End Sub
    Private Sub RaiseMovePreviousEvent()
        If Not Me.m_eventListener Is Nothing Then
            Me.m_eventListener.RaiseCustomEvent("MovePrevious", Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Sends the same value the .NET CurrentOwnerChanged event received, with -1 for no current
    ''' owner.
    ''' </summary>
    Private Sub RaiseCurrentOwnerChangedEvent()
        If Not Me.m_eventListener Is Nothing Then
            Dim params As LormeVio.CParameters = New LormeVio.CParametersClass
            With params
                .AddParameter("OwnerID", Me.GetCurrentOwnerValue)
            End With
            Me.m_eventListener.RaiseCustomEvent("CurrentOwnerChanged", params)
        End If
    End Sub

#End Region


#Region " copy & wizz "

    ''' <summary>
    ''' Goes through the WorkStartTime property, so the grid's displayed hours follow. For example,
    ''' (8, 30, 0) gives DayStartHour 8.
    ''' </summary>
    Public Sub SetWorkStartTime(ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer)
        Me.WorkStartTime = New TimeSpan(hours, minutes, seconds)
    End Sub

    ''' <summary>
    ''' Likewise (17, 30, 0) sets WorkEndTime to 17:30 and DayEndHour to 18.
    ''' </summary>
    Public Sub SetWorkEndTime(ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer)
        Me.WorkEndTime = New TimeSpan(hours, minutes, seconds)
    End Sub

#Region " copy & wizz: RefreshTemporaryAppointments"

    ''' <summary>
    ''' Every appointment is passed in, but ShowAppointmentTemporarily only acts on appointments
    ''' with no owner or a temporary one.
    ''' </summary>
    Public Sub RefreshTemporaryAppointments()
        Dim appo As Janus.Windows.Schedule.ScheduleAppointment
        If Me.m_handleMultiOwner Then
            For Each appo In Me.ScheduleCtrl.Appointments
                Me.ShowAppointmentTemporarily(appo)
            Next
        End If
    End Sub
#End Region

#Region " copy & wizz: AddScheduleAppointment"

    ''' <summary>
    ''' Owner -1 means no owner. The owner argument is used only when the grid is in multi-owner
    ''' mode, and it is otherwise ignored.
    ''' </summary>
    Public Sub AddScheduleAppointment(ByVal ID As Integer, ByVal Text As String, ByVal Description As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Owner As Integer)
        Dim appo As Janus.Windows.Schedule.ScheduleAppointment

        appo = New Janus.Windows.Schedule.ScheduleAppointment(StartDate, EndDate)
        With appo
            .Text = Text
            .Description = Description
            .Tag = New ScheduleAppointmentInfo(ID)
            If Me.ScheduleCtrl.MultiOwner Then
                If Owner = -1 Then
                    Me.ShowAppointmentTemporarily(appo)
                Else
                    .Owner = Owner
                    If Me.m_handleMultiOwner Then
                        .FormatStyle.FontBold = Janus.Windows.Schedule.TriState.False
                    End If
                End If
            End If
        End With
        Me.ScheduleCtrl.Appointments.Add(appo)
        ' Only the first appointment in the grid moves the displayed date to its start.
        If Me.ScheduleCtrl.Appointments.Count = 1 Then
            Me.ScheduleCtrl.Date = StartDate
        End If
    End Sub
#End Region

#Region " copy & wizz: CreateScheduleAppointment"
    ''' <summary>
    ''' Reads the row at the data set's current position, so the caller must have positioned it. The
    ''' ID member name is fixed, unlike the configurable member names.
    ''' </summary>
    Private Function CreateScheduleAppointment() As Janus.Windows.Schedule.ScheduleAppointment
        Dim appo As New Janus.Windows.Schedule.ScheduleAppointment(
            Me.m_dataSet.Section.Members.Item(Me.m_startDateMember).Value.CurrentValue,
            Me.m_dataSet.Section.Members.Item(Me.m_endDateMember).Value.CurrentValue)
        With Me.m_dataSet.Section.Members
            appo.Text = .Item(Me.m_subjectMember).Value.CurrentValue
            appo.Description = .Item(Me.m_descriptionMember).Value.CurrentValue
            appo.Tag = New ScheduleAppointmentInfo(CInt(.Item("ID").Value.CurrentValue))
            If Me.ScheduleCtrl.MultiOwner Then
                ' A null owner column makes the appointment a candidate for temporary display;
                ' otherwise the stored owner is assigned and shown not bold.
                If .Item(Me.m_ownerMember).Value.IsNull Then
                    Me.ShowAppointmentTemporarily(appo)
                Else
                    appo.Owner = .Item(Me.m_ownerMember).Value.CurrentValue
                    If Me.m_handleMultiOwner Then
                        appo.FormatStyle.FontBold = Janus.Windows.Schedule.TriState.False
                    End If
                End If
            End If
        End With
        ' While the data set holds exactly one row, the grid moves to that row's start date.
        If Me.m_dataSet.Count = 1 Then
            Me.ScheduleCtrl.Date = Me.m_dataSet.Section.Members.Item(Me.m_startDateMember).Value.CurrentValue
        End If
        Return appo
    End Function

#End Region

#Region " copy & wizz: ShowAppointmentTemporarily"
    ''' <summary>
    ''' Only acts on appointments that have no owner or are already temporary. The .NET event is
    ''' asked first, then the listener if the event was not processed.
    ''' </summary>
    Private Sub ShowAppointmentTemporarily(ByVal Appointment As Janus.Windows.Schedule.ScheduleAppointment)
        Dim ShowAppointment, Processed As Boolean
        If Me.m_handleMultiOwner Then
            If Appointment.Owner Is Nothing OrElse CType(Appointment.Tag, ScheduleAppointmentInfo).IsTempOwner Then
                RaiseEvent CanShowAppointment(CType(Appointment.Tag, ScheduleAppointmentInfo).ID, Me.GetCurrentOwnerValue, ShowAppointment, Processed)
                Me.RaiseCanShowAppointmentEvent(Appointment, Me.GetCurrentOwnerValue, ShowAppointment, Processed)
                ' The appointment is shown only when someone processed the question and allowed
                ' it. For example, with current owner 4 and both answers True, it becomes
                ' temporary under owner 4. If nobody answers, it ends up with no owner and not
                ' temporary.
                If Processed AndAlso ShowAppointment Then
                    ' The flag is set before Owner changes, so ScheduleCtrl_AppointmentChanged
                    ' ignores this placement and writes nothing back.
                    CType(Appointment.Tag, ScheduleAppointmentInfo).IsTempOwner = True
                    If Me.ScheduleCtrl.CurrentOwner Is Nothing Then
                        Appointment.Owner = Nothing
                    Else
                        Appointment.Owner = Me.ScheduleCtrl.CurrentOwner.Value
                    End If
                Else
                    CType(Appointment.Tag, ScheduleAppointmentInfo).IsTempOwner = False
                    Appointment.Owner = Nothing
                End If
            End If
        End If
    End Sub
#End Region

#Region " copy & wizz: PopulateOwnersCombo"
    ''' <summary>
    ''' Fills nothing itself: owners come from whatever the RequestOwners handlers or the listener
    ''' do, for example by calling AddOwner.
    ''' </summary>
    Private Sub PopulateOwnersCombo()
        Dim Processed As Boolean
        RaiseEvent RequestOwners(Processed)
        Me.RaiseRequestOwnersEvent(Processed)
    End Sub
#End Region

#Region " copy & wizz: tlbSchedule_ButtonClick"
    Private Sub tlbSchedule_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbSchedule.ButtonClick
        ' Buttons are dispatched by their position in the toolbar, so reordering the buttons
        ' changes which action runs. Positions not listed here do nothing.
        Select Case Me.tlbSchedule.Buttons.IndexOf(e.Button)
            Case 0 ' Prev
                Me.ScheduleCtrl.MovePrevious()
                RaiseEvent MovePrevious()
                Me.RaiseMovePreviousEvent()
            Case 1 ' Next
                Me.ScheduleCtrl.MoveNext()
                RaiseEvent MoveNext()
                Me.RaiseMoveNextEvent()
            Case 3 'Mutli-Owner
                ' MultiOwner is kept the opposite of the pushed state, so a pushed button shows
                ' all owners together and also clears the current owner.
                e.Button.Pushed = Not e.Button.Pushed
                Me.ScheduleCtrl.MultiOwner = Not e.Button.Pushed
                If e.Button.Pushed Then
                    Me.ScheduleCtrl.CurrentOwner = Nothing
                End If
            Case 5 'Day
                Me.ScheduleCtrl.View = Janus.Windows.Schedule.ScheduleView.Day
                RaiseEvent ViewChanged()
                Me.RaiseViewChangedEvent()
            Case 6 'Work Week
                Me.ScheduleCtrl.View = Janus.Windows.Schedule.ScheduleView.WorkWeek
                RaiseEvent ViewChanged()
                Me.RaiseViewChangedEvent()
            Case 7 'Week
                Me.ScheduleCtrl.View = Janus.Windows.Schedule.ScheduleView.Week
                RaiseEvent ViewChanged()
                Me.RaiseViewChangedEvent()
            Case 8 'Month
                ' The week count is set before the view switches to Month.
                Me.ScheduleCtrl.Weeks = 5
                Me.ScheduleCtrl.View = Janus.Windows.Schedule.ScheduleView.Month
                RaiseEvent ViewChanged()
                Me.RaiseViewChangedEvent()

            Case 10 'Print Preview
                ' The dialog is disposed in Finally even when showing it fails, and print errors
                ' are reported in a message box instead of being thrown.
                Dim tPrintPreviewDlg As New PrintPreviewDialog
                tPrintPreviewDlg.Document = Me.spdSchedulePrintDoc
                tPrintPreviewDlg.UseAntiAlias = True
                Try
                    tPrintPreviewDlg.ShowDialog()
                Catch Exp As Exception
                    MessageBox.Show(Exp.Message, "Tordezo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    tPrintPreviewDlg.Dispose()
                End Try

            Case 11 ' Print
                Try
                    Me.spdSchedulePrintDoc.Print()
                Catch Exp As Exception
                    MessageBox.Show(Exp.Message, "Tordezo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

        End Select
    End Sub
#End Region

#End Region

#End Region

    ''' <summary>
    ''' Set to True in the constructor; it enables the temporary-owner, bold-marking and icon logic.
    ''' </summary>
    Private m_handleMultiOwner As Boolean
    ''' <summary>
    ''' Image 0 is used when at least one appointment really belongs to this owner, with temporary
    ''' placements not counted, and image 5 otherwise. The search stops at the first match.
    ''' </summary>
    Private Sub UpdateOwnerIcon(ByVal OwnerValue As Integer)
        Dim bConnected As Boolean
        Dim appo As Janus.Windows.Schedule.ScheduleAppointment
        If Me.m_handleMultiOwner Then
            For Each appo In Me.ScheduleCtrl.Appointments
                If CInt(appo.Owner) = OwnerValue AndAlso Not CType(appo.Tag, ScheduleAppointmentInfo).IsTempOwner Then
                    bConnected = True
                    Exit For
                End If
            Next
            If bConnected Then
                Me.ScheduleCtrl.Owners.Item(OwnerValue).ImageIndex = 0
            Else
                Me.ScheduleCtrl.Owners.Item(OwnerValue).ImageIndex = 5
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the full exception text, including the stack trace, in place of the default
    ''' unhandled-exception dialog.
    ''' </summary>
    Private Sub ThreadExceptionHandler(ByVal sender As [Object], ByVal e As ThreadExceptionEventArgs)
        MessageBox.Show(e.Exception.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub Schedule_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        RemoveHandler Application.ThreadException, AddressOf Me.ThreadExceptionHandler
    End Sub

    ''' <summary>
    ''' Changes the UI culture of the whole calling thread, not only of this control. Any failure is
    ''' shown in a message box and construction continues.
    ''' </summary>
    Private Sub SetCurrentUICulture()
        Dim ciApp As RalleRix.CApplication = (New RalleRix.CAppObject).Application
        Try
            Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(ciApp.Languages.DisplayCulture.Lcid)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Reads numbered texts from the "DynaSchedule" group. Buttons that show text reuse that same
    ''' text as their tooltip.
    ''' </summary>
    Private Sub Translate()
        Dim ciApp As RalleRix.CApplication = (New RalleRix.CAppObject).Application
        With ciApp.Languages
            Me.tlbPrev.ToolTipText = .GetText(3, "DynaSchedule")
            Me.tlbNext.ToolTipText = .GetText(4, "DynaSchedule")
            Me.tlbAllEmployees.Text = .GetText(11, "DynaSchedule")
            Me.tlbAllEmployees.ToolTipText = Me.tlbAllEmployees.Text
            Me.tlbDay.Text = .GetText(5, "DynaSchedule")
            Me.tlbDay.ToolTipText = Me.tlbDay.Text
            Me.tlbWorkWeek.Text = .GetText(6, "DynaSchedule")
            Me.tlbWorkWeek.ToolTipText = Me.tlbWorkWeek.Text
            Me.tlbWeek.Text = .GetText(7, "DynaSchedule")
            Me.tlbWeek.ToolTipText = Me.tlbWeek.Text
            Me.tlbMonth.Text = .GetText(8, "DynaSchedule")
            Me.tlbMonth.ToolTipText = Me.tlbMonth.Text
            Me.tlbPrintPreview.ToolTipText = .GetText(9, "DynaSchedule")
            Me.tlbPrint.ToolTipText = .GetText(10, "DynaSchedule")
        End With
    End Sub

    ''' <summary>
    ''' Uses the same -1 rule as the CurrentOwnerID getter and is used when raising owner-related
    ''' events.
    ''' </summary>
    Private Function GetCurrentOwnerValue() As Integer
        If Me.ScheduleCtrl.CurrentOwner Is Nothing Then
            Return -1
        Else
            Return Me.ScheduleCtrl.CurrentOwner.Value()
        End If
    End Function

    ''' <summary>
    ''' Load fires when the control is first shown, so a date set earlier by LoadSchedule or
    ''' AddScheduleAppointment is replaced by today's date.
    ''' </summary>
    Private Sub Schedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ScheduleCtrl.Date = Today 'Job de user plutt
    End Sub
End Class
