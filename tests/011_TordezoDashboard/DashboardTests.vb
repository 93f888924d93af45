Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports Tordezo.Dashboard
Imports Tordezo.Foundation
Imports Xunit

''' <summary>
''' The dashboard's jobs through its own classes, as its main window joins them, on the
''' framework and SQL Server stand-ins. One process holds one framework, so the tests share it.
''' </summary>
Public Class DashboardTests
    Implements IClassFixture(Of DashboardFixture)

    ''' <summary>
    ''' Taking the fixture makes xUnit build it once for the whole class and hand the same instance
    ''' to each test. Nothing is kept from it, because what it sets up (the licences and the opened
    ''' database) lives in the shared application state that the tests reach through Instances.
    ''' </summary>
    Public Sub New(ByVal fixture As DashboardFixture)
    End Sub

    ''' <summary>
    ''' Starts a timer on the calling thread that answers each message box the program shows (closing
    ''' it, which is not "Yes") and keeps its text.
    ''' </summary>
    Private Shared Function AnswerMessageBoxes(ByVal shown As List(Of String)) As Timer
        ' Timer here is the Windows Forms timer. It ticks only while the creating thread pumps
        ' messages, so the ticks fire inside the modal loops of the message boxes that the code
        ' under test shows.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' OpenForms is copied to an array first, because closing a form
                                   ' removes it from the collection being walked.
                                   For Each form As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToArray()
                                       ' The form behind a message box is matched by its type
                                       ' name, because its class cannot be named in code here.
                                       If form.GetType().Name = "MessageBoxForm" Then
                                           ' Each private string field of the box is read by
                                           ' reflection. The longest one is kept as the message,
                                           ' with Nothing counted as length 0. For example, a
                                           ' caption of 7 characters and a message of 40 give the
                                           ' 40-character text.
                                           Dim texts = form.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(form)))
                                           shown.Add(texts.OrderByDescending(Function(t) If(t, "").Length).FirstOrDefault())
                                           ' Closing the box ends its modal loop, so the call that
                                           ' showed it returns and the program goes on.
                                           form.Close()
                                       End If
                                   Next
                               End Sub
        ' The timer keeps answering boxes until the caller stops it, which each caller does right
        ' after the call that may show boxes has returned.
        timer.Start()
        Return timer
    End Function

    ''' <summary>
    ''' Builds a chart with one series, named like the chart, on the given source. The tests refresh
    ''' it with RefreshData and read it back through Values.
    ''' </summary>
    Private Shared Function NewChart(ByVal title As String, ByVal source As IDataSource) As Chart
        Dim chart As New Chart
        chart.Title = title
        Dim series As New ChartSeries(title)
        series.DataSource = source
        chart.SeriesCollection.Add(series)
        ' The chart is attached to a control that is never shown, and its settings are applied
        ' before it is returned, so callers can refresh it and read its elements without any
        ' window.
        chart.Attach(New Control)
        chart.ApplySettings(True)
        Return chart
    End Function

    Private Shared Function Values(ByVal chart As Chart) As String()
        ' Reads only the first series, one "Name=YValue" per element in the order the chart holds
        ' them. For example, counts Ann 2 and Bob 1 give {"Ann=2", "Bob=1"}.
        Return chart.SeriesCollection(0).Series.Elements.Cast(Of dotnetCHARTING.WinForms.Element)().Select(Function(e) e.Name & "=" & e.YValue).ToArray()
    End Function

    ''' <summary>
    ''' Takes its arguments as flat pairs of invoice date and sales person. The pairs must be
    ''' complete, because the loop reads rows(i + 1) for each even i.
    ''' </summary>
    Private Shared Sub AddInvoices(ByVal ParamArray rows As Object())
        Dim database As Tordezo.Core.Database = Instances.Application.Database
        ' Every invoice is deleted first. The tests share one database, so each test counts only
        ' the rows it adds itself.
        database.ExecuteNonQuery("DELETE FROM InvoiHdr", Nothing)
        ' Step 2 walks the pairs. For example, (Today, "Ann", Today, "Bob") gives i = 0 and i = 2,
        ' which is two inserts.
        For i As Integer = 0 To rows.Length - 1 Step 2
            ' The values bind in order to @1 and @2. DBNull.Value can stand in the date place to
            ' insert an invoice without a date, as one test does.
            database.ExecuteNonQuery("INSERT INTO InvoiHdr (InvoiDate, SalesPerson) VALUES (@1, @2)", Nothing, rows(i), rows(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' Starts a timer that works through the program's dialogs one step at a time: each step
    ''' waits until its dialog is the topmost open window, then acts on it (posted to the dialog,
    ''' so that a dialog the action opens runs in its own loop while the next steps go on).
    ''' </summary>
    Private Shared Function Drive(ByVal ParamArray steps As Func(Of Form, Action)()) As Timer
        ' The step index is captured by the tick handler. It only moves forward when a step yields
        ' an action, so the steps run strictly in the order given, each at most once.
        Dim index As Integer = 0
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   Dim forms As FormCollection = Windows.Forms.Application.OpenForms
                                   ' Once every step has run, or while no form is open, a tick
                                   ' does nothing.
                                   If index >= steps.Length OrElse forms.Count = 0 Then Return
                                   ' The last entry of OpenForms is the most recently opened form,
                                   ' which is taken as the topmost dialog.
                                   Dim top As Form = forms(forms.Count - 1)
                                   ' A dialog that exists but is not yet visible is skipped until
                                   ' a later tick, so actions never run on a dialog whose
                                   ' ShowDialog has not yet shown it.
                                   If Not top.Visible Then Return
                                   ' A step answers Nothing when the top form is not its dialog.
                                   ' The same step is then tried again on the next tick.
                                   Dim act As Action = steps(index)(top)
                                   If act IsNot Nothing Then
                                       ' The index moves before the action is posted, so a tick
                                       ' that comes while the action is still queued cannot run
                                       ' the same step twice.
                                       index += 1
                                       ' The action is posted instead of run inside the tick. If
                                       ' it opens a modal dialog, the tick still returns at once,
                                       ' and the timer keeps ticking inside that dialog's loop,
                                       ' where the next step finds the new dialog on top.
                                       top.BeginInvoke(act)
                                   End If
                               End Sub
        ' The caller stops the timer once the driving call returns. Steps still waiting at that
        ' point simply never run.
        timer.Start()
        Return timer
    End Function

    ''' <summary>A step on the program's dialog of type T.</summary>
    Private Shared Function OnDialog(Of T As Form)(ByVal act As Action(Of T)) As Func(Of Form, Action)
        ' The CType to Action gives the lambda and Nothing a common type for If. Nothing, for any
        ' form that is not a T, is how Drive learns that the step must wait.
        Return Function(f) If(TypeOf f Is T, CType(Sub() act(CType(f, T)), Action), Nothing)
    End Function

    ''' <summary>A step on a dialog of the core (the framework stand-in's plain forms) holding a control of type T.</summary>
    Private Shared Function OnCoreDialog(Of T As Control)(ByVal act As Action(Of Form)) As Func(Of Form, Action)
        ' The type must be exactly Form. The core's dialogs are plain forms built at run time,
        ' while the program's own dialogs are subclasses. The control of type T, anywhere in the
        ' form, tells one core dialog from another.
        Return Function(f) If(f.GetType() Is GetType(Form) AndAlso All(Of T)(f).Any(), CType(Sub() act(f), Action), Nothing)
    End Function

    Private Shared Function All(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        ' Walks the control tree depth first, parent before children. For example, a form holding
        ' a panel that holds a combo yields the combo when T is ComboBox, and the panel too when T
        ' is Control.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is T, {CType(c, T)}, Enumerable.Empty(Of T)).Concat(All(Of T)(c)))
    End Function

    Private Shared Function Named(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' Searches every nested control. Single throws when the name matches no control or
        ' several, and the CType throws when the control is not a T, so a renamed or retyped
        ' control fails the test at once.
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    Private Shared Function Button(ByVal form As Form, ByVal text As String) As Button
        ' The text is compared exactly. A caption carrying a mnemonic ampersand would not match,
        ' which is why the Yes button further down strips the "&" before comparing.
        Return All(Of Button)(form).Single(Function(b) b.Text = text)
    End Function

    Private Shared Sub ClickLink(ByVal link As LinkLabel)
        ' OnLinkClicked is protected, so it is called through reflection with the label's first
        ' link. This raises LinkClicked the way a user's click does, without placing the mouse.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    Private Shared Sub SelectItem(ByVal combo As ComboBox, ByVal text As String)
        ' FindStringExact gives -1 when no item has that text, and an index of -1 clears the
        ' selection rather than throwing.
        combo.SelectedIndex = combo.FindStringExact(text)
    End Sub

    ''' <summary>In the core's criteria builder: adds "member = value" and hands the criteria back.</summary>
    Private Shared Sub BuildCriteria(ByVal builder As Form, ByVal member As String, ByVal value As String)
        ' The builder's first combo holds the member names. Its only single-line text box takes
        ' the value, which leaves out the multiline box.
        SelectItem(All(Of ComboBox)(builder).First(), member)
        All(Of TextBox)(builder).Single(Function(t) Not t.Multiline).Text = value
        ' Add appends the condition and OK hands the criteria back. For example, "SoldTo" and
        ' "Acme" come back as "SoldTo = 'Acme'".
        Button(builder, "Add").PerformClick()
        Button(builder, "OK").PerformClick()
    End Sub

    <Fact>
    Public Sub LayoutsAreSavedListedOpenedAndDeleted()
        ' The layout holds one panel, which holds one chart on a free query, so reloading it must
        ' bring back all three levels.
        Dim layout As New Layout With {.Name = "Sales"}
        Dim panel As New Panel With {.Name = "Invoices"}
        panel.Indicators.Add(NewChart("By sales person", New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson")))
        layout.Panels.Add(panel)
        Assert.True(layout.Save())
        Assert.True(Utils.CanCreateNewLayout())

        ' The list holds the layouts of every test in the shared database, so the saved one is
        ' picked out by its ID.
        Dim listed As New LayoutsCollection
        Assert.True(listed.Load(False))
        Dim found As Layout = listed.Cast(Of Layout).Single(Function(l) l.ID = layout.ID)
        Assert.Equal("Sales", found.Name)

        ' A new Layout is loaded by ID, renamed and saved. Reloading by the same ID then shows the
        ' new name, so Save updates the stored layout instead of adding another.
        Dim opened As New Layout
        Assert.True(opened.Load(layout.ID))
        Assert.Equal("Invoices", opened.Panels(0).Name)
        Assert.Equal("By sales person", CType(opened.Panels(0).Indicators(0), Chart).Title)
        opened.Name = "Sales 2"
        Assert.True(opened.Save())
        Dim reopened As New Layout
        Assert.True(reopened.Load(layout.ID))
        Assert.Equal("Sales 2", reopened.Name)

        ' Delete is called on the loaded copy, and a fresh listing proves that the stored layout
        ' is gone.
        Assert.True(opened.Delete())
        listed = New LayoutsCollection
        listed.Load(False)
        Assert.DoesNotContain(listed.Cast(Of Layout), Function(l) l.ID = layout.ID)
    End Sub

    <Fact>
    Public Sub DataObjectChartGeneratesItsSqlAndReadsTheRows()
        ' There are three invoices, with Ann twice, so the counts expected are 2 and 1.
        AddInvoices(Date.Today, "Ann", Date.Today, "Bob", Date.Today, "Ann")
        Dim info As New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "SalesPerson", .SummaryType = SummaryType.Count}
        Dim chart As Chart = NewChart("Invoices", info)

        ' RefreshData turns the data object, member and summary into SQL before it reads the rows.
        Assert.True(chart.RefreshData())

        ' After the refresh the info is marked to use a free query and holds the generated text.
        ' The member is qualified with its table, the clauses are split by Environment.NewLine,
        ' and the rows are ordered by the member.
        Assert.Equal(DynaTriStateBoolean.Yes, info.UseFreeQuery)
        Assert.Equal("SELECT InvoiHdr.SalesPerson, COUNT(*)" & Environment.NewLine & "FROM InvoiHdr" & Environment.NewLine & "GROUP BY InvoiHdr.SalesPerson ORDER BY InvoiHdr.SalesPerson", info.FreeQuery.Query)
        ' The ORDER BY puts Ann before Bob, with counts 2 and 1.
        Assert.Equal({"Ann=2", "Bob=1"}, Values(chart))
    End Sub

    <Fact>
    Public Sub LimitsGiveTheChartItsLevel()
        AddInvoices(Date.Today, "Ann", Date.Today, "Ann", Date.Today, "Bob")
        Dim chart As Chart = NewChart("Invoices", New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson"))
        ' The two ranges are 0 to 1 at Level5 and 2 to 10 at Level1. Ann's count of 2 falls in the
        ' second range and Bob's count of 1 in the first.
        chart.Limits.Add(New ChartLimit With {.LimitStart = 0, .LimitEnd = 1, .Level = LimitLevel.Level5})
        chart.Limits.Add(New ChartLimit With {.LimitStart = 2, .LimitEnd = 10, .Level = LimitLevel.Level1})
        chart.RefreshData()

        Dim name As String = "", value As Double, limitStart As Double, limitEnd As Double
        ' The level returned is Level1, for Ann with value 2, so Level1 wins over Level5 here. The
        ' name, value and range bounds come back through the ByRef arguments.
        Assert.Equal(LimitLevel.Level1, chart.GetHigherLimitLevel(name, value, limitStart, limitEnd))
        Assert.Equal("Ann", name)
        Assert.Equal(2.0, value)
    End Sub

    <Fact>
    Public Sub DateFilterRestrictsTheRowsTheChartReads()
        ' The month starts on day 1. The invoices fall on the 1st and the 4th of this month for
        ' Ann and two months earlier for Bob, so only Ann's two rows are inside this month.
        Dim thisMonth As New Date(Date.Today.Year, Date.Today.Month, 1)
        AddInvoices(thisMonth, "Ann", thisMonth.AddMonths(-2), "Bob", thisMonth.AddDays(3), "Ann")
        ' The criteria "%Filter(InvoiDate)" takes its dates from the chart's toolbar date filter.
        Dim info As New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "SalesPerson", .SummaryType = SummaryType.Count, .Criteria = "%Filter(InvoiDate)"}
        Dim chart As Chart = NewChart("Invoices", info)

        ' The first combo command on the toolbar is the date option. Setting it to ThisMonth fills
        ' the following button commands with the start and end dates.
        Dim dateOption As Janus.Windows.UI.CommandBars.UICommand = chart.ToolBar.Commands.Cast(Of Janus.Windows.UI.CommandBars.UICommand).First(Function(c) c.CommandType = Janus.Windows.UI.CommandBars.CommandType.ComboBox)
        dateOption.ControlValue = DateFilterOption.ThisMonth
        Dim dates As String() = chart.ToolBar.Commands.Cast(Of Janus.Windows.UI.CommandBars.UICommand).Where(Function(c) c.CommandType = Janus.Windows.UI.CommandBars.CommandType.Button).Select(Function(c) CStr(c.ControlValue)).ToArray()
        Assert.Equal(FilterUtils.FormatFilterDate(thisMonth), dates(0))
        ' The end date is the first of next month less one day. For example, a month starting on
        ' the 1st of March ends on the 31st of March.
        Assert.Equal(FilterUtils.FormatFilterDate(thisMonth.AddMonths(1).AddDays(-1)), dates(1))

        chart.RefreshData()
        ' Bob's row from two months back is filtered out, which leaves Ann with 2.
        Assert.Equal({"Ann=2"}, Values(chart))
    End Sub

    <Fact>
    Public Sub FillMissingPeriodAddsTheQuartersWithoutInvoices()
        ' The 1st of February falls in quarter 1 and the 1st of August in quarter 3. Quarter 2 has
        ' no invoice.
        AddInvoices(New Date(2024, 2, 1), "Ann", New Date(2024, 8, 1), "Bob")
        Dim info As New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "InvoiDate", .SummaryType = SummaryType.Count, .DateSplitFunction = DateSplitFunction.YearQuarter, .FillMissingPeriod = True}
        Dim chart As Chart = NewChart("Invoices", info)

        Assert.True(chart.RefreshData())
        ' FillMissingPeriod adds the empty quarter between them with a count of 0, in period
        ' order.
        Assert.Equal({"2024/1=1", "2024/2=0", "2024/3=1"}, Values(chart))
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesAndOpensNoMainWindow()
        Dim shown As New List(Of String)
        ' The timer runs on this thread, and Run pumps messages here, so the timer answers the
        ' boxes Run shows and Run returns.
        Dim timer As Timer = AnswerMessageBoxes(shown)
        Tordezo.Dashboard.Application.Instance.Run()
        timer.Stop()

        ' Exactly one box was shown, and its text is text 138 of the "Common" resources.
        Assert.Equal({Instances.Resources.GetText(138, "Common")}, shown)
        Assert.DoesNotContain(Windows.Forms.Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is Main)
    End Sub

    <Fact>
    Public Sub HeadlessExportWritesEachChartAndTheIndex()
        AddInvoices(Date.Today, "Ann", Date.Today, "Bob")
        Dim layout As New Layout With {.Name = "Export"}
        Dim panel As New Panel With {.Name = "Invoices"}
        Dim chart As Chart = NewChart("By sales person", New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson"))
        panel.Indicators.Add(chart)
        layout.Panels.Add(panel)
        ' The layout is saved so that the export can find it by its ID.
        layout.Save()

        ' The command document a launcher leaves in the working folder (see the framework stand-in).
        Dim startup As String = Path.Combine(DashboardFixture.WorkFolder, "Startup.xml")
        ' The folder ends with a separator, because the index names each picture as the folder
        ' followed by its file name, as in "...Out/1.png".
        Dim output As String = Path.Combine(DashboardFixture.WorkFolder, "Out") & Path.DirectorySeparatorChar
        ' The Action is written as the enum's integer value. The command also names the layout,
        ' the folder and a picture size of 320 by 200.
        File.WriteAllText(startup, "<Command Action=""" & CInt(RalleRix.DashboardActionEnum.daeAutoGenerateLayout) & """ LayoutID=""" & layout.ID & """ DestinationFolder=""" & output & """ ImageWidth=""320"" ImageHeight=""200""/>")
        Dim shown As New List(Of String)
        ' Run blocks until the program reads a stop command, so it gets its own thread. The
        ' message box timer is made inside that thread, so its ticks run on the loop of that
        ' thread.
        Dim run As New Threading.Thread(Sub()
                                            Dim timer As Timer = AnswerMessageBoxes(shown)
                                            Tordezo.Dashboard.Application.Instance.Run()
                                            timer.Stop()
                                        End Sub)
        ' Windows Forms needs a single-threaded apartment on the thread that runs its windows.
        run.SetApartmentState(Threading.ApartmentState.STA)
        run.Start()
        Dim index As String = Path.Combine(DashboardFixture.WorkFolder, "Out", "Info.xml")
        ' The index is polled for at most 300 times 100 ms, which is 30 seconds. It is written
        ' once the export is done.
        For i As Integer = 1 To 300
            If File.Exists(index) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The stop command overwrites the same command file, which the program watches for
        ' changes.
        File.WriteAllText(startup, "<Command Action=""" & CInt(RalleRix.DashboardActionEnum.daeStop) & """/>")
        ' The thread must end within 30 seconds. Any box it had shown would have been kept in
        ' shown.
        Assert.True(run.Join(30000))
        Assert.Empty(shown)
        ' The database is opened again, so the later tests find it open whatever state Run left it
        ' in.
        Instances.Application.Database.OpenLastDatabase()

        Dim info As New Xml.XmlDocument
        info.Load(index)
        ' The first child of the index describes the first exported chart, and the root carries
        ' the layout's ID.
        Dim exported As Xml.XmlElement = CType(info.DocumentElement.FirstChild, Xml.XmlElement)
        Assert.Equal(layout.ID, info.DocumentElement.GetAttribute("LayoutID"))
        Assert.Equal(chart.ID, exported.GetAttribute("ID"))
        ' Pictures are numbered from 1 inside the folder.
        Assert.Equal(output & "1.png", exported.GetAttribute("FileName"))
        ' Using releases the picture file. Its width must match the ImageWidth of the command.
        Using image As New Drawing.Bitmap(Path.Combine(DashboardFixture.WorkFolder, "Out", "1.png"))
            Assert.Equal(320, image.Width)
        End Using
    End Sub

    <Fact>
    Public Sub HeadlessExportRefusesAnotherUsersLayoutEachTimeAndNumbersEachCommandFromOne()
        AddInvoices(Date.Today, "Ann")
        Dim layouts As New List(Of Layout)
        ' The layout with the empty owner is the one the export accepts. The layout owned by
        ' "Someone else" must be refused.
        For Each owner As String In {"", "Someone else"}
            Dim layout As New Layout With {.Name = "Export", .Owner = owner}
            Dim panel As New Panel With {.Name = "Invoices"}
            panel.Indicators.Add(NewChart("By sales person", New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson")))
            layout.Panels.Add(panel)
            layout.Save()
            layouts.Add(layout)
        Next
        Dim startup As String = Path.Combine(DashboardFixture.WorkFolder, "Startup.xml")
        ' output(n) gives each command its own folder, such as "Out3/", with a trailing separator
        ' for the same reason as in the test before.
        Dim output = Function(n As Integer) Path.Combine(DashboardFixture.WorkFolder, "Out" & n) & Path.DirectorySeparatorChar
        ' These commands carry no picture size.
        Dim command = Sub(n As Integer, layout As Layout) File.WriteAllText(startup, "<Command Action=""" & CInt(RalleRix.DashboardActionEnum.daeAutoGenerateLayout) & """ LayoutID=""" & layout.ID & """ DestinationFolder=""" & output(n) & """/>")
        ' The wait is at most 30 seconds per index, the same as in the test before.
        Dim waitForIndex = Sub(n As Integer)
                               For i As Integer = 1 To 300
                                   If File.Exists(output(n) & "Info.xml") Then Exit For
                                   Threading.Thread.Sleep(100)
                               Next
                           End Sub
        ' The first command is written before the program starts, so Run reads it as soon as it
        ' begins.
        command(1, layouts(0))
        ' A background thread does not keep the process alive if Run never returns. No message box
        ' timer runs on this thread.
        Dim run As New Threading.Thread(AddressOf Tordezo.Dashboard.Application.Instance.Run) With {.IsBackground = True}
        run.SetApartmentState(Threading.ApartmentState.STA)
        run.Start()
        ' Each command is written once the one before it has been read.
        waitForIndex(1)
        ' A refused command leaves no index to wait for, so fixed pauses of 2 seconds let the
        ' program read commands 2 and 3 before the next write.
        command(2, layouts(1))
        Threading.Thread.Sleep(2000)
        command(3, layouts(1))
        Threading.Thread.Sleep(2000)
        ' Command 4 is for the accepted layout. Its index appears only after the program has moved
        ' past the two refused commands.
        command(4, layouts(0))
        waitForIndex(4)
        File.WriteAllText(startup, "<Command Action=""" & CInt(RalleRix.DashboardActionEnum.daeStop) & """/>")
        Assert.True(run.Join(30000))
        Instances.Application.Database.OpenLastDatabase()

        ' The second refusal left no folder at all, so the layout is refused each time it is asked
        ' for.
        Assert.False(Directory.Exists(output(3)))
        Dim info As New Xml.XmlDocument
        info.Load(output(4) & "Info.xml")
        ' The picture of command 4 is again "1.png", so the numbering starts from one for each
        ' command.
        Assert.Equal(output(4) & "1.png", CType(info.DocumentElement.FirstChild, Xml.XmlElement).GetAttribute("FileName"))
    End Sub

    <Fact>
    Public Sub DataSourceDialogTakesTheMemberAndTheCriteriaFromTheCoreDialogs()
        ' Display hands its results back through these ByRef variables.
        Dim dataObjectID As String = "", detail As String = "", summary As SummaryType = SummaryType.Count, memberX As String = "", memberY As String = ""
        Dim criteria As String = "", formID As String = "", dateSplit As DateSplitFunction = DateSplitFunction.None, fillMissing As Boolean = False
        ' The steps follow the dialogs in order. The data source dialog picks InvoiHdr and opens
        ' the member picker. The picker takes SalesPerson. The data source dialog then opens the
        ' criteria builder, and finally it is confirmed with OK.
        Dim timer As Timer = Drive(
            OnDialog(Of DataSource)(Sub(f)
                                        SelectItem(Named(Of ComboBox)(f, "DataObjectsCombo"), "InvoiHdr")
                                        ClickLink(Named(Of LinkLabel)(f, "XFieldLink"))
                                    End Sub),
            OnCoreDialog(Of ListView)(Sub(picker)
                                          ' The picker holds one list view, and the item for
                                          ' SalesPerson is selected in it before OK.
                                          All(Of ListView)(picker).Single().Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "SalesPerson").Selected = True
                                          Button(picker, "OK").PerformClick()
                                      End Sub),
            OnDialog(Of DataSource)(Sub(f) ClickLink(Named(Of LinkLabel)(f, "CriteriasLink"))),
            OnCoreDialog(Of TextBox)(Sub(builder) BuildCriteria(builder, "SoldTo", "Acme")),
            OnDialog(Of DataSource)(Sub(f) Named(Of Button)(f, "OKButton").PerformClick()))
        ' Display is modal, so the steps run from the timer inside its loop. It returns True when
        ' the dialog is closed with OK.
        Dim saved As Boolean = New DataSource().Display(ChartType.HistogramVertical, dataObjectID, detail, summary, memberX, memberY, criteria, formID, dateSplit, fillMissing)
        timer.Stop()

        Assert.True(saved)
        Assert.Equal("InvoiHdr", dataObjectID)
        Assert.Equal("SalesPerson", memberX)
        ' The criteria text is built from the member and value given to the builder.
        Assert.Equal("SoldTo = 'Acme'", criteria)
        Assert.Equal(SummaryType.Count, summary)
    End Sub

    <Fact>
    Public Sub DataGridPropertiesSetTheGridsSourceThroughTheDataSourceDialog()
        AddInvoices(Date.Today, "Ann", Date.Today, "Bob")
        ' Only Bob's invoice gets SoldTo "Acme", so the grid is expected to show one of the two
        ' rows.
        Instances.Application.Database.ExecuteNonQuery("UPDATE InvoiHdr SET SoldTo = @1 WHERE SalesPerson = @2", Nothing, "Acme", "Bob")
        Dim grid As New Tordezo.Dashboard.DataGrid With {.Title = "Invoices"}
        Dim modified As Boolean
        ' The dialogs nest three deep: the properties dialog opens the data source dialog, which
        ' opens the criteria builder. Each OK unwinds one level, in reverse order.
        Dim timer As Timer = Drive(
            OnDialog(Of DataGridProperties)(Sub(f) ClickLink(Named(Of LinkLabel)(f, "DataSourceLink"))),
            OnDialog(Of DataSource)(Sub(f)
                                        SelectItem(Named(Of ComboBox)(f, "DataObjectsCombo"), "InvoiHdr")
                                        ClickLink(Named(Of LinkLabel)(f, "CriteriasLink"))
                                    End Sub),
            OnCoreDialog(Of TextBox)(Sub(builder) BuildCriteria(builder, "SoldTo", "Acme")),
            OnDialog(Of DataSource)(Sub(f) Named(Of Button)(f, "OKButton").PerformClick()),
            OnDialog(Of DataGridProperties)(Sub(f) Named(Of Button)(f, "OKButton").PerformClick()))
        ' Display writes the chosen source into the grid and returns True when the dialog is
        ' closed with OK.
        Dim saved As Boolean = New DataGridProperties().Display(grid, modified, False)
        timer.Stop()

        Assert.True(saved)
        Dim source As DataObjectInfo = CType(grid.DataSource, DataObjectInfo)
        Assert.Equal("InvoiHdr", source.DataObjectID)
        Assert.Equal("SoldTo = 'Acme'", source.Criteria)
        ' Using disposes the host form, and the grid attached to it, when the check is done.
        Using host As New Form
            grid.Attach(host)
            Assert.True(grid.RefreshData())
            ' Only Bob's row meets SoldTo = 'Acme', which gives one row.
            Assert.Equal(1, CType(grid.Control, Janus.Windows.GridEX.GridEX).RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnEditorHidesAndMovesTheGridsColumns()
        AddInvoices(Date.Today, "Ann")
        ' A fresh ID keeps this grid's stored columns apart from any other grid's.
        Dim grid As New Tordezo.Dashboard.DataGrid With {.Title = "Invoices", .ID = Guid.NewGuid().ToString("N")}
        grid.DataSource = New DataObjectInfo With {.DataObjectID = "InvoiHdr"}
        grid.Attach(New Control)
        Assert.True(grid.RefreshData())
        ' The lambda captures the variable grid and not the object, so after grid is reassigned
        ' further down, columns() reads the new grid.
        Dim columns As Func(Of String()) = Function() CType(grid.Control, Janus.Windows.GridEX.GridEX).RootTable.Columns.Cast(Of Janus.Windows.GridEX.GridEXColumn).Select(Function(c) c.Key).ToArray()
        Assert.Contains("InvoiHdr.SoldTo", columns())

        ' In the core column editor, unchecking SoldTo hides that column, and Up moves the
        ' selected SalesPerson one place earlier.
        Dim timer As Timer = Drive(OnCoreDialog(Of ListView)(Sub(editor)
                                                                 Dim list As ListView = All(Of ListView)(editor).Single()
                                                                 list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "InvoiHdr.SoldTo").Checked = False
                                                                 list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "InvoiHdr.SalesPerson").Selected = True
                                                                 Button(editor, "Up").PerformClick()
                                                                 Button(editor, "OK").PerformClick()
                                                             End Sub))
        ' The grid's context menu command "ColumnsSelector" (a right click on its header) runs it.
        GetType(Tordezo.Dashboard.DataGrid).GetMethod("ShowColumnsSelector", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, Nothing)
        timer.Stop()

        Dim shown As String() = columns()
        Assert.DoesNotContain("InvoiHdr.SoldTo", shown)
        ' The order is checked by position: SalesPerson must now come before ShipTo.
        Assert.True(Array.IndexOf(shown, "InvoiHdr.SalesPerson") < Array.IndexOf(shown, "InvoiHdr.ShipTo"))

        ' Closing the grid saves its columns; the grid made anew under its ID shows them again.
        grid.Detach()
        ' The initializer reads grid.ID before the new object is assigned to grid, so the new grid
        ' takes the old ID and with it the saved columns.
        grid = New Tordezo.Dashboard.DataGrid With {.Title = "Invoices", .ID = grid.ID}
        grid.DataSource = New DataObjectInfo With {.DataObjectID = "InvoiHdr"}
        grid.Attach(New Control)
        Assert.True(grid.RefreshData())
        ' The column hidden before stays hidden on the grid made anew.
        Assert.DoesNotContain("InvoiHdr.SoldTo", columns())
    End Sub

    <Fact>
    Public Sub LayoutPermissionsAreStoredForTheLayout()
        Dim layout As New Layout With {.Name = "Shared"}
        layout.Save()
        ' The user GUID is written in the "B" format, with braces.
        Dim userGUID As String = Guid.NewGuid().ToString("B")
        Dim database As Tordezo.Core.Database = Instances.Application.Database
        ' A user is added so the permissions dialog has a row named Ann.
        database.ExecuteNonQuery("INSERT INTO DynaUsers (UserGUID, UserName) VALUES (@1, @2)", Nothing, userGUID, "Ann")
        ' Finally removes the user and the layout even when an assertion fails, because the
        ' database is shared by the tests that follow.
        Try
            Dim timer As Timer = Drive(
                OnDialog(Of LayoutProperties)(Sub(f) Named(Of Button)(f, "PermissionsButton").PerformClick()),
                OnCoreDialog(Of ListView)(Sub(permissions)
                                              ' The list has one row per user and permission, with
                                              ' the permission's name in the second column. Only
                                              ' Ann's View row is checked.
                                              All(Of ListView)(permissions).Single().Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Ann" AndAlso i.SubItems(1).Text = "View").Checked = True
                                              Button(permissions, "OK").PerformClick()
                                          End Sub),
                OnDialog(Of LayoutProperties)(Sub(f) Named(Of Button)(f, "OKButton").PerformClick()))
            ' The first argument is Nothing, and True comes back when the dialog is closed with
            ' OK.
            Assert.True(New LayoutProperties().Display(Nothing, layout))
            timer.Stop()

            ' View is granted and Edit is not, so only the checked row was stored.
            Assert.True(Instances.Application.Security.CheckDashboardLayoutAccessByID(layout.ID, Instances.Application.Utils.GetPermissionViewGUID, userGUID))
            Assert.False(Instances.Application.Security.CheckDashboardLayoutAccessByID(layout.ID, Instances.Application.Utils.GetPermissionEditGUID, userGUID))
        Finally
            database.ExecuteNonQuery("DELETE FROM DynaUsers WHERE UserGUID = @1", Nothing, userGUID)
            layout.Delete()
        End Try
    End Sub

    <Fact>
    Public Sub FreeQueryBuilderKeepsTheQueriesAndTheDataObject()
        ' The query editors load their language file from the base directory followed by its name;
        ' the test host's base directory, unlike the program's, ends without a separator.
        Dim language As String = AppDomain.CurrentDomain.BaseDirectory & "ActiproSoftware.SQL.language"
        ' The file is copied to that name from inside the base directory, and only once.
        If Not File.Exists(language) Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ActiproSoftware.SQL.language"), language)
        ' The query starts empty. Display fills this same info in place.
        Dim info As New FreeQueryInfo("")
        Dim timer As Timer = Drive(OnDialog(Of FreeQueryBuilder)(Sub(f)
                                                                      ' Both query editors take their text through Text.
                                                                      ' The drill-down text keeps "%XValue" as it stands.
                                                                      Named(Of Control)(f, "QueryEditor").Text = "SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson"
                                                                      Named(Of Control)(f, "DrillDownQueryEditor").Text = "SalesPerson = '%XValue'"
                                                                      ' The options page is selected before its data
                                                                      ' object combo is set.
                                                                      Named(Of TabControl)(f, "FreeQueryTabControl").SelectedTab = Named(Of TabPage)(f, "OptionsPage")
                                                                      SelectItem(Named(Of ComboBox)(f, "DataObjectsCombo"), "InvoiHdr")
                                                                      Named(Of Button)(f, "OKButton").PerformClick()
                                                                  End Sub))
        ' Display returns True on OK and leaves the query, the drill-down criteria and the data
        ' object in info.
        Assert.True(New FreeQueryBuilder().Display(Nothing, ChartType.HistogramVertical, info))
        timer.Stop()

        Assert.Equal("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson", info.Query)
        Assert.Equal("SalesPerson = '%XValue'", info.DrilldownCriteria)
        Assert.Equal("InvoiHdr", info.DataObjectID)
    End Sub

    <Fact>
    Public Sub EventsEditorGivesTheEventItsActionsAndTheLayoutKeepsThem()
        ' The events start as Nothing. Display receives them ByRef and hands back the set it
        ' builds.
        Dim events As RalleRix.CEvents = Nothing
        Dim timer As Timer = Drive(
            OnDialog(Of EventsListEditor)(Sub(f)
                                              Dim list As ListView = Named(Of ListView)(f, "EventsList")
                                              ' The event's list item is found by its Tag, which
                                              ' holds the ChartEvent value, and selected.
                                              list.Items.Cast(Of ListViewItem).Single(Function(i) CType(i.Tag, ChartEvent) = ChartEvent.OnRising).Selected = True
                                              ' OnDoubleClick is protected, so it is raised
                                              ' through reflection to open the editor of the
                                              ' selected event.
                                              GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(list, {EventArgs.Empty})
                                          End Sub),
            OnCoreDialog(Of ListView)(Sub(editor)
                                          ' The core action editor has one text box. Add appends
                                          ' the script, and OK hands the actions back.
                                          All(Of TextBox)(editor).Single().Text = "ReturnValue = XValue"
                                          Button(editor, "Add").PerformClick()
                                          Button(editor, "OK").PerformClick()
                                      End Sub),
            OnDialog(Of EventsListEditor)(Sub(f) Named(Of Button)(f, "OKButton").PerformClick()))
        Assert.True(New EventsListEditor().Display(events))
        timer.Stop()

        ' The chart keeps its events in the layout.
        Dim layout As New Layout With {.Name = "Events"}
        Dim panel As New Tordezo.Dashboard.Panel With {.Name = "Invoices"}
        Dim chart As Chart = NewChart("Invoices", New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson"))
        ' The events go onto a chart that is saved in a layout and loaded again.
        chart.Events = events
        panel.Indicators.Add(chart)
        layout.Panels.Add(panel)
        Assert.True(layout.Save())
        Dim opened As New Layout
        Assert.True(opened.Load(layout.ID))
        ' The layout is deleted once it has been loaded. The loaded objects are read after that.
        layout.Delete()
        Dim saved As RalleRix.CEvents = CType(opened.Panels(0).Indicators(0), Chart).Events
        Assert.Equal(1, saved.Count)
        ' The saved events are keyed by the event's integer written as a string, and that event
        ' holds exactly one script action with the text typed.
        Assert.Equal("ReturnValue = XValue", saved(CStr(CInt(ChartEvent.OnRising))).Actions.Cast(Of GarnoVo.CScript).Single().Script)
    End Sub

    ''' <summary>
    ''' The main window (behind the licence check) on a new saved layout of one panel, Invoices,
    ''' that holds one chart, Existing (on the source given, else on a free query).
    ''' </summary>
    Private Shared Function OpenMain(ByVal layoutName As String, Optional ByVal source As IDataSource = Nothing, Optional ByVal indicator As IIndicator = Nothing) As Main
        Dim layout As New Layout With {.Name = layoutName}
        Dim panel As New Tordezo.Dashboard.Panel With {.Name = "Invoices"}
        ' A given indicator is used as it is. Otherwise a chart named "Existing" is made on the
        ' given source, or on a free query when there is none.
        panel.Indicators.Add(If(indicator, NewChart("Existing", If(source, New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson")))))
        layout.Panels.Add(panel)
        layout.Save()
        ' StartupLayoutID is set before Show, so the window opens the new layout.
        Dim main As Main = Tordezo.Dashboard.Application.ClassFactory.CreateMainForm()
        main.StartupLayoutID = layout.ID
        main.Show()
        ' The test thread runs no message loop of its own. Pumping 20 times 50 ms, about a second,
        ' lets the window load and open its layout before it is returned.
        For i As Integer = 1 To 20
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        Return main
    End Function

    ''' <summary>
    ''' The program's one main window follows the shared database as long as the process lives;
    ''' a test's stops following it and is disposed without closing (closing would close the
    ''' database the other tests read).
    ''' </summary>
    Private Shared Sub DisposeMain(ByVal main As Main)
        ' The non-public "_database" property is set to Nothing through reflection, so that the
        ' window stops following the shared database.
        GetType(Main).GetProperty("_database", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(main, Nothing)
        ' Dispose is used without Close, as the summary explains.
        main.Dispose()
    End Sub

    ''' <summary>Clicks the main window's menu item of the command (the items carry their commands).</summary>
    Private Shared Sub ClickCommand(ByVal main As Form, ByVal key As String)
        ' The items are taken from every tool strip, each followed by the items of its drop-down,
        ' one level deep.
        Dim items = All(Of ToolStrip)(main).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).SelectMany(Function(i) If(TypeOf i Is ToolStripDropDownItem, {i}.Concat(CType(i, ToolStripDropDownItem).DropDownItems.Cast(Of ToolStripItem)), {i}))
        ' A menu item carries its command in Tag. First throws when no item has that key.
        items.First(Function(i) TypeOf i.Tag Is Janus.Windows.UI.CommandBars.UICommand AndAlso CType(i.Tag, Janus.Windows.UI.CommandBars.UICommand).Key = key).PerformClick()
    End Sub

    <Fact>
    Public Sub NewChartCommandBuildsTheChartThroughItsPropertiesAndDataSource()
        AddInvoices(Date.Today, "Ann")
        ' The window opens on a layout whose panel already holds the chart named "Existing".
        Dim main As Main = OpenMain("New chart")

        ' The steps are: the indicator type selector is confirmed with its default, the chart
        ' properties open the data source, the data source picks InvoiHdr and SalesPerson, and
        ' each dialog is then confirmed with OK.
        Dim timer As Timer = Drive(
            OnDialog(Of IndicatorTypeSelector)(Sub(f) Named(Of Button)(f, "OKButton").PerformClick()),
            OnDialog(Of ChartProperties)(Sub(f) ClickLink(Named(Of LinkLabel)(f, "DataSourceLink"))),
            OnDialog(Of DataSource)(Sub(f)
                                        SelectItem(Named(Of ComboBox)(f, "DataObjectsCombo"), "InvoiHdr")
                                        ClickLink(Named(Of LinkLabel)(f, "XFieldLink"))
                                    End Sub),
            OnCoreDialog(Of ListView)(Sub(picker)
                                          All(Of ListView)(picker).Single().Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "SalesPerson").Selected = True
                                          Button(picker, "OK").PerformClick()
                                      End Sub),
            OnDialog(Of DataSource)(Sub(f) Named(Of Button)(f, "OKButton").PerformClick()),
            OnDialog(Of ChartProperties)(Sub(f) Named(Of Button)(f, "OKButton").PerformClick()))
        ' The click blocks until the last dialog closes, so the steps run inside the dialogs it
        ' opens.
        ClickCommand(main, "ChartNew")
        timer.Stop()

        ' The window's only child form has the panel in its Tag.
        Dim opened As Tordezo.Dashboard.Panel = CType(main.MdiChildren.Single().Tag, Tordezo.Dashboard.Panel)
        ' The panel holds two indicators: "Existing" at index 0 and the new chart at index 1.
        Assert.Equal(2, opened.Indicators.Count)
        Dim created As Chart = CType(opened.Indicators(1), Chart)
        Assert.Equal("SalesPerson", CType(created.SeriesCollection(0).DataSource, DataObjectInfo).MemberX)
        Assert.True(created.RefreshData())
        ' There is one invoice for Ann, so the count is 1.
        Assert.Equal({"Ann=1"}, Values(created))

        DisposeMain(main)
    End Sub

    ''' <summary>
    ''' Clicks the chart's bar of that name with Ctrl held (or the modal drill-down setting), which
    ''' opens its rows in the indicator host, and gives their count.
    ''' </summary>
    Private Shared Function DrillDownModal(ByVal chart As Chart, ByVal name As String) As Integer
        ' The refresh fills the elements, so the bar can be found by its name.
        Assert.True(chart.RefreshData())
        Dim bar As dotnetCHARTING.WinForms.Element = chart.SeriesCollection(0).Series.Elements.Cast(Of dotnetCHARTING.WinForms.Element).Single(Function(e) e.Name = name)
        ' -1 is returned when no indicator host showed up before the call returned.
        Dim rows As Integer = -1
        ' The host's one grid gives the number of rows, and closing the host ends its modal loop.
        Dim timer As Timer = Drive(OnDialog(Of IndicatorHost)(Sub(host)
                                                                   rows = All(Of Janus.Windows.GridEX.GridEX)(host).Single().RowCount
                                                                   host.Close()
                                                               End Sub))
        ' Finally stops the timer even when the invoked drill-down throws.
        Try
            ' DrilldownModal is non-public and takes the element and its series.
            GetType(Chart).GetMethod("DrilldownModal", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(chart, {bar, chart.SeriesCollection(0)})
        Finally
            timer.Stop()
        End Try
        Return rows
    End Function

    <Fact>
    Public Sub DrillDownOpensTheClickedValuesRowsInTheIndicatorHost()
        AddInvoices(Date.Today, "Ann", Date.Today, "Bob", Date.Today, "Ann")
        Dim source As New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson") With {.DataObjectID = "InvoiHdr", .DrilldownCriteria = "SalesPerson = '%XValue'"}
        ' Ann has two of the three invoices, so the host shows 2 rows.
        Assert.Equal(2, DrillDownModal(NewChart("Invoices", source), "Ann"))

        ' A number with a fraction, under a culture that writes it with a decimal comma.
        Instances.Application.Database.ExecuteNonQuery("DELETE FROM AssemblyHdr", Nothing)
        ' Two rows share the fractional quantity 2.5, and one row has 3.
        Instances.Application.Database.ExecuteNonQuery("INSERT INTO AssemblyHdr (BuildQty) VALUES (2.5), (2.5), (3)", Nothing)
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim sent As New StringWriter
        Dim console As TextWriter = System.Console.Out
        ' Under fr-FR the bar's name uses a decimal comma, as "2,5000".
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Try
            Dim chart As Chart = NewChart("Assemblies", New DataObjectInfo With {.DataObjectID = "AssemblyHdr", .MemberX = "BuildQty", .SummaryType = SummaryType.Count, .FormID = "Assemblies"})
            ' Both rows with 2.5 are opened, so the value read back from the comma-written name
            ' matches the stored number.
            Assert.Equal(2, DrillDownModal(chart, "2,5000"))
            ' With the drill-down to the records manager, the same bar opens its records there.
            System.Console.SetOut(sent)
            ' The first element is the 2.5 bar, since the generated query orders by the member.
            GetType(Chart).GetMethod("DrilldownSystemManager", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(chart, {chart.SeriesCollection(0).Series.Elements(0), chart.SeriesCollection(0)})
        Finally
            ' The console and the culture are restored even on failure, so the tests that follow
            ' run as before.
            System.Console.SetOut(console)
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' The criteria write the number with a decimal point whatever the culture.
        Assert.Contains("(AssemblyHdr.BuildQty=2.5)", sent.ToString())
    End Sub

    <Fact>
    Public Sub DrillDownOnADynamicDateMembersEmptyBucketKeepsTheRowsWithoutADate()
        ' Ann's invoice has no date, and Bob's has today's date.
        AddInvoices(DBNull.Value, "Ann", Date.Today, "Bob")
        Dim source As New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "InvoiDate", .DateSplitFunction = DateSplitFunction.Year}
        ' An empty drill-down value stands for the bucket of rows whose year is empty.
        Dim grid As New Tordezo.Dashboard.DataGrid With {.DataSource = source, .ChartDrilldownValue = ""}
        Dim header As EvmeVio.ISection = source.DataObject.Sections.Header
        Dim table As DataTable
        Using host As New Form
            grid.Attach(host)
            ' The header's data set is opened read-only before the rows are read.
            header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omReadOnly, "", 0, "", EvmeVio.OpenOptionsEnum.ooDefault, Reflection.Missing.Value, False)
            ' RefreshData hands a dynamic member, which the stand-in makes none of, to the row by
            ' row filter: a member of the header, with no relation member.
            table = CType(GetType(Tordezo.Dashboard.DataGrid).GetMethod("GetDataTable", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {Instances.Application.AppObject, source, header, True, Instances.Application.BusinessObjectsUtils.GetMember(header, "InvoiDate")}), DataTable)
        End Using

        ' Only Ann's row, the one without a date, is kept.
        Assert.Equal({"Ann"}, table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("InvoiHdr.SalesPerson"))).ToArray())
    End Sub

    <Fact>
    Public Sub EscapeIsTakenWhileAGridIsTheActiveIndicator()
        ' The window opens on a panel that holds only this grid.
        Dim main As Main = OpenMain("Escape", indicator:=New Tordezo.Dashboard.DataGrid With {.Title = "Invoices", .DataSource = New DataObjectInfo With {.DataObjectID = "InvoiHdr"}})
        ' Highlighting the grid makes it the active indicator.
        CType(CType(main.MdiChildren.Single().Tag, Tordezo.Dashboard.Panel).Indicators(0), IIndicator).Highlight(True)

        ' Escape minimizes the window (a display with no window manager keeps it as it is).
        Try
            ' OnKeyDown is protected and is raised through reflection. The test passes when
            ' handling Escape throws nothing.
            GetType(Main).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(main, {New KeyEventArgs(Keys.Escape)})
        Finally
            DisposeMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub DrillDownOnSelectedRowsOfASortedGridSendsTheirIDs()
        AddInvoices(Date.Today, "Ann", Date.Today, "Bob", Date.Today, "Cid")
        ' Cid's invoice ID is read from the database, to find it among the IDs sent.
        Dim cid As Integer = CInt(Instances.Application.Database.GetDataTable("SELECT InInvoiId FROM InvoiHdr WHERE SalesPerson = 'Cid'").Rows(0)(0))
        Dim grid As New Tordezo.Dashboard.DataGrid With {.Title = "Invoices", .DataSource = New DataObjectInfo With {.DataObjectID = "InvoiHdr", .FormID = "Invoices"}}
        Dim sent As New StringWriter
        Dim console As TextWriter = System.Console.Out
        Using host As New Form
            grid.Attach(host)
            Assert.True(grid.RefreshData())
            Dim shown As Janus.Windows.GridEX.GridEX = CType(grid.Control, Janus.Windows.GridEX.GridEX)
            ' Sorting by sales person, descending, puts the rows in the order Cid, Bob, Ann, so
            ' the first row shown is Cid's, not the first row read.
            shown.RootTable.SortKeys.Add(New Janus.Windows.GridEX.GridEXSortKey With {.Column = shown.RootTable.Columns("InvoiHdr.SalesPerson"), .SortOrder = Janus.Windows.GridEX.SortOrder.Descending})
            ' The grid's first child control is a DataGridView, and its first row is selected.
            CType(shown.Controls(0), DataGridView).Rows(0).Selected = True
            System.Console.SetOut(sent)
            Try
                ' A double click on a cell drills down to the selected rows.
                GetType(Tordezo.Dashboard.DataGrid).GetMethod("DrilldownSystemManager", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {True})
            Finally
                System.Console.SetOut(console)
            End Try
        End Using

        ' Only Cid's ID is sent, so the selection is taken from the sorted order.
        Assert.Contains("IN(" & cid & ")", sent.ToString())
    End Sub

    <Fact>
    Public Sub IndicatorsAreCopiedIntoANewPanelAndPanelsRemoved()
        Dim main As Main = OpenMain("Panels")
        Dim first As Form = main.MdiChildren.Single()

        ' The copy is taken from the active panel. The new panel becomes the active one and
        ' receives the paste.
        ClickCommand(main, "ChartCopy")
        ClickCommand(main, "LayoutNewPanel")
        Dim added As Form = main.MdiChildren.Single(Function(f) f IsNot first)
        ClickCommand(main, "ChartPaste")
        Dim pasted As Tordezo.Dashboard.Panel = CType(added.Tag, Tordezo.Dashboard.Panel)
        Assert.Equal("Existing", CType(pasted.Indicators.Cast(Of IIndicator).Single(), Chart).Title)
        ' Copying leaves the original chart in place.
        Assert.Single(CType(first.Tag, Tordezo.Dashboard.Panel).Indicators)

        ' Removing the panel takes away the active one, which is the panel just added.
        ClickCommand(main, "LayoutRemovePanel")
        Assert.Equal({first}, main.MdiChildren)
        DisposeMain(main)
    End Sub

    <Fact>
    Public Sub CutIndicatorPastedWithNoPanelWaitsForTheNextPanel()
        Dim main As Main = OpenMain("Cut")

        Try
            ' The cut chart is kept while the only panel is removed. The first paste finds no
            ' panel, and the second paste, after a new panel is made, places the chart there.
            ClickCommand(main, "ChartCut")
            ClickCommand(main, "LayoutRemovePanel")
            ClickCommand(main, "ChartPaste")
            ClickCommand(main, "LayoutNewPanel")
            ClickCommand(main, "ChartPaste")

            ' Only the new panel is open, and it holds the single chart that was cut.
            Dim pasted As Tordezo.Dashboard.Panel = CType(main.MdiChildren.Single().Tag, Tordezo.Dashboard.Panel)
            Assert.Equal("Existing", CType(pasted.Indicators.Cast(Of IIndicator).Single(), Chart).Title)
        Finally
            DisposeMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub PropertiesCommandShowsTheDataObjectChartsSource()
        ' The member is given with its table. The text shown names the member without it.
        Dim main As Main = OpenMain("Properties", New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "InvoiHdr.SalesPerson", .SummaryType = SummaryType.Count})
        Dim shown As String = Nothing
        Dim timer As Timer = Drive(OnDialog(Of ChartProperties)(Sub(f)
                                                                     shown = Named(Of TextBox)(f, "DataSourceTextBox").Text
                                                                     Named(Of Button)(f, "CloseButton").PerformClick()
                                                                 End Sub))
        ClickCommand(main, "ChartProperties")
        timer.Stop()

        ' The description reads as "Count of" the data object "grouped by" the member.
        Assert.Equal("Count of InvoiHdr grouped by SalesPerson", shown)
        DisposeMain(main)
    End Sub

    <Fact>
    Public Sub AddLinkTakesAClickOnItsTextAndAddsASeries()
        Dim main As Main = OpenMain("Add series")
        Dim count As Integer
        Dim timer As Timer = Drive(OnDialog(Of ChartProperties)(Sub(f)
                                                                     Dim add As LinkLabel = Named(Of LinkLabel)(f, "AddSeriesLinkLabel")
                                                                     For Each name As String In {"OnMouseDown", "OnMouseUp"}
                                                                         ' A press and release of the left button at x = 3,
                                                                         ' halfway down, land on the link's text. Height \ 2
                                                                         ' is integer division.
                                                                         GetType(LinkLabel).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(add, {New MouseEventArgs(MouseButtons.Left, 1, 3, add.Height \ 2, 0)})
                                                                     Next
                                                                     ' The count is read before closing. 2 means the
                                                                     ' "Existing" series plus the one just added.
                                                                     count = Named(Of ListBox)(f, "SeriesList").Items.Count
                                                                     Named(Of Button)(f, "CloseButton").PerformClick()
                                                                 End Sub))
        ClickCommand(main, "ChartProperties")
        timer.Stop()
        DisposeMain(main)

        Assert.Equal(2, count)
    End Sub

    <Fact>
    Public Sub OpenLayoutBarShowsItsButtonsAndTakesTheirShortcuts()
        Dim shown As New List(Of String)
        Dim propertiesTitle As String = Nothing
        Dim timer As Timer = Drive(OnDialog(Of LayoutManager)(Sub(f)
                                                                   ' Only buttons wider than their image, which shows
                                                                   ' text beside the image, are collected, by their
                                                                   ' tooltips, in bar order.
                                                                   shown.AddRange(All(Of Janus.Windows.UI.CommandBars.UICommandBar)(f).Single().Items.OfType(Of ToolStripButton).Where(Function(b) b.Image IsNot Nothing AndAlso b.Width > b.Image.Width).Select(Function(b) b.ToolTipText))
                                                                   ' F2 pressed in the list, as the message loop hands it on.
                                                                   Windows.Forms.Application.FilterMessage(Message.Create(Named(Of ListView)(f, "LayoutsList").Handle, &H100, New IntPtr(Keys.F2), IntPtr.Zero))
                                                                   ' The layout manager is closed after the properties
                                                                   ' dialog has been answered by the next step.
                                                                   f.Close()
                                                               End Sub),
                                   OnDialog(Of LayoutProperties)(Sub(f)
                                                                     propertiesTitle = f.Text
                                                                     f.Close()
                                                                 End Sub))
        ' The steps wait while the main window is on top, and begin once the layout manager opens.
        Dim main As Main = OpenMain("Open layout")
        ClickCommand(main, "LayoutOpen")
        timer.Stop()
        DisposeMain(main)

        ' The five buttons are listed in this order.
        Assert.Equal({"New", "Properties", "Delete", "Import", "Export"}, shown)
        Assert.NotNull(propertiesTitle)
    End Sub

    <Fact>
    Public Sub OptionsTurnOnOpeningTheLastLayout()
        Dim main As Main = OpenMain("Last")
        ' At the start no layout is set to open.
        Assert.Equal("", ChartUtils.DefaultLayoutID)
        Dim timer As Timer = Drive(OnCoreDialog(Of Button)(Sub(f)
                                                                  ' The loop checks each box with the setting's name,
                                                                  ' whether there are none or several.
                                                                  For Each box As CheckBox In All(Of CheckBox)(f).Where(Function(c) c.Name = "dasDashboardAutoOpenLastLayout")
                                                                      box.Checked = True
                                                                  Next
                                                                  Button(f, "OK").PerformClick()
                                                              End Sub))
        ClickCommand(main, "ToolsOptions")
        timer.Stop()
        Try
            ' The default layout ID equals the "LastLayout" value stored for the current user
            ' under a key that holds the database's ID.
            Assert.Equal(Instances.Application.Registry.GetSetting(DynaRegistry.RegistryRootEnum.eCURRENT_USER, "Dashboard\Options\" & Instances.Application.Database.DatabaseID, "LastLayout", "", False), ChartUtils.DefaultLayoutID)
            Assert.NotEqual("", ChartUtils.DefaultLayoutID)
        Finally
            ' The setting is turned off again even on failure, so the tests that follow do not
            ' open the last layout.
            Instances.Application.Settings.LetSetting(RalleRix.DalbeDor.dasDashboardAutoOpenLastLayout, False)
            DisposeMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub OpenCompanyCommandOpensTheCompanyAgain()
        Dim main As Main = OpenMain("Open company")
        ' This timer answers each message box with Yes, with the mnemonic "&" removed before the
        ' text is compared, and closes the layout manager.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each shown As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToArray()
                                       If shown.GetType().Name = "MessageBoxForm" Then All(Of Button)(shown).First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                       ' The company opened asks for a layout.
                                       If TypeOf shown Is LayoutManager Then shown.Close()
                                   Next
                               End Sub
        timer.Start()
        ClickCommand(main, "FileOpenDatabase")
        timer.Stop()
        DisposeMain(main)

        ' After opening the company again, the shared database has a connection.
        Assert.NotNull(Instances.Application.Database.Connection)
    End Sub

    <Fact>
    Public Sub HoverAndClickOnABarDrillDownToItsRows()
        AddInvoices(Date.Today, "Ann", Date.Today, "Bob", Date.Today, "Ann")
        ' The chart counts Ann's invoices on one bar and Bob's on another.
        Dim main As Main = OpenMain("Drill down", New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "SalesPerson", .SummaryType = SummaryType.Count})
        Dim drawn As dotnetCHARTING.WinForms.Chart = All(Of dotnetCHARTING.WinForms.Chart)(main).Single()
        ' The refresh command fills the chart, and Refresh repaints it, so hit tests find the
        ' bars.
        ClickCommand(main, "ChartRefresh")
        drawn.Refresh()
        ' Every pixel is tested, column by column, and the first point on Ann's bar is kept.
        Dim bar As Drawing.Point = (From x In Enumerable.Range(0, drawn.Width) From y In Enumerable.Range(0, drawn.Height) Let hit = TryCast(drawn.HitTest(x, y).Object, dotnetCHARTING.WinForms.Element)
                                    Where hit IsNot Nothing AndAlso hit.Name = "Ann" Select New Drawing.Point(x, y)).First()
        ' The mouse handlers are protected, so they are raised through reflection.
        Dim raise = Sub(name As String, args As MouseEventArgs) GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(drawn, {args})

        raise("OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, bar.X, bar.Y, 0))
        ' Hovering over a bar turns the pointer into a hand.
        Assert.Same(Cursors.Hand, drawn.Cursor)
        ' The real pointer is also moved onto the same point before the press.
        Cursor.Position = drawn.PointToScreen(bar)
        raise("OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, bar.X, bar.Y, 0))

        ' Pressing Ann's bar opens a grid in the main window with her 2 rows.
        Assert.Equal(2, All(Of Janus.Windows.GridEX.GridEX)(main).Single().RowCount)
        DisposeMain(main)
    End Sub

    <Fact>
    Public Sub CopyPngCommandPutsTheActiveChartsPictureOnTheClipboard()
        Dim main As Main = OpenMain("Copy")
        ' The clipboard is cleared first, so an image found afterward comes from the command.
        Clipboard.Clear()

        ClickCommand(main, "ChartCopyPNGToClipboard")

        ' Mono's X11 clipboard says what it holds, but hands no image back to the same process.
        Assert.True(Clipboard.ContainsImage())
        DisposeMain(main)
    End Sub

    ''' <summary>
    ''' Once a pop-up menu of the program is open (it listens for clicks elsewhere), clicks the menu's item of the
    ''' command key.
    ''' </summary>
    Private Shared Function ChooseFromMenu(ByVal key As String) As Timer
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Each open pop-up menu listens to ToolStripManager's
                                   ' non-public static AppClicked event. Its handlers show which
                                   ' menu is open.
                                   Dim listeners As EventHandler = CType(GetType(ToolStripManager).GetField("AppClicked", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), EventHandler)
                                   ' A menu is found only when a handler's target is a
                                   ' ContextMenuStrip.
                                   Dim menu As ContextMenuStrip = If(listeners Is Nothing, Nothing, listeners.GetInvocationList().Select(Function(d) d.Target).OfType(Of ContextMenuStrip)().FirstOrDefault())
                                   If menu Is Nothing Then Return
                                   ' The timer stops before the click, so the item is chosen only
                                   ' once.
                                   timer.Stop()
                                   ' The item is matched by the command key in its Tag.
                                   menu.Items.Cast(Of ToolStripItem)().First(Function(i) TypeOf i.Tag Is Janus.Windows.UI.CommandBars.UICommand AndAlso CType(i.Tag, Janus.Windows.UI.CommandBars.UICommand).Key = key).PerformClick()
                               End Sub
        timer.Start()
        Return timer
    End Function

    <Fact>
    Public Sub ChartMenuOfARightClickRunsTheChosenCommand()
        AddInvoices(Date.Today, "Ann")
        Dim main As Main = OpenMain("Menu")
        Dim drawn As dotnetCHARTING.WinForms.Chart = All(Of dotnetCHARTING.WinForms.Chart)(main).Single()
        ' The timer is started before the right click, so it finds the menu while the menu is
        ' open.
        Dim timer As Timer = ChooseFromMenu("ChartRefresh")

        ' A right-button release at (5, 5) on the drawn chart opens its menu.
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(drawn, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
        timer.Stop()

        ' After the chosen refresh, the chart reads Ann's one invoice.
        Assert.Equal({"Ann=1"}, Values(CType(CType(main.MdiChildren.Single().Tag, Tordezo.Dashboard.Panel).Indicators(0), Chart)))
        DisposeMain(main)
    End Sub

End Class
