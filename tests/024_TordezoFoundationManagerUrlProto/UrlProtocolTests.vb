Imports Xunit

''' <summary>
''' Tordezo.Foundation.Manager.UrlProtocol.exe run from its start command on the framework and SQL
''' Server stand-ins; the registry is Mono's (files under ~/.mono).
''' </summary>
Public Class UrlProtocolTests
    Implements IClassFixture(Of IndexingFixture)

    Private Const Program As String = "Tordezo.Foundation.Manager.UrlProtocol.exe"
    Private ReadOnly _fixture As IndexingFixture

    Public Sub New(ByVal fixture As IndexingFixture)
        _fixture = fixture
    End Sub

    <Fact>
    Public Sub RegisterWritesTheProtocolAndUnregisterRemovesIt()
        ' Run's second argument receives the program's output when a test reads it, as the link
        ' test does; here Nothing is passed, and 0 is the expected exit code.
        Assert.Equal(0, _fixture.Run(Program, Nothing, "/register"))
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("tordezo")
            Assert.Equal("URL:Tordezo", key.GetValue(""))
            ' The open command must end with the program name, a closing quote and the quoted %1
            ' placeholder, through which the link reaches the program.
            Assert.EndsWith(Program & """ ""%1""", CStr(key.OpenSubKey("shell\open\command").GetValue("")))
        End Using
        Assert.Equal(0, _fixture.Run(Program, Nothing, "/unregister"))
        Assert.Null(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("tordezo"))
        ' Unregistering a second time, with the key already gone, must still exit with 0.
        Assert.Equal(0, _fixture.Run(Program, Nothing, "/unregister"))
    End Sub

    <Fact>
    Public Sub ALinkFromTheIndexOpensItsRecordsForm()
        _fixture.Execute("DELETE FROM Cust")
        _fixture.Execute("INSERT INTO Cust (CustId, Name, SolmelioStamp) VALUES ('C7', 'Gamma', @p1)", Date.UtcNow.ToOADate())
        Dim id As Object = _fixture.Execute("SELECT InCustId FROM Cust WHERE CustId = 'C7'")
        _fixture.Index("/register")
        Assert.Equal(0, _fixture.Index("/index"))
        ' The uri comes from the index entry whose title property is the customer's name, so the
        ' link under test is the one the indexer wrote.
        Dim uri As String = _fixture.GoogleStore("Index.xml").SelectSingleNode("/Index/Event[Property[@Name='title']='Gamma']/Property[@Name='uri']").InnerText

        Dim output As String = Nothing
        Assert.Equal(0, _fixture.Run(Program, output, uri))
        ' The output must name the customer form together with the InCustId read back from the
        ' table.
        Assert.Contains("ShowObjectInSystemManager frmCust fomRecordLocatorAndCriterias InCustId=" & CStr(id), output)
    End Sub
End Class
