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

    Public Sub New(ByVal fixture As DashboardFixture)
    End Sub

    ''' <summary>
    ''' Starts a timer on the calling thread that answers each message box the program shows (closing
    ''' it, which is not "Yes") and keeps its text.
    ''' </summary>
    Private Shared Function AnswerMessageBoxes(ByVal shown As List(Of String)) As Timer
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToArray()
                                       If form.GetType().Name = "MessageBoxForm" Then
                                           Dim texts = form.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(form)))
                                           shown.Add(texts.OrderByDescending(Function(t) If(t, "").Length).FirstOrDefault())
                                           form.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    Private Shared Function NewChart(ByVal title As String, ByVal source As IDataSource) As Chart
        Dim chart As New Chart
        chart.Title = title
        Dim series As New ChartSeries(title)
        series.DataSource = source
        chart.SeriesCollection.Add(series)
        chart.Attach(New Control)
        chart.ApplySettings(True)
        Return chart
    End Function

    Private Shared Function Values(ByVal chart As Chart) As String()
        Return chart.SeriesCollection(0).Series.Elements.Cast(Of dotnetCHARTING.WinForms.Element)().Select(Function(e) e.Name & "=" & e.YValue).ToArray()
    End Function

    Private Shared Sub AddInvoices(ByVal ParamArray rows As Object())
        Dim database As Tordezo.Core.Database = Instances.Application.Database
        database.ExecuteNonQuery("DELETE FROM InvoiHdr", Nothing)
        For i As Integer = 0 To rows.Length - 1 Step 2
            database.ExecuteNonQuery("INSERT INTO InvoiHdr (InvoiDate, SalesPerson) VALUES (@1, @2)", Nothing, rows(i), rows(i + 1))
        Next
    End Sub

    <Fact>
    Public Sub LayoutsAreSavedListedOpenedAndDeleted()
        Dim layout As New Layout With {.Name = "Sales"}
        Dim panel As New Panel With {.Name = "Invoices"}
        panel.Indicators.Add(NewChart("By sales person", New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson")))
        layout.Panels.Add(panel)
        Assert.True(layout.Save())
        Assert.True(Utils.CanCreateNewLayout())

        Dim listed As New LayoutsCollection
        Assert.True(listed.Load(False))
        Dim found As Layout = listed.Cast(Of Layout).Single(Function(l) l.ID = layout.ID)
        Assert.Equal("Sales", found.Name)

        Dim opened As New Layout
        Assert.True(opened.Load(layout.ID))
        Assert.Equal("Invoices", opened.Panels(0).Name)
        Assert.Equal("By sales person", CType(opened.Panels(0).Indicators(0), Chart).Title)

        Assert.True(opened.Delete())
        listed = New LayoutsCollection
        listed.Load(False)
        Assert.DoesNotContain(listed.Cast(Of Layout), Function(l) l.ID = layout.ID)
    End Sub

    <Fact>
    Public Sub DataObjectChartGeneratesItsSqlAndReadsTheRows()
        AddInvoices(Date.Today, "Ann", Date.Today, "Bob", Date.Today, "Ann")
        Dim info As New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "SalesPerson", .SummaryType = SummaryType.Count}
        Dim chart As Chart = NewChart("Invoices", info)

        Assert.True(chart.RefreshData())

        Assert.Equal(DynaTriStateBoolean.Yes, info.UseFreeQuery)
        Assert.Equal("SELECT InvoiHdr.SalesPerson, COUNT(*)" & Environment.NewLine & "FROM InvoiHdr" & Environment.NewLine & "GROUP BY InvoiHdr.SalesPerson ORDER BY InvoiHdr.SalesPerson", info.FreeQuery.Query)
        Assert.Equal({"Ann=2", "Bob=1"}, Values(chart))
    End Sub

    <Fact>
    Public Sub LimitsGiveTheChartItsLevel()
        AddInvoices(Date.Today, "Ann", Date.Today, "Ann", Date.Today, "Bob")
        Dim chart As Chart = NewChart("Invoices", New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson"))
        chart.Limits.Add(New ChartLimit With {.LimitStart = 0, .LimitEnd = 1, .Level = LimitLevel.Level5})
        chart.Limits.Add(New ChartLimit With {.LimitStart = 2, .LimitEnd = 10, .Level = LimitLevel.Level1})
        chart.RefreshData()

        Dim name As String = "", value As Double, limitStart As Double, limitEnd As Double
        Assert.Equal(LimitLevel.Level1, chart.GetHigherLimitLevel(name, value, limitStart, limitEnd))
        Assert.Equal("Ann", name)
        Assert.Equal(2.0, value)
    End Sub

    <Fact>
    Public Sub DateFilterRestrictsTheRowsTheChartReads()
        Dim thisMonth As New Date(Date.Today.Year, Date.Today.Month, 1)
        AddInvoices(thisMonth, "Ann", thisMonth.AddMonths(-2), "Bob", thisMonth.AddDays(3), "Ann")
        Dim info As New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "SalesPerson", .SummaryType = SummaryType.Count, .Criteria = "%Filter(InvoiDate)"}
        Dim chart As Chart = NewChart("Invoices", info)

        Dim dateOption As Janus.Windows.UI.CommandBars.UICommand = chart.ToolBar.Commands.Cast(Of Janus.Windows.UI.CommandBars.UICommand).First(Function(c) c.CommandType = Janus.Windows.UI.CommandBars.CommandType.ComboBox)
        dateOption.ControlValue = DateFilterOption.ThisMonth
        Dim dates As String() = chart.ToolBar.Commands.Cast(Of Janus.Windows.UI.CommandBars.UICommand).Where(Function(c) c.CommandType = Janus.Windows.UI.CommandBars.CommandType.Button).Select(Function(c) CStr(c.ControlValue)).ToArray()
        Assert.Equal(FilterUtils.FormatFilterDate(thisMonth), dates(0))
        Assert.Equal(FilterUtils.FormatFilterDate(thisMonth.AddMonths(1).AddDays(-1)), dates(1))

        chart.RefreshData()
        Assert.Equal({"Ann=2"}, Values(chart))
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesAndOpensNoMainWindow()
        Dim shown As New List(Of String)
        Dim timer As Timer = AnswerMessageBoxes(shown)
        Tordezo.Dashboard.Application.Instance.Run()
        timer.Stop()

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
        layout.Save()

        ' The command document a launcher leaves in the working folder (see the framework stand-in).
        Dim startup As String = Path.Combine(DashboardFixture.WorkFolder, "Startup.xml")
        Dim output As String = Path.Combine(DashboardFixture.WorkFolder, "Out") & Path.DirectorySeparatorChar
        File.WriteAllText(startup, "<Command Action=""" & CInt(RalleRix.DashboardActionEnum.daeAutoGenerateLayout) & """ LayoutID=""" & layout.ID & """ DestinationFolder=""" & output & """ ImageWidth=""320"" ImageHeight=""200""/>")
        Dim shown As New List(Of String)
        Dim run As New Threading.Thread(Sub()
                                            Dim timer As Timer = AnswerMessageBoxes(shown)
                                            Tordezo.Dashboard.Application.Instance.Run()
                                            timer.Stop()
                                        End Sub)
        run.SetApartmentState(Threading.ApartmentState.STA)
        run.Start()
        Dim index As String = Path.Combine(DashboardFixture.WorkFolder, "Out", "Info.xml")
        For i As Integer = 1 To 300
            If File.Exists(index) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        File.WriteAllText(startup, "<Command Action=""" & CInt(RalleRix.DashboardActionEnum.daeStop) & """/>")
        Assert.True(run.Join(30000))
        Assert.Empty(shown)
        Instances.Application.Database.OpenLastDatabase()

        Dim info As New Xml.XmlDocument
        info.Load(index)
        Dim exported As Xml.XmlElement = CType(info.DocumentElement.FirstChild, Xml.XmlElement)
        Assert.Equal(layout.ID, info.DocumentElement.GetAttribute("LayoutID"))
        Assert.Equal(chart.ID, exported.GetAttribute("ID"))
        Assert.Equal(output & "1.png", exported.GetAttribute("FileName"))
        Using image As New Drawing.Bitmap(Path.Combine(DashboardFixture.WorkFolder, "Out", "1.png"))
            Assert.Equal(320, image.Width)
        End Using
    End Sub

End Class
