Imports System.Windows.Forms
Imports Tordezo.Stubs.Outlook
Imports Xunit

''' <summary>
''' The add-in's jobs run from their buttons on the Outlook stand-in's items and the company
''' database. Run under xvfb-run.
''' </summary>
Partial Public Class AddInTests

    ''' <summary>
    ''' Resolves each id through the application's GetText and returns the texts in the order given.
    ''' Expected messages therefore follow whatever text the application holds. Texts(7167) is a
    ''' one-element array, which is compared directly with the Messages list to demand exactly one
    ''' message box.
    ''' </summary>
    Private Function Texts(ByVal ParamArray ids() As Integer) As String()
        Dim application As ValraTro.CPhoenixApp = New ValraTro.CPhoenixAppObject().PhoenixApplication
        Return ids.Select(Function(id) application.GetText(id)).ToArray()
    End Function

    <Fact>
    Public Sub ImportToDosCopiesTheOpenToDosIntoTheTasksFolder()
        ' The company is opened before the inserts; the rows go straight into its database, and
        ' the import reads them from there.
        _outlook.OpenCompany()
        ' One open to-do (Done 0) and one finished (Done 1). Only the open one may reach Tasks.
        _outlook.Execute("INSERT INTO ToDo (Date, Descr, Done) VALUES (@p1, @p2, 0)", New Date(2026, 12, 1), "Call Acme")
        _outlook.Execute("INSERT INTO ToDo (Date, Descr, Done) VALUES (@p1, @p2, 1)", New Date(2026, 12, 2), "Send the quote")
        Try
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Tasks)
            ' The question form is answered Yes.
            OutlookFixture.FormActions.Enqueue(Sub(question As Form) question.DialogResult = DialogResult.Yes)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Import to-dos")

            ' Single fails if the finished to-do was imported too, or if Tasks still held a task
            ' from an earlier test.
            Dim task As Task = _outlook.Outlook.Tasks.List.OfType(Of Task)().Single()
            Assert.Equal("Call Acme", task.Subject)
            Assert.Equal(New Date(2026, 12, 1), task.DueDate)
            Assert.False(task.Complete)
            ' Only the presence of the id property is checked here, not its value.
            Assert.NotNull(task.UserProperties.Find("Tordezo.InToDoId"))
            ' The imported to-do leaves the company's list; the done one stays.
            Assert.Equal("Send the quote", CStr(_outlook.Execute("SELECT Descr FROM ToDo")))
        Finally
            ' In Finally, so a failed assertion still leaves the Inbox current and the company
            ' closed for the next test.
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Inbox)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
        End Try
    End Sub

    <Fact>
    Public Sub ImportCustomersMakesAContactOfThePickedCustomer()
        _outlook.OpenCompany()
        ' Phone and extension are stored in separate columns, Tel1 and TelExt1; the contact is
        ' expected to join them.
        _outlook.Execute("INSERT INTO Cust (CustId, Name, Contact, Email, Tel1, TelExt1) VALUES (@p1, @p2, @p3, @p4, @p5, @p6)", _
                         "ACME", "Acme Inc.", "Ann Smith", "ann@acme.test", "555-1234", "12")
        ' InCustId is assigned by the database. The contact's Tordezo.CustomerID must equal it,
        ' which is what links the two.
        Dim id As Integer = CInt(_outlook.Execute("SELECT InCustId FROM Cust WHERE CustId = 'ACME'"))
        Try
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Contacts)
            Dim customers As Popup = CType(OutlookFixture.TordezoBar(_outlook.Explorer.Bars).Items.Find("Import contacts from"), Popup)
            OutlookFixture.Messages.Clear()
            ' Set before Execute so that the record picker the job shows while it runs gets ACME.
            OutlookFixture.PickRecord("ACME")
            CType(customers.Items.Find("Customers"), Tordezo.Stubs.Outlook.Button).Execute()
            ' DoEvents processes the window messages still pending after Execute, so the job's
            ' message boxes have been recorded before the assertions.
            Application.DoEvents()

            Assert.Equal(Texts(7167), OutlookFixture.Messages)
            Dim contact As Contact = _outlook.Outlook.Contacts.List.OfType(Of Contact)().Single(Function(c) c.CompanyName = "Acme Inc.")
            Assert.Equal("Ann Smith", contact.FullName)
            Assert.Equal("ann@acme.test", contact.Email1Address)
            ' Tel1 "555-1234" and TelExt1 "12" are joined with " x": "555-1234" & " x" & "12"
            ' gives "555-1234 x12".
            Assert.Equal("555-1234 x12", contact.BusinessTelephoneNumber)
            Assert.Equal(id, CInt(contact.UserProperties.Find("Tordezo.CustomerID").Value))

            ' Imported again, the contact is found by its ID and is up to date.
            OutlookFixture.Messages.Clear()
            OutlookFixture.PickRecord("ACME")
            CType(customers.Items.Find("Customers"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()
            ' A repeat import reports a different text, and the Single check below shows that no
            ' second contact was created.
            Assert.Equal(Texts(15875), OutlookFixture.Messages)
            Assert.Single(_outlook.Outlook.Contacts.List.OfType(Of Contact)().Where(Function(c) c.CompanyName = "Acme Inc."))
        Finally
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Inbox)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
        End Try
    End Sub

    <Fact>
    Public Sub CustomerContactPersonsAreImportedAndExported()
        ' Here the rows are inserted before the company opens. Gail is inserted first, so she is
        ' the customer's first contact person.
        _outlook.Execute("INSERT INTO Cust (CustId, Name) VALUES ('GAMMA', 'Gamma Co.')")
        Dim id As Integer = CInt(_outlook.Execute("SELECT InCustId FROM Cust WHERE CustId = 'GAMMA'"))
        ' ExID holds the customer's InCustId; this is what ties each contact person to Gamma.
        _outlook.Execute("INSERT INTO CustContact (ExID, ContactId, Email) VALUES (@p1, 'Gail Gamma', 'gail@gamma.test')", id)
        _outlook.Execute("INSERT INTO CustContact (ExID, ContactId, Email) VALUES (@p1, 'Gus Gamma', 'gus@gamma.test')", id)
        _outlook.OpenCompany()
        ' Eve has no Tordezo ids, only a company name that matches the Cust row's Name; her export
        ' must find the customer through that name.
        Dim contact As Contact = CType(_outlook.Outlook.Contacts.Items.Add(), Contact)
        contact.FullName = "Eve Stone"
        contact.CompanyName = "Gamma Co."
        contact.Save()
        Try
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Contacts)
            ' Imported: the picked contact person becomes a contact, under its customer.
            OutlookFixture.Messages.Clear()
            OutlookFixture.PickRecord("Gus Gamma")
            Dim import As Popup = CType(OutlookFixture.TordezoBar(_outlook.Explorer.Bars).Items.Find("Import contacts from"), Popup)
            CType(import.Items.Find("Customer contacts"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()
            Assert.Equal(Texts(7167), OutlookFixture.Messages)
            Dim person As Contact = _outlook.Outlook.Contacts.List.OfType(Of Contact)().Single(Function(c) c.FullName = "Gus Gamma")
            Assert.Equal("gus@gamma.test", person.Email1Address)
            ' The imported person carries the id of the customer it belongs to, not its own row
            ' id.
            Assert.Equal(id, CInt(person.UserProperties.Find("Tordezo.CustomerID").Value))

            ' Exported again once changed: the contact person it came from is updated, and no other.
            person.Email1Address = "gus@gamma.example"
            person.Save()
            ' The export works on the explorer's selection, so Gus is selected before the button
            ' is executed.
            _outlook.Explorer.Select(person)
            OutlookFixture.Messages.Clear()
            ' One Yes is queued for this export only; the later export of Eve queues no answer.
            OutlookFixture.Answers.Enqueue(DialogResult.Yes)
            Dim export As Popup = CType(OutlookFixture.TordezoBar(_outlook.Explorer.Bars).Items.Find("Export contact to"), Popup)
            CType(export.Items.Find("Customer contact"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()
            ' Gus, not the customer's first contact person, is written, and keeps his ID.
            Assert.Equal("gus@gamma.example", CStr(_outlook.Execute("SELECT Email FROM CustContact WHERE ContactId = 'Gus Gamma'")))
            Assert.Equal("gail@gamma.test", CStr(_outlook.Execute("SELECT Email FROM CustContact WHERE ContactId = 'Gail Gamma'")))
            ' Gus's CustContactID equals his existing row's ID, so his row was updated in place
            ' rather than inserted anew.
            Assert.Equal(CInt(_outlook.Execute("SELECT ID FROM CustContact WHERE ContactId = 'Gus Gamma'")), CInt(person.UserProperties.Find("Tordezo.CustContactID").Value))

            ' Exported: the selected contact becomes a contact person of the customer its company names.
            _outlook.Explorer.Select(contact)
            OutlookFixture.Messages.Clear()
            CType(export.Items.Find("Customer contact"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()
            ' Texts(7160)(0) is a format string filled with Texts(13252)(0); exactly one such
            ' message is expected.
            Assert.Equal({String.Format(Texts(7160)(0), Texts(13252)(0))}, OutlookFixture.Messages)
            ' The new row must carry Gamma's id in ExID, which shows the customer was found from
            ' "Gamma Co.".
            Dim personId As Object = _outlook.Execute("SELECT ID FROM CustContact WHERE ExID = @p1 AND ContactId = 'Eve Stone'", id)
            Assert.NotNull(personId)
            Assert.Equal(CInt(personId), CInt(contact.UserProperties.Find("Tordezo.CustContactID").Value))
            Assert.Equal(id, CInt(contact.UserProperties.Find("Tordezo.CustomerID").Value))
        Finally
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Inbox)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
        End Try
    End Sub

    <Fact>
    Public Sub ACustomerContactPersonIsImportedBesideItsImportedCustomer()
        _outlook.Execute("INSERT INTO Cust (CustId, Name) VALUES ('KAPPA', 'Kappa Co.')")
        Dim id As Integer = CInt(_outlook.Execute("SELECT InCustId FROM Cust WHERE CustId = 'KAPPA'"))
        _outlook.Execute("INSERT INTO CustContact (ExID, ContactId, Email) VALUES (@p1, 'Kim Kappa', 'kim@kappa.test')", id)
        _outlook.OpenCompany()
        Try
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Contacts)
            Dim import As Popup = CType(OutlookFixture.TordezoBar(_outlook.Explorer.Bars).Items.Find("Import contacts from"), Popup)
            ' The customer is imported first, so its contact already exists when the person is
            ' imported.
            OutlookFixture.PickRecord("KAPPA")
            CType(import.Items.Find("Customers"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()

            ' The contact person becomes a contact of its own; the customer's contact stays as it was.
            OutlookFixture.Messages.Clear()
            OutlookFixture.PickRecord("Kim Kappa")
            CType(import.Items.Find("Customer contacts"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()
            Assert.Equal(Texts(7167), OutlookFixture.Messages)
            Assert.Equal("kim@kappa.test", _outlook.Outlook.Contacts.List.OfType(Of Contact)().Single(Function(c) c.FullName = "Kim Kappa").Email1Address)
            ' Exactly one contact named Kappa Co. must remain. The customer import made it, and
            ' importing Kim neither renamed it nor added another.
            Assert.Single(_outlook.Outlook.Contacts.List.OfType(Of Contact)().Where(Function(c) c.FullName = "Kappa Co."))
        Finally
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Inbox)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
        End Try
    End Sub

    <Fact>
    Public Sub ImportToDosKeepsTheAnswerGivenWithDontAskForTheSyncOnOpening()
        ' The settings object is kept so that Finally can reset both question settings this test
        ' changes.
        Dim settings As ValraTro._CSettings = CType(New ValraTro.CPhoenixAppObject().PhoenixApplication.Settings, ValraTro._CSettings)
        ' The bar is fetched while the Inbox is current and reused after switching back to it.
        Dim bar As Bar = OutlookFixture.TordezoBar(_outlook.Explorer.Bars)
        _outlook.OpenCompany()
        _outlook.Execute("INSERT INTO ToDo (Date, Descr, Done) VALUES (@p1, 'Ship the order', 0)", New Date(2026, 12, 3))
        Try
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Tasks)
            ' The user checks "don't ask again" and answers Yes.
            OutlookFixture.FormActions.Enqueue(Sub(question As Form)
                                                   ' Single requires the question form to carry exactly
                                                   ' one check box.
                                                   question.Controls.OfType(Of CheckBox)().Single().Checked = True
                                                   question.DialogResult = DialogResult.Yes
                                               End Sub)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Import to-dos")
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Inbox)
            ' The company is closed so that opening it again goes through the sync on opening.
            OutlookFixture.Click(bar, "Close company")

            ' Opening the company imports a new to-do without asking.
            _outlook.Execute("INSERT INTO ToDo (Date, Descr, Done) VALUES (@p1, 'Pay the rent', 0)", New Date(2026, 12, 4))
            OutlookFixture.Forms.Clear()
            OutlookFixture.Click(bar, "Open company")
            ' No form is shown on opening; the stored Yes stands in place of the question, and the
            ' new to-do still reaches Tasks.
            Assert.Empty(OutlookFixture.Forms)
            Assert.Contains(_outlook.Outlook.Tasks.List.OfType(Of Task)(), Function(t) t.Subject = "Pay the rent")
        Finally
            ' Both settings are set back to "false", so later tests that import to-dos meet the
            ' question again.
            settings.LetSetting(ValraTro.DynaPhoenixAppSettings.pasAskQuestionsDisplayImportdontaskOutlookQuestion, "false")
            settings.LetSetting(ValraTro.DynaPhoenixAppSettings.pasAskQuestionsDisplayImportOutlookQuestion, "false")
            ' Tasks is emptied because other tests call Single on it and would fail on leftovers.
            For Each task As Task In _outlook.Outlook.Tasks.List.OfType(Of Task)().ToList()
                task.Delete()
            Next
            ' Removes the row in case the import on opening did not take it off the list.
            _outlook.Execute("DELETE FROM ToDo WHERE Descr = 'Pay the rent'")
            OutlookFixture.Click(bar, "Close company")
        End Try
    End Sub

    <Fact>
    Public Sub AddAsAttachmentSavesTheSelectedMailOnThePickedRecord()
        ' A GUID-named folder keeps files from separate runs apart; the DataPath row points the
        ' attachments there.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Attachments-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        _outlook.Execute("INSERT INTO DynaParams (ParamName, ParamValue) VALUES ('DataPath', @p1)", folder)
        _outlook.Execute("INSERT INTO Cust (CustId, Name) VALUES ('BETA', 'Beta Ltd.')")
        _outlook.OpenCompany()
        Dim mail As Mail = CType(_outlook.Outlook.Inbox.Items.Add(), Mail)
        mail.SenderName = "Carl Beta"
        mail.Subject = "Invoice 7"
        ' The two mails arrive at 14:07:00 and 14:07:30, the same minute. Both names therefore
        ' come from "03-11-2026 14h07".
        mail.ReceivedTime = New Date(2026, 11, 3, 14, 7, 0)
        mail.Save()
        ' A second mail from the sender in the same minute gets the same file name.
        Dim second As Mail = CType(_outlook.Outlook.Inbox.Items.Add(), Mail)
        second.SenderName = "Carl Beta"
        second.Subject = "Invoice 8"
        second.ReceivedTime = New Date(2026, 11, 3, 14, 7, 30)
        second.Save()
        Try
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Inbox)
            ' Both mails are selected, so a single Execute attaches both of them.
            _outlook.Explorer.Select(mail, second)
            OutlookFixture.Messages.Clear()
            OutlookFixture.PickRecord("BETA")
            Dim sections As Popup = CType(OutlookFixture.TordezoBar(_outlook.Explorer.Bars).Items.Find("Add as attachment to"), Popup)
            CType(sections.Items.Find("Cust"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()

            ' A single message covers both mails.
            Assert.Equal(Texts(6938), OutlookFixture.Messages)
            ' The mail is saved as a file in the attachments folder, and listed on the record.
            Dim name As String = "Mail from Carl Beta 03-11-2026 14h07.msg"
            Assert.Contains("Subject: Invoice 7", IO.File.ReadAllText(IO.Path.Combine(folder, name)))
            Assert.Contains("Filename=""" & name & """ Description=""Invoice 7""", CStr(_outlook.Execute("SELECT Attachments FROM Cust WHERE CustId = 'BETA'")))
            ' The second is stored under a name of its own, and listed with its own subject.
            Assert.Contains("Filename=""Mail from Carl Beta 03-11-2026 14h07 (2).msg"" Description=""Invoice 8""", CStr(_outlook.Execute("SELECT Attachments FROM Cust WHERE CustId = 'BETA'")))
        Finally
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
            _outlook.Execute("DELETE FROM DynaParams WHERE ParamName = 'DataPath'")
            ' Deleting recursively also removes the saved .msg files.
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub AttachmentOptionsListTheSectionsAndSaveTheUncheckedOnes()
        ' The file sits under the application's data path, in its Outlook folder.
        Dim file As String = Tordezo.Foundation.Instances.Application.AppObject.DataPath(True, False) & "Outlook/AttachList.xml"
        Dim listed As New List(Of String)
        _outlook.OpenCompany()
        Try
            ' The user unchecks the employees and clicks OK.
            OutlookFixture.FormActions.Enqueue(Sub(options As Form)
                                                   ' Records every row's text in order and checks every
                                                   ' row except Empl.
                                                   For Each row As ListViewItem In options.Controls.OfType(Of ListView)().First().Items
                                                       listed.Add(row.Text)
                                                       row.Checked = row.Text <> "Empl"
                                                   Next
                                                   options.Controls.OfType(Of System.Windows.Forms.Button)().Single(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                                               End Sub)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Attachment options")
            ' The dialog lists the sections in this order.
            Assert.Equal({"Cust", "Empl", "Supp"}, listed)
            ' The file stores only the unchecked sections: Empl is written and Cust appears
            ' nowhere.
            Assert.Contains("<Section Name=""Empl"" />", IO.File.ReadAllText(file))
            Assert.DoesNotContain("Cust", IO.File.ReadAllText(file))
        Finally
            ' The file is deleted so that later tests start with every section listed.
            IO.File.Delete(file)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
        End Try
    End Sub

    <Fact>
    Public Sub AttachmentOptionsRebuildTheSectionsPopupThatAttachesAtOnce()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "Attachments-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        _outlook.Execute("INSERT INTO DynaParams (ParamName, ParamValue) VALUES ('DataPath', @p1)", folder)
        _outlook.Execute("INSERT INTO Cust (CustId, Name) VALUES ('DELTA', 'Delta Inc.')")
        ' Supp is added before the company opens, so the popup starts with it; its absence after
        ' OK shows that the popup was rebuilt.
        _outlook.AddOutlookAction("Supp")
        _outlook.OpenCompany()
        Dim mail As Mail = CType(_outlook.Outlook.Inbox.Items.Add(), Mail)
        mail.Subject = "Order 9"
        mail.Save()
        _outlook.Explorer.SwitchFolder(_outlook.Outlook.Inbox)
        Dim bar As Bar = OutlookFixture.TordezoBar(_outlook.Explorer.Bars)
        Try
            ' The user unchecks the suppliers and clicks OK, then attaches a mail to a customer.
            OutlookFixture.FormActions.Enqueue(Sub(options As Form)
                                                   For Each row As ListViewItem In options.Controls.OfType(Of ListView)().First().Items
                                                       row.Checked = row.Text <> "Supp"
                                                   Next
                                                   options.Controls.OfType(Of System.Windows.Forms.Button)().Single(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                                               End Sub)
            OutlookFixture.Click(bar, "Attachment options")
            Dim sections As Popup = CType(bar.Items.Find("Add as attachment to"), Popup)
            ' The popup is looked up again after OK, and Supp must be gone from it.
            Assert.Null(sections.Items.Find("Supp"))

            _outlook.Explorer.Select(mail)
            OutlookFixture.Messages.Clear()
            OutlookFixture.PickRecord("DELTA")
            ' The rebuilt popup's Cust button must attach at once, without reopening the company.
            CType(sections.Items.Find("Cust"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()
            Assert.Equal(Texts(6938), OutlookFixture.Messages)
            Assert.Contains("Description=""Order 9""", CStr(_outlook.Execute("SELECT Attachments FROM Cust WHERE CustId = 'DELTA'")))
        Finally
            IO.File.Delete(Tordezo.Foundation.Instances.Application.AppObject.DataPath(True, False) & "Outlook/AttachList.xml")
            ' Removing the Supp action keeps it out of the popup in later tests.
            _outlook.Execute("DELETE FROM DynaOutlookActions WHERE SectionName = 'Supp'")
            OutlookFixture.Click(bar, "Close company")
            _outlook.Execute("DELETE FROM DynaParams WHERE ParamName = 'DataPath'")
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub OpenTordezoHandsTheOpenCompanyToTheSystemManager()
        ' Console.Out is swapped for a StringWriter so that the lines the launch writes can be
        ' asserted on.
        Dim output As IO.TextWriter = Console.Out
        Dim written As New IO.StringWriter()
        Console.SetOut(written)
        Try
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Open Tordezo")
            ' With no company open, the launch uses asaNone and passes only the Root config.
            Assert.Contains("LaunchSystemManager asaNone <Root Config=", written.ToString())
            _outlook.OpenCompany()
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Open Tordezo")
            ' Once a company is open, asaAutoConnect is used and the config names the Tordezo
            ' database. The regex accepts any port after 127.0.0.1.
            Assert.Matches("LaunchSystemManager asaAutoConnect <Root .*<Database ID=""Tordezo"" ConnectionString=""Data Source=127\.0\.0\.1,\d+;", written.ToString())
        Finally
            ' The console is restored first, so nothing written later in the run is captured.
            Console.SetOut(output)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
        End Try
    End Sub

    <Fact>
    Public Sub AssociateLinksTheOpenContactWithThePickedRecord()
        _outlook.Execute("INSERT INTO Supp (SuppId, Name) VALUES ('DELTA', 'Delta Parts')")
        _outlook.Execute("INSERT INTO Cust (CustId, Name) VALUES ('OMEGA', 'Omega Co.')")
        Dim id As Integer = CInt(_outlook.Execute("SELECT InSuppId FROM Supp WHERE SuppId = 'DELTA'"))
        Dim customerId As Integer = CInt(_outlook.Execute("SELECT InCustId FROM Cust WHERE CustId = 'OMEGA'"))
        _outlook.OpenCompany()
        Dim contact As Contact = CType(_outlook.Outlook.Contacts.Items.Add(), Contact)
        contact.FullName = "Dana Delta"
        contact.Save()
        ' Associate lives on the inspector's bar, so the contact is opened in an inspector.
        Dim inspector As InspectorWindow = _outlook.Outlook.OpenInspector(contact)
        Dim output As IO.TextWriter = Console.Out
        Dim written As New IO.StringWriter()
        Console.SetOut(written)
        Try
            OutlookFixture.Messages.Clear()
            OutlookFixture.PickRecord("DELTA")
            Dim records As Popup = CType(OutlookFixture.TordezoBar(inspector.Bars).Items.Find("Associate with"), Popup)
            CType(records.Items.Find("Supplier"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()

            ' Texts(7293)(0) is a format string filled with the contact's full name; exactly one
            ' message is expected.
            Assert.Equal({String.Format(Texts(7293)(0), "Dana Delta")}, OutlookFixture.Messages)
            Assert.Equal(id, CInt(contact.UserProperties.Find("Tordezo.SupplierID").Value))
            ' The contact's CustomerID field holds the supplier's id as text.
            Assert.Equal(CStr(id), contact.CustomerID)

            ' Linked to a customer too, the actions are built again, one menu a record, and show the linked record.
            OutlookFixture.PickRecord("OMEGA")
            CType(records.Items.Find("Customer"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()
            Dim actions As Popup = OutlookFixture.TordezoBar(inspector.Bars).Items.OfType(Of Popup)().Single(Function(p) p.Caption = "Actions")
            ' The Actions popup now lists exactly two captions, Texts(1573) then Texts(1781).
            Assert.Equal(Texts(1573, 1781), actions.Items.OfType(Of Tordezo.Stubs.Outlook.Control)().Select(Function(c) c.Caption))
            CType(actions.Items.Find(Texts(7268)(0)), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()
            ' The action opens the linked customer in the system manager by its InCustId.
            Assert.Contains("ShowObjectInSystemManager FCustInfo fomRecordLocator InCustId=" & customerId, written.ToString())
        Finally
            Console.SetOut(output)
            inspector.Close()
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
        End Try
    End Sub

    <Fact>
    Public Sub ExportContactMakesANewCustomerOfTheSelectedContact()
        _outlook.OpenCompany()
        Dim contact As Contact = CType(_outlook.Outlook.Contacts.Items.Add(), Contact)
        contact.FullName = "Bob Jones"
        contact.CompanyName = "Jones Tools"
        contact.Email1Address = "bob@jones.test"
        ' The extension is written right after the last digit, with no space before the x.
        contact.BusinessTelephoneNumber = "555-1234x12"
        contact.Save()
        Try
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Contacts)
            _outlook.Explorer.Select(contact)
            OutlookFixture.Messages.Clear()
            Dim customer As Popup = CType(OutlookFixture.TordezoBar(_outlook.Explorer.Bars).Items.Find("Export contact to"), Popup)
            CType(customer.Items.Find("Customer"), Tordezo.Stubs.Outlook.Button).Execute()
            Application.DoEvents()

            ' Texts(7160)(0) is filled with Texts(2094)(0) this time; exactly one message is
            ' expected.
            Assert.Equal({String.Format(Texts(7160)(0), Texts(2094)(0))}, OutlookFixture.Messages)
            Dim id As Object = _outlook.Execute("SELECT InCustId FROM Cust WHERE Name = 'Jones Tools' AND Contact = 'Bob Jones' AND Email = 'bob@jones.test'")
            Assert.NotNull(id)
            ' The contact now names the new customer.
            Assert.Equal(CInt(id), CInt(contact.UserProperties.Find("Tordezo.CustomerID").Value))
            ' An extension written right after the last digit keeps that digit in the phone.
            Assert.Equal("555-1234 x12", CStr(_outlook.Execute("SELECT Tel1 + ' x' + TelExt1 FROM Cust WHERE Name = 'Jones Tools'")))
        Finally
            _outlook.Explorer.SwitchFolder(_outlook.Outlook.Inbox)
            OutlookFixture.Click(OutlookFixture.TordezoBar(_outlook.Explorer.Bars), "Close company")
        End Try
    End Sub

End Class
