Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Tordezo.Indexing.exe run from its start command on the framework, SQL Server and Google
''' Desktop stand-ins.
''' </summary>
Public Class IndexingTests
    Implements IClassFixture(Of IndexingFixture)

    ''' <summary>
    ''' XPath to the component's entry in Components.xml, selected by its Guid. The tests check its
    ''' Title and its absence after unregistering.
    ''' </summary>
    Private Const ComponentPath As String = "/Components/Component[@Guid='{0948004B-FD5E-47d2-89AD-2D18F739A437}']"
    Private ReadOnly _fixture As IndexingFixture

    Public Sub New(ByVal fixture As IndexingFixture)
        _fixture = fixture
    End Sub

    <Fact>
    Public Sub RegisterAndUnregisterTheIndexingComponent()
        ' The fixture is shared, so an unchecked unregister first clears any registration left by
        ' another test.
        _fixture.Index("/unregister")
        Assert.Equal(0, _fixture.Index("/register"))
        Assert.Equal("Tordezo Indexing Engine", _fixture.GoogleStore("Components.xml").SelectSingleNode(ComponentPath & "/Property[@Name='Title']").InnerText)
        ' Registering again and unregistering twice are tolerated.
        Assert.Equal(0, _fixture.Index("/register"))
        Assert.Equal(0, _fixture.Index("/unregister"))
        Assert.Null(_fixture.GoogleStore("Components.xml").SelectSingleNode(ComponentPath))
        ' A third unregister, with nothing registered, must still exit with 0.
        Assert.Equal(0, _fixture.Index("/unregister"))
    End Sub

    <Fact>
    Public Sub IndexSendsTheRowsChangedSinceTheLastRunAndMovesTheTimestamp()
        ' The last-update row is kept per machine in DynaParams. Deleting it makes the next run
        ' treat every stamped row as changed.
        Dim lastUpdate As String = "IndexingLastUpdate." & Environment.MachineName
        _fixture.Execute("DELETE FROM Cust")
        _fixture.Execute("DELETE FROM InvoiHdr")
        _fixture.Execute("DELETE FROM DynaParams WHERE ParamName = @p1", lastUpdate)
        _fixture.Execute("INSERT INTO Cust (CustId, Name, SolmelioStamp) VALUES ('C1', 'Alpha', @p1)", Date.UtcNow.AddDays(-1).ToOADate())
        _fixture.Execute("INSERT INTO Cust (CustId, Name, SolmelioStamp) VALUES ('C2', 'Beta Ltd', @p1)", Date.UtcNow.AddDays(-1).ToOADate())
        ' InCustId is assigned by the database, and the row's uri must end with it.
        Dim betaID As Object = _fixture.Execute("SELECT InCustId FROM Cust WHERE CustId = 'C2'")
        _fixture.Index("/register")

        Assert.Equal(0, _fixture.Index("/index"))
        Dim index As Xml.XmlDocument = _fixture.GoogleStore("Index.xml")
        ' Titles come from each DataObject's TitleMember. They are sorted because the order of
        ' events is not fixed.
        Assert.Equal({"Alpha", "Beta Ltd"}, index.SelectNodes("/Index/Event/Property[@Name='title']").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText).OrderBy(Function(t) t).ToArray())
        Dim uri As String = index.SelectSingleNode("/Index/Event[Property[@Name='title']='Beta Ltd']/Property[@Name='uri']").InnerText
        Assert.StartsWith("tordezo://localhost/data%20source=127.0.0.1,", uri, StringComparison.OrdinalIgnoreCase)
        Assert.EndsWith("&action=view&formId=frmCust&dataObjectKey=Cust&ID=" & CStr(betaID), uri)
        Dim firstRun As String = CStr(_fixture.Execute("SELECT ParamValue FROM DynaParams WHERE ParamName = @p1", lastUpdate))
        ' The stored timestamp is read with the invariant culture. It must lie within five minutes
        ' of now, which makes it the run's time, not the rows' day-old stamp.
        Assert.True(Math.Abs((Date.Parse(firstRun, Globalization.CultureInfo.InvariantCulture) - Date.UtcNow).TotalMinutes) < 5)

        ' The next run sends only the rows stamped since the first one.
        File.Delete(Path.Combine(_fixture.GoogleFolder, "Index.xml"))
        ' Stamped a minute past now, Beta lands after the first run's timestamp, while Alpha's
        ' day-old stamp falls before it and is not resent.
        _fixture.Execute("UPDATE Cust SET Name = 'Beta Inc', SolmelioStamp = @p1 WHERE CustId = 'C2'", Date.UtcNow.AddMinutes(1).ToOADate())
        Assert.Equal(0, _fixture.Index("/index"))
        Assert.Equal({"Beta Inc"}, _fixture.GoogleStore("Index.xml").SelectNodes("/Index/Event/Property[@Name='title']").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText).ToArray())
    End Sub

    <Fact>
    Public Sub IndexWritesTheDetailRowsOfACustomerAndOfAnInvoice()
        Dim lastUpdate As String = "IndexingLastUpdate." & Environment.MachineName
        _fixture.Execute("DELETE FROM Cust")
        _fixture.Execute("DELETE FROM DynaParams WHERE ParamName = @p1", lastUpdate)
        _fixture.Execute("INSERT INTO Cust (CustId, Name, SolmelioStamp) VALUES ('C3', 'Gamma', @p1)", Date.UtcNow.ToOADate())
        _fixture.Execute("INSERT INTO Cust (CustId, Name, SolmelioStamp) VALUES ('C4', 'Delta', @p1)", Date.UtcNow.ToOADate())
        ' The contact's ExID is Gamma's InCustId, so only Gamma gets a Details block and Delta
        ' gets none.
        _fixture.Execute("INSERT INTO CustContact (ExID, ContactId) SELECT InCustId, 'Gus Gamma' FROM Cust WHERE CustId = 'C3'")
        _fixture.Execute("INSERT INTO InvoiHdr (SoldTo, SolmelioStamp) VALUES ('Gamma''s invoice', @p1)", Date.UtcNow.ToOADate())
        _fixture.Execute("INSERT INTO InvoiDet (ExInvoiId, Descr) SELECT InInvoiId, 'Saw' FROM InvoiHdr")
        _fixture.Index("/register")
        ' Index.xml is cleared so it holds only this run's events. The Add below would throw on a
        ' duplicate title.
        File.Delete(Path.Combine(_fixture.GoogleFolder, "Index.xml"))

        Assert.Equal(0, _fixture.Index("/index"))
        Dim records As New Dictionary(Of String, Xml.XmlDocument)
        For Each indexed As Xml.XmlNode In _fixture.GoogleStore("Index.xml").SelectNodes("/Index/Event")
            Dim content As String = indexed.SelectSingleNode("Property[@Name='content']").InnerText
            Dim record As New Xml.XmlDocument()
            ' Each content property wraps the Record XML in markup. Cutting from "<Record" and
            ' dropping "</div>" leaves a string that parses as XML.
            record.LoadXml(content.Substring(content.IndexOf("<Record", StringComparison.Ordinal)).Replace("</div>", ""))
            records.Add(indexed.SelectSingleNode("Property[@Name='title']").InnerText, record)
        Next
        Assert.Equal("Gus Gamma", records("Gamma").SelectSingleNode("/Record/Header/Details/Detail/Rows/Row/ContactId").InnerText)
        ' A customer with no contacts has no Details.
        Assert.Null(records("Delta").SelectSingleNode("//Details"))
        ' An invoice's lines hang from it by their ExInvoiId.
        Assert.Equal("Saw", records("Gamma's invoice").SelectSingleNode("/Record/Header/Details/Detail[@Table='InvoiDet']/Rows/Row/Descr").InnerText)
    End Sub

    <Fact>
    Public Sub ARowWhoseSendFailsOnceIsSentAgain()
        _fixture.Execute("DELETE FROM Cust")
        _fixture.Execute("DELETE FROM InvoiHdr")
        _fixture.Execute("DELETE FROM DynaParams WHERE ParamName = @p1", "IndexingLastUpdate." & Environment.MachineName)
        For i As Integer = 1 To 40
            _fixture.Execute("INSERT INTO Cust (CustId, Name, SolmelioStamp) VALUES (@p1, @p1, @p2)", "R" & i, Date.UtcNow.ToOADate())
        Next
        _fixture.Index("/register")
        Dim indexFile As String = Path.Combine(_fixture.GoogleFolder, "Index.xml")
        Dim components As String = Path.Combine(_fixture.GoogleFolder, "Components.xml")
        ' The registration text is kept so the outage below can restore it byte for byte.
        Dim registration As String = File.ReadAllText(components)
        File.Delete(indexFile)

        ' Once the first rows are sent, the desktop search stops answering for a moment.
        Dim outage As Threading.Tasks.Task = Threading.Tasks.Task.Run(
            Sub()
                ' The appearance of Index.xml signals that the first rows have been sent.
                Do Until File.Exists(indexFile)
                    Threading.Thread.Sleep(1)
                Loop
                ' Removing Components.xml for 200 ms makes sends in that window fail, as if the
                ' desktop search were not answering.
                File.Delete(components)
                Threading.Thread.Sleep(200)
                File.WriteAllText(components, registration)
            End Sub)
        ' An exit code of 0 and all 40 events afterwards show that the rows whose send failed were
        ' sent again.
        Assert.Equal(0, _fixture.Index("/index"))
        outage.Wait()
        ' The count is read before the file is deleted, so the next test starts without an
        ' Index.xml.
        Dim sent As Integer = _fixture.GoogleStore("Index.xml").SelectNodes("/Index/Event").Count
        File.Delete(indexFile)
        Assert.Equal(40, sent)
    End Sub

    <Fact>
    Public Sub OtherArgumentsShowTheHelpBox()
        ' The program's own Main, in this process (under xvfb-run): its command line is the test host's, not the three
        ' arguments Main takes. The box is read and closed as it comes up.
        Dim text As String = Nothing
        ' The handler runs when the message box's loop goes idle. It finds Mono's MessageBoxForm
        ' by type name, reads its private text, then closes the box so Main can return.
        Dim answer As EventHandler = Sub()
                                         For Each box As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                                             text = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                                             box.Close()
                                         Next
                                     End Sub
        ' The handler is added before Main shows the box and removed in Finally, so later tests
        ' never get their forms closed.
        AddHandler System.Windows.Forms.Application.Idle, answer
        Try
            ' Main takes no parameters and reads the process command line. The test host's
            ' arguments name no known command, so the help box is shown.
            Type.GetType("Tordezo.Indexing.Main, Tordezo.Indexing").GetMethod("Main").Invoke(Nothing, Nothing)
        Finally
            RemoveHandler System.Windows.Forms.Application.Idle, answer
        End Try
        Assert.Equal("Tordezo.Indexing.exe {/register|/unregister|/index} [path to application] [database connection string]", text)
    End Sub
End Class
