Imports System.Windows.Forms
Imports Janus.Windows.UI.CommandBars
Imports Tordezo.Dashboard
Imports Tordezo.Foundation
Imports Xunit

''' <summary>
''' The accounting dashboard as the base program's Application, ClassFactory and Main reach it: its
''' date filters offer the accounting application's periods, and its main window (behind the
''' licence check) opens the startup layout of a chart and a grid.
''' </summary>
Public Class AccountingDashboardTests
    Implements IClassFixture(Of DashboardFixture)

    ''' <summary>
    ''' Taking the fixture makes xUnit build DashboardFixture once for the class, before any test.
    ''' Building it starts the application and opens the database, so the body has nothing to do.
    ''' </summary>
    Public Sub New(ByVal fixture As DashboardFixture)
    End Sub

    <Fact>
    Public Sub AccountingPeriodsFilterTheChart()
        Dim database As Tordezo.Core.Database = Instances.Application.Database
        ' January 1 of the current year. All dates below are offsets from it.
        Dim thisYear As New Date(Date.Today.Year, 1, 1)
        database.ExecuteNonQuery("DELETE FROM InvoiHdr", Nothing)
        ' Two invoices fall in this year (day 0 and day 40) and one in the year before. All share
        ' one sales person, so the chart has a single element.
        For Each day As Date In {thisYear, thisYear.AddDays(40), thisYear.AddYears(-1)}
            database.ExecuteNonQuery("INSERT INTO InvoiHdr (InvoiDate, SalesPerson) VALUES (@1, @2)", Nothing, day, "Ann")
        Next
        Dim info As New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "SalesPerson", .SummaryType = SummaryType.Count, .Criteria = "%Filter(InvoiDate)"}
        Dim chart As New Chart
        Dim series As New ChartSeries("Invoices")
        series.DataSource = info
        chart.SeriesCollection.Add(series)
        ' Attached to a bare Control. No window is shown, and the test reads only the toolbar and
        ' data.
        chart.Attach(New Control)
        chart.ApplySettings(True)

        Dim commands As UICommand() = chart.ToolBar.Commands.Cast(Of UICommand).ToArray()
        ' The period picker is the toolbar's ComboBox command, and the date fields are its Button
        ' commands.
        Dim period As UICommand = commands.First(Function(c) c.CommandType = CommandType.ComboBox)
        Dim periods As String() = period.GetUIComboBox().Items.Cast(Of Janus.Windows.EditControls.UIComboBoxItem).Select(Function(i) i.Text).ToArray()
        Assert.Contains("This fiscal year", periods)
        Assert.Contains("This fiscal period", periods)

        period.ControlValue = SyraLia.DateListEnum.dlThisFiscalYear
        Dim dates As String() = commands.Where(Function(c) c.CommandType = CommandType.Button).Select(Function(c) CStr(c.ControlValue)).ToArray()
        ' Picking this fiscal year must fill the two date fields with January 1 and December 31 of
        ' the current year, taken as thisYear.AddYears(1).AddDays(-1). The database's fiscal year
        ' must therefore match the calendar year.
        Assert.Equal({FilterUtils.FormatFilterDate(thisYear), FilterUtils.FormatFilterDate(thisYear.AddYears(1).AddDays(-1))}, dates)

        chart.RefreshData()
        ' A count of 2: the day 0 and day 40 invoices, with last year's left out.
        Assert.Equal(2.0, chart.SeriesCollection(0).Series.Elements(0).YValue)
    End Sub

    <Fact>
    Public Sub TypedDatesFilterTheChartThatFillsWhatTheFilterBarLeaves()
        Dim database As Tordezo.Core.Database = Instances.Application.Database
        Dim thisYear As New Date(Date.Today.Year, 1, 1)
        database.ExecuteNonQuery("DELETE FROM InvoiHdr", Nothing)
        ' Invoices on days 0, 40 and 50. The typed range of day 30 to day 45 holds only day 40,
        ' hence the count of 1 below.
        For Each day As Date In {thisYear, thisYear.AddDays(40), thisYear.AddDays(50)}
            database.ExecuteNonQuery("INSERT INTO InvoiHdr (InvoiDate, SalesPerson) VALUES (@1, @2)", Nothing, day, "Ann")
        Next
        Dim chart As New Chart
        Dim series As New ChartSeries("Invoices")
        series.DataSource = New DataObjectInfo With {.DataObjectID = "InvoiHdr", .MemberX = "SalesPerson", .SummaryType = SummaryType.Count, .Criteria = "%Filter(InvoiDate)"}
        chart.SeriesCollection.Add(series)
        Dim window As New Form
        chart.Attach(window)
        chart.Control.Parent.Dock = DockStyle.Fill
        chart.ApplySettings(True)
        ' Shown and pumped, so the toolbar and chart are laid out before widths and positions are
        ' read.
        window.Show()
        Windows.Forms.Application.DoEvents()

        Dim commands As UICommand() = chart.ToolBar.Commands.Cast(Of UICommand).ToArray()
        Dim dates As TextBox() = commands.Where(Function(c) c.CommandType = CommandType.Button).Select(Function(c) CType(c.Control, TextBox)).ToArray()
        dates(0).Text = FilterUtils.FormatFilterDate(thisYear.AddDays(30))
        dates(1).Text = FilterUtils.FormatFilterDate(thisYear.AddDays(45))
        ' Read after typing: editing a date by hand must switch the picker to its custom range
        ' item.
        Dim period As Janus.Windows.EditControls.UIComboBoxItem = commands.First(Function(c) c.CommandType = CommandType.ComboBox).GetUIComboBox().SelectedItem
        chart.RefreshData()
        window.Dispose()

        Assert.Equal("Custom range", period?.Text)
        Assert.Equal(1.0, chart.SeriesCollection(0).Series.Elements(0).YValue)
        Assert.Equal(70, dates(0).Width)
        ' The chart must sit below the toolbar and not be covered by it.
        Assert.True(chart.Control.Top >= chart.ToolBar.Bottom)
    End Sub

    <Fact>
    Public Sub MainWindowOpensTheStartupLayoutBehindTheLicenceCheck()
        Instances.Application.Database.ExecuteNonQuery("DELETE FROM InvoiHdr", Nothing)
        Instances.Application.Database.ExecuteNonQuery("INSERT INTO InvoiHdr (InvoiDate, SalesPerson) VALUES (@1, @2)", Nothing, Date.Today, "Ann")
        Dim layout As New Layout With {.Name = "Main window"}
        Dim panel As New Tordezo.Dashboard.Panel With {.Name = "Invoices"}
        Dim chart As New Chart With {.Title = "By sales person"}
        Dim series As New ChartSeries("Invoices")
        series.DataSource = New FreeQueryInfo("SELECT SalesPerson, COUNT(*) FROM InvoiHdr GROUP BY SalesPerson")
        chart.SeriesCollection.Add(series)
        panel.Indicators.Add(chart)
        Dim grid As New Tordezo.Dashboard.DataGrid With {.Title = "Invoices list"}
        grid.DataSource = New DataObjectInfo With {.DataObjectID = "InvoiHdr"}
        panel.Indicators.Add(grid)
        layout.Panels.Add(panel)
        ' Saves one panel holding a chart fed by a free query and a grid on the InvoiHdr data
        ' object. The main window opens it by its ID.
        layout.Save()

        Dim shown As New List(Of String)
        Dim timer As New Timer With {.Interval = 200}
        ' Every 200 ms, closes any open MessageBoxForm and records its caption. A refused licence
        ' check then cannot block the test, and it shows up in shown.
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Windows.Forms.Application.OpenForms.Cast(Of Form).ToArray()
                                       If form.GetType().Name = "MessageBoxForm" Then shown.Add(form.Text) : form.Close()
                                   Next
                               End Sub
        timer.Start()
        Dim main As Tordezo.Dashboard.Main = Tordezo.Dashboard.Application.ClassFactory.CreateMainForm()
        Assert.IsType(Of Tordezo.Accounting.Dashboard.Main)(main)
        main.StartupLayoutID = layout.ID
        main.Show()
        ' Pumps messages for about one second (20 × 50 ms) so the main window can run its licence
        ' check and open the startup layout.
        For i As Integer = 1 To 20
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        timer.Stop()

        ' No message box appeared, so the licence check let the window open.
        Assert.Empty(shown)
        ' The layout opens exactly one MDI child, whose Tag is the saved panel.
        Dim opened As Tordezo.Dashboard.Panel = CType(main.MdiChildren.Single().Tag, Tordezo.Dashboard.Panel)
        Assert.Equal("Invoices", opened.Name)
        Dim shownChart As Chart = CType(opened.Indicators(0), Chart)
        ' The chart's control is two levels inside the panel's container.
        Assert.Same(opened.Container, shownChart.Control.Parent.Parent)
        Assert.True(shownChart.RefreshData())
        Assert.Equal(1.0, shownChart.SeriesCollection(0).Series.Elements(0).YValue)
        Dim shownGrid As Tordezo.Dashboard.DataGrid = CType(opened.Indicators(1), Tordezo.Dashboard.DataGrid)
        Assert.True(shownGrid.RefreshData())
        ' The grid shows the single invoice inserted above.
        Assert.Equal(1, CType(shownGrid.Control, Janus.Windows.GridEX.GridEX).RowCount)
        ' Disposed without closing: closing would close the database the other test reads.
        main.Dispose()
    End Sub

End Class
