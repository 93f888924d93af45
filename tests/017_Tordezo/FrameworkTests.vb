Imports System.Data
Imports System.Windows.Forms
Imports Tordezo.Foundation
Imports Xunit

''' <summary>
''' A program's start through 017 on the framework and SQL Server stand-ins, and what 017 does
''' for the programs once started. The framework is one per process, so the tests share it.
''' </summary>
Public Class FrameworkTests
    Implements IClassFixture(Of FrameworkFixture)

    ''' <summary>
    ''' xUnit creates this fixture once for the class and hands the same instance to each test; it
    ''' owns the work folder that the start reads its configuration from.
    ''' </summary>
    Private ReadOnly _fixture As FrameworkFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Start runs before every test body.
    ''' </summary>
    Public Sub New(ByVal fixture As FrameworkFixture)
        _fixture = fixture
        Start()
    End Sub

    ''' <summary>The start of every program: framework, configuration, licences, company database.</summary>
    Private Sub Start()
        ' Each step must report True, so the test stops at the first step of the start that fails
        ' and its own body never runs.
        Dim app As Tordezo.Core.Application = Instances.Application
        Assert.True(app.InitFramework())
        Assert.True(app.LoadConfig(_fixture.WorkFolder))
        Assert.True(app.LicensingHelper.LoadLicenses(False, False))
        ' The framework is one per process, so only the first run opens the database; later runs
        ' find the connection already set and keep it. The fixture's Dispose closes it at the end.
        If app.Database.Connection Is Nothing Then
            Assert.True(app.Database.OpenLastDatabase())
        End If
    End Sub

    <Fact>
    Public Sub StartOpensTheConfiguredDatabase()
        Dim app As Tordezo.Core.Application = Instances.Application
        Assert.Equal("Tordezo", app.Title)
        Assert.Equal("Tordezo", app.Database.DatabaseID)
        Assert.Equal(ConnectionState.Open, app.Database.Connection.State)
        Assert.Equal("Administrator", app.Security.CurrentUser.UserName)
        ' A folder that does not exist makes LoadConfig return False instead of throwing.
        Assert.False(app.LoadConfig(IO.Path.Combine(_fixture.WorkFolder, "missing")))
    End Sub

    <Fact>
    Public Sub DatabaseReadsAndWritesWithParameters()
        Dim database As Tordezo.Core.Database = Tordezo.Core.Database.GetInstance()
        ' The values after Nothing fill @1, @2 and @3 in order. The call returns the count of rows
        ' written, which is 1 for this single insert.
        Assert.Equal(1, database.ExecuteNonQuery("INSERT INTO DynaUserMessages (FromUserName, ToUserName, Message) VALUES (@1, @2, @3)", Nothing, "ann", "bob", "Hello"))

        ' GetDataTable hands back the adapter it used through this variable. UpdateDataTable and
        ' DisposeDataAdapter then take it from here.
        Dim adapter As IDataAdapter = Nothing
        Dim table As DataTable = database.GetDataTable("SELECT ID, Message FROM DynaUserMessages WHERE FromUserName = @1 AND ToUserName = @2", adapter, Nothing, "ann", "bob")
        Assert.Equal("Hello", table.Rows(0)("Message"))
        database.DisposeDataAdapter(adapter)

        ' This query keeps the adapter so that UpdateDataTable can write back both the edited row
        ' and the added one.
        table = database.GetDataTable("SELECT ID, FromUserName, ToUserName, Message FROM DynaUserMessages WHERE FromUserName = 'ann'", adapter, Nothing)
        table.Rows(0)("Message") = "Hello again"
        Dim added As DataRow = table.NewRow()
        added("FromUserName") = "ann"
        added("ToUserName") = "cid"
        added("Message") = "Hi"
        table.Rows.Add(added)
        Assert.True(database.UpdateDataTable(table, adapter, True, True, False))
        database.DisposeDataAdapter(adapter)

        ' After the update there are two rows: bob with "Hello again" (edited) and cid with "Hi"
        ' (added). Ordering by ToUserName fixes their order for the comparison.
        table = database.GetDataTable("SELECT ToUserName, Message FROM DynaUserMessages ORDER BY ToUserName")
        Assert.Equal({"bob:Hello again", "cid:Hi"}, table.Rows.Cast(Of DataRow).Select(Function(r) r("ToUserName") & ":" & r("Message")).ToArray())
    End Sub

    <Fact>
    Public Sub ParamsAreSetAndRead()
        Dim database As Tordezo.Core.Database = Tordezo.Core.Database.GetInstance()
        ' The default comes back while the key has no value. The second SetParam replaces the
        ' first, so a key holds one value.
        Assert.Equal("none", database.GetParam("Tests.Param", "none"))
        Assert.True(database.SetParam("Tests.Param", "first"))
        Assert.True(database.SetParam("Tests.Param", "second"))
        Assert.Equal("second", database.GetParam("Tests.Param", "none"))
    End Sub

    <Fact>
    Public Sub TextsComeFromTheLanguageFiles()
        Assert.Equal("You do not have the required license.", Instances.Resources.GetText(659, "Common"))
        ' A number with no text comes back as the number between asterisks, so 99999 gives
        ' "*99999*".
        Assert.Equal("*99999*", Instances.Resources.GetText(99999, "Common"))
    End Sub

    <Fact>
    Public Sub WindowSettingsAreSavedAndRestored()
        Dim form As New Form()
        Try
            form.FormBorderStyle = FormBorderStyle.Sizable
            form.StartPosition = FormStartPosition.Manual
            form.Bounds = New Drawing.Rectangle(40, 50, 300, 200)
            Dim utils As Tordezo.Core.Utils = Tordezo.Core.Utils.GetInstance()
            utils.SaveWindowSettings(form, "Tests")
            ' Changing the bounds between saving and restoring makes the final equality prove that
            ' they were restored.
            form.Bounds = New Drawing.Rectangle(0, 0, 100, 100)
            utils.RestoreWindowSettings(form, "Tests")
            Assert.Equal(New Drawing.Rectangle(40, 50, 300, 200), form.Bounds)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LanguageChangeRefreshesTheRegisteredListeners()
        Dim listener As New Tordezo.Core.Translatable()
        Dim refreshes As New List(Of Boolean)
        ' Each language change that reaches the listener appends the flag it was raised with.
        AddHandler listener.RefreshLanguageEvent, Sub(onLanguageChange) refreshes.Add(onLanguageChange)
        Tordezo.Core.TranslationEventWatcher.RegisterListener(listener)
        Instances.Application.Events.RaiseDelegateLanguageChange()
        Tordezo.Core.TranslationEventWatcher.UnregisterListener(listener)
        Instances.Application.Events.RaiseDelegateLanguageChange()
        ' Only the first raise, made while the listener was registered, reaches it, so exactly one
        ' True is recorded.
        Assert.Equal({True}, refreshes.ToArray())
    End Sub

    <Fact>
    Public Sub LicensingAnswersNotLicensed()
        Dim devCode As String = String.Empty
        Dim devPrefix As String = String.Empty
        ' Every licensing check here answers False, and so does activation with the key shown.
        Assert.False(Security.LicensingHelper.GetDeveloperData(devCode, devPrefix))
        Assert.False(Security.LicensingHelper.CheckLicenses(False))
        Assert.False(Instances.Application.Licensing.IsFullyLicensed(Instances.Application.ProductGUID))
        Assert.False(Instances.Application.LicensingHelper.ActivateProduct("AAAA-BBBB-CCCC-DDDD"))
    End Sub

    <Fact>
    Public Sub ATagValueIsFoundByItsWholeName()
        ' "subregion" also ends in "region", so only a match on the whole name gives East rather
        ' than West.
        Assert.Equal("East", Tordezo.Foundation.Utils.ExtractTagValue("subregion=West;region=East", "region"))
    End Sub
End Class
