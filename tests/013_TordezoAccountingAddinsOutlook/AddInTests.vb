Imports Tordezo.Stubs.Outlook
Imports Xunit

''' <summary>
''' The add-in as Outlook runs it: connected by the Outlook stand-in, its buttons clicked there.
''' Run under xvfb-run (the add-in shows windows).
''' </summary>
Partial Public Class AddInTests
    Implements IClassFixture(Of OutlookFixture)

    ''' <summary>
    ''' xUnit builds one fixture for this class and hands it to every test in this file and the jobs
    ''' file. State that one test leaves behind, such as the explorer's current folder or an open
    ''' company, is what the next test starts from, so tests put both back.
    ''' </summary>
    Private ReadOnly _outlook As OutlookFixture

    Public Sub New(ByVal outlook As OutlookFixture)
        _outlook = outlook
    End Sub

    <Fact>
    Public Sub OnConnectionBuildsTheToolbarOfEachFolder()
        Dim explorer As ExplorerWindow = _outlook.Explorer

        ' The bar is looked up again after every folder switch. Its items are checked per folder:
        ' buttons that belong to another folder must be absent (Nothing from Find), not merely
        ' hidden.
        explorer.SwitchFolder(_outlook.Outlook.Inbox)
        Dim bar As Bar = OutlookFixture.TordezoBar(explorer.Bars)
        Assert.True(bar.Visible)
        Assert.NotNull(bar.Items.Find("Open Tordezo"))
        Assert.True(bar.Items.Find("Open company").Enabled)
        ' With no company open, Open company is enabled and Close company is disabled; the company
        ' test checks that they swap.
        Assert.False(bar.Items.Find("Close company").Enabled)
        Assert.NotNull(bar.Items.Find("About"))
        Assert.True(bar.Items.Find("Add as attachment").Visible)
        Assert.Null(bar.Items.Find("Import contacts"))

        explorer.SwitchFolder(_outlook.Outlook.Contacts)
        bar = OutlookFixture.TordezoBar(explorer.Bars)
        Assert.True(bar.Items.Find("Import contacts").Visible)
        Assert.True(bar.Items.Find("Export contact").Visible)
        Assert.Null(bar.Items.Find("Add as attachment"))
        Assert.NotNull(bar.Items.Find("Open company"))

        explorer.SwitchFolder(_outlook.Outlook.Tasks)
        bar = OutlookFixture.TordezoBar(explorer.Bars)
        Assert.NotNull(bar.Items.Find("Import to-dos"))
        Assert.Null(bar.Items.Find("Import contacts"))
        ' Switches back to the Inbox because the other tests read the explorer's bar without
        ' switching and expect the mail folder's buttons.
        explorer.SwitchFolder(_outlook.Outlook.Inbox)
    End Sub

    <Fact>
    Public Sub CompanyButtonsOpenAndCloseTheCompany()
        Dim bar As Bar = OutlookFixture.TordezoBar(_outlook.Explorer.Bars)
        ' Added before the company opens; the sections popup shown once connected is expected to
        ' list this Cust entry.
        _outlook.AddOutlookAction("Cust")

        OutlookFixture.Click(bar, "Open company")
        Assert.NotNull(Tordezo.Foundation.Instances.Application.Database.Connection)
        Assert.False(bar.Items.Find("Open company").Enabled)
        Assert.True(bar.Items.Find("Close company").Enabled)
        ' Connected, the popup replaces the button, with the sections mails can be attached to.
        Assert.False(bar.Items.Find("Add as attachment").Visible)
        Dim sections As Popup = CType(bar.Items.Find("Add as attachment to"), Popup)
        Assert.True(sections.Visible)
        Assert.NotNull(sections.Items.Find("Cust"))

        OutlookFixture.Click(bar, "Close company")
        Assert.Null(Tordezo.Foundation.Instances.Application.Database.Connection)
        Assert.True(bar.Items.Find("Open company").Enabled)
        Assert.True(bar.Items.Find("Add as attachment").Visible)
    End Sub

    <Fact>
    Public Sub AboutButtonShowsTheAboutBox()
        ' Forms and Messages are shared lists, so they are cleared first. The assertions then see
        ' only what this click produced: exactly one form titled About and no message box.
        OutlookFixture.Forms.Clear()
        OutlookFixture.Messages.Clear()
        OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "About")
        Assert.Equal(New String() {"About"}, OutlookFixture.Forms)
        Assert.Empty(OutlookFixture.Messages)
    End Sub

    <Fact>
    Public Sub OpeningAMailOrAContactBuildsItsToolbar()
        ' The mail is saved before its inspector opens.
        Dim mail As Mail = CType(_outlook.Outlook.Inbox.Items.Add(), Mail)
        mail.SenderName = "Ann Smith"
        mail.To = "Bob Jones"
        mail.Subject = "Order 42"
        mail.Save()
        Dim inspector As InspectorWindow = _outlook.Outlook.OpenInspector(mail)
        Assert.True(OutlookFixture.TordezoBar(inspector.Bars).Items.Find("Add as attachment").Visible)
        inspector.Close()
        ' Once the inspector closes, its Tordezo bar must hold no items at all.
        Assert.Equal(0, OutlookFixture.TordezoBar(inspector.Bars).Items.Count)

        Dim contact As Contact = CType(_outlook.Outlook.Contacts.Items.Add(), Contact)
        contact.FullName = "Ann Smith"
        contact.Save()
        inspector = _outlook.Outlook.OpenInspector(contact)
        Dim bar As Bar = OutlookFixture.TordezoBar(inspector.Bars)
        Assert.True(bar.Items.Find("Export contact").Visible)
        Assert.True(bar.Items.Find("Associate").Visible)
        Assert.True(bar.Items.Find("Actions").Visible)
        Assert.NotNull(bar.Items.Find("Action wizard"))
        inspector.Close()
    End Sub
End Class
