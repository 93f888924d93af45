' Builds the Outlook command-bar controls for importing contacts from Tordezo and exporting
' Outlook contacts to it, and runs both flows. CreateSubButtons gives each of five sub-buttons a
' Tag of "guid#dataId" and a Parameter of "contactType#windowType". The click handlers read these
' back through AddInCommon.ParameterValueFromButtonTag. Import runs ImportSearchButtonClick,
' ShowSearchAndImport, ShowSearch (a quick-list picker), ContactSave.ImportContact for each
' record, then VerifyImportResults to pick one summary message. Export runs ExportButtonClick,
' ExportAndRefresh and ExportContact, then refreshes any open contact inspector toolbar that shows
' the same item. Every method catches its own exceptions and shows them in a message box instead
' of rethrowing.
#Region " Imports "

Imports Microsoft.Office.Core

#End Region

Partial Friend NotInheritable Class ContactCommon

#Region "Consts"
    ' --- DynaIDL base parameter definitions (names) for associations concerning Contacts
    Public Const CustomerParameter As String = "Tordezo.CustomerID"
    ''' <summary>
    ''' Each of these names follows the "Tordezo.&lt;Type&gt;ID" pattern of CustomerParameter, one
    ''' for each ContactType.
    ''' </summary>
    Public Const SupplierParameter As String = "Tordezo.SupplierID"
    Public Const EmployeeParameter As String = "Tordezo.EmployeeID"
    Public Const CustContactParameter As String = "Tordezo.CustContactID"
    Public Const SuppContactParameter As String = "Tordezo.SuppContactID"
    Public Const ExportButtonId As Integer = 1515
#End Region

    ''' <summary>
    ''' The private constructor stops instances from being created, because every member of this
    ''' class is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Methods"
    ''' <summary>
    ''' Toggles the contact controls when the connection state changes. When connected, the popup
    ''' menus are shown and the plain buttons are hidden; when disconnected, the reverse. If
    ''' importPopup is Nothing, importButton is never touched and only the export controls change.
    ''' exportPopup and exportButton must not be Nothing, or the caught exception ends in a message
    ''' box.
    ''' </summary>
    Friend Shared Sub SetContactButtonsState(ByVal connected As Boolean, _
                                ByVal importPopup As CommandBarPopup, _
                                ByVal exportPopup As CommandBarPopup, _
                                ByVal importButton As CommandBarButton, _
                                ByVal exportButton As CommandBarButton)
        Try
            If connected = True Then
                If importPopup IsNot Nothing Then
                    importPopup.Visible = True
                    importButton.Visible = False
                Else
                    ' With no import popup, the export popup and button become the first controls
                    ' of a new group. Both connection states do this identically.
                    exportPopup.BeginGroup = True
                    exportButton.BeginGroup = True
                End If

                exportPopup.Visible = True
                exportButton.Visible = False
            Else
                If importPopup IsNot Nothing Then
                    importPopup.Visible = False
                    importButton.Visible = True
                Else
                    exportPopup.BeginGroup = True
                    exportButton.BeginGroup = True
                End If

                exportPopup.Visible = False
                exportButton.Visible = True
            End If
        Catch e As Exception
            MsgBox(e.ToString, MsgBoxStyle.Critical, "Tordezo")
        End Try
    End Sub

    ''' <summary>
    ''' Adds five temporary buttons (the last Controls.Add argument), in the order Customer,
    ''' Supplier, Employee, CustContact and SuppContact. All five share clickEvent, which tells them
    ''' apart only by Tag and Parameter. Returns the buttons in that order, or Nothing on error.
    ''' Buttons added before the error stay on the popup.
    ''' </summary>
    Friend Shared Function CreateSubButtons(ByVal popupButton As CommandBarPopup, _
                                               ByVal windowType As ContactWindowType, _
                                               ByVal clickEvent As _CommandBarButtonEvents_ClickEventHandler, _
                                               ByVal singular As Boolean) As ArrayList
        Dim subButton As CommandBarButton
        Dim subButtons As New ArrayList
        Try
            ' Add button for export TO Tordezo Customers (parameter=1)
            subButton = CType(popupButton.Controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
            With subButton
                .Caption = GetTextFromType(ContactType.Customer, singular, False)
                .Visible = True
                ' A fresh GUID before "#" keeps each Tag distinct even when two buttons share a
                ' data ID. Office raises Click for every control that shares a Tag.
                .Tag = Guid.NewGuid().ToString & "#" & Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_CUST
                ' CStr on the enum yields its number. For example, Supplier (2) in a windowType of
                ' 1 gives "2#1".
                .Parameter = CInt(ContactType.Customer).ToString & "#" & CStr(windowType)
            End With
            AddHandler subButton.Click, clickEvent
            subButtons.Add(subButton)

            ' Add button for export TO Tordezo Suppliers (parameter=2)
            subButton = CType(popupButton.Controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
            With subButton
                .Caption = GetTextFromType(ContactType.Supplier, singular, False)
                .Visible = True
                .Tag = Guid.NewGuid().ToString & "#" & Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_SUPP
                .Parameter = CInt(ContactType.Supplier).ToString & "#" & CStr(windowType)
            End With
            AddHandler subButton.Click, clickEvent
            subButtons.Add(subButton)

            ' Add button for export TO Tordezo Employees (parameter=3)
            subButton = CType(popupButton.Controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
            With subButton
                .Caption = GetTextFromType(ContactType.Employee, singular, False)
                .Visible = True
                .Tag = Guid.NewGuid().ToString & "#" & Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_EMPL
                .Parameter = CInt(ContactType.Employee).ToString & "#" & CStr(windowType)
            End With
            AddHandler subButton.Click, clickEvent
            subButtons.Add(subButton)

            ' Add button for export TO Tordezo Customer Contacts (parameter=4)
            subButton = CType(popupButton.Controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
            With subButton
                .Caption = GetTextFromType(ContactType.CustContact, singular, False)
                .Visible = True
                ' Customer contacts reuse the customer data ID. Only the contact type in Parameter
                ' tells this button apart from the Customer button.
                .Tag = Guid.NewGuid().ToString & "#" & Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_CUST
                .Parameter = CInt(ContactType.CustContact).ToString & "#" & CStr(windowType)
            End With
            AddHandler subButton.Click, clickEvent
            subButtons.Add(subButton)

            ' Add button for export TO Tordezo Supplier Contacts (parameter=5)
            subButton = CType(popupButton.Controls.Add(MsoControlType.msoControlButton, , , , True), CommandBarButton)
            With subButton
                .Caption = GetTextFromType(ContactType.SuppContact, singular, False)
                .Visible = True
                ' Supplier contacts likewise reuse the supplier data ID, as the Supplier button
                ' does.
                .Tag = Guid.NewGuid().ToString & "#" & Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_SUPP
                .Parameter = CInt(ContactType.SuppContact).ToString & "#" & CStr(windowType)
            End With

            AddHandler subButton.Click, clickEvent
            subButtons.Add(subButton)

            ' The list is returned so the caller holds the buttons whose Click handlers were just
            ' attached.
            Return subButtons
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Critical, "Tordezo")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Starts an import for the clicked sub-button. The contact type comes from the Parameter and
    ''' the data ID from the Tag. Buttons with an empty Parameter or Tag are ignored.
    ''' </summary>
    Private Shared Sub ImportSearchButtonClick(ByVal ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            If Not ctrl.Parameter = "" And Not ctrl.Tag = "" Then
                ShowSearchAndImport(AddIn.OutlookApplication, CType(AddInCommon.ParameterValueFromButtonTag(ctrl.Parameter, True), ContactType), _
                                    AddInCommon.ParameterValueFromButtonTag(ctrl.Tag, False))
            End If
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Exclamation, "Tordezo")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the quick-list search for the data object that matches type. Customer and supplier
    ''' contacts search their own named section; every other type searches the header. section is
    ''' passed back to the caller before the search runs, even when Nothing is then returned.
    ''' Returns the data object only if GetCriterias and ShowQuickList both succeed; otherwise it
    ''' returns Nothing. selectedRecords is handed to ShowQuickList by reference, which can fill it
    ''' with the user's picks.
    ''' </summary>
    Friend Shared Function ShowSearch(ByVal type As ContactType, ByRef selectedRecords As VBA.Collection, _
                                      ByVal multiSelect As Boolean, ByVal criterias As String, _
                                        ByRef section As EvmeVio.ISection) As RalleRix.CDataObject
        Dim searchUtils As New DynaSearchLib.CSearchUtils
        Dim dtaObj As RalleRix.CDataObject
        Dim mltSelMode As DynaSearchLib.MultiSelectMode
        Try
            dtaObj = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(ContactCommon.GetDataIdFromType(type))
            ' An unknown data ID ends the search before any section is accessed.
            If dtaObj Is Nothing Then Return Nothing
            If type = ContactType.CustContact Then
                section = dtaObj.Sections.Item("CustContact")
            ElseIf type = ContactType.SuppContact Then
                section = dtaObj.Sections.Item("SuppContact")
            Else
                section = dtaObj.Sections.Header
            End If
            If AddInCommon.GetCriterias(dtaObj.ID, section, criterias) Then
                ' Checkbox mode lets the user tick several records; msmNone allows a single pick.
                If multiSelect Then
                    mltSelMode = DynaSearchLib.MultiSelectMode.msmCheckbox
                Else
                    mltSelMode = DynaSearchLib.MultiSelectMode.msmNone
                End If
                ' If the user leaves the list without confirming, this If is skipped and the
                ' function ends with its default value, Nothing.
                If searchUtils.ShowQuickList(dtaObj.ID, section, False, True, "", Nothing, mltSelMode, selectedRecords, criterias) Then
                    Return dtaObj
                End If
            Else
                Return Nothing
            End If
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Exclamation, "Tordezo")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Imports every record the user picks in the search. The picked records are copied into a new
    ''' dataset from the matching section, and each one is saved through ContactSave against the
    ''' current database ID. One result code is stored per record, and a single summary message is
    ''' then shown.
    ''' </summary>
    Private Shared Sub ShowSearchAndImport(ByVal application As Microsoft.Office.Interop.Outlook.Application, _
                                           ByVal type As ContactType, _
                                           ByVal dataID As String)
        Dim dtaObj As RalleRix.CDataObject
        Dim contactSaver As New ContactSave
        Dim selectedRecords As VBA.Collection = Nothing
        Dim singleImportResult As Integer
        Dim selectionImportResults(-1) As Integer
        Dim dataSet As EvmeVio.IDataSet
        Dim section As EvmeVio.ISection = Nothing

        Try
            dtaObj = ContactCommon.ShowSearch(type, selectedRecords, True, "", section)
            If dtaObj IsNot Nothing Then
                If selectedRecords IsNot Nothing Then '--> That means that the user proceeded with the selection
                    If type = ContactType.CustContact Then
                        dataSet = GetNewDatasetFromSelection(CType(dtaObj.Sections.Item("CustContact"), EvmeVio.ISection), selectedRecords)
                    ElseIf type = ContactType.SuppContact Then
                        dataSet = GetNewDatasetFromSelection(CType(dtaObj.Sections.Item("SuppContact"), EvmeVio.ISection), selectedRecords)
                    Else
                        dataSet = GetNewDatasetFromSelection(CType(dtaObj.Sections.Header, EvmeVio.ISection), selectedRecords)
                    End If
                    ' The search's header dataset is closed once the copy exists. The loop below
                    ' reads only the new dataset.
                    CType(dtaObj.Sections.Header, EvmeVio.ISection).DataSet.CloseObject()
                    If dataSet IsNot Nothing Then
                        ' Dataset positions start at 1, so Position - 1 is the array index. With 3
                        ' records, positions 1 to 3 fill indices 0 to 2.
                        ReDim selectionImportResults(dataSet.Count - 1)
                        Do Until dataSet.EOF
                            If Not dataSet.EOF Then
                                singleImportResult = contactSaver.ImportContact(dataSet, type, Tordezo.Foundation.Instances.Application.AppObject.Database.DatabaseID)
                                selectionImportResults(dataSet.Position - 1) = singleImportResult
                            End If
                            dataSet.MoveNext()
                        Loop
                        dataSet.CloseObject()
                    Else
                        ' If no dataset could be built, one SaveError result stands in for the
                        ' selection, so the summary becomes AllImportFailed.
                        singleImportResult = ContactSave.ContactSaveResult.SaveError
                        selectionImportResults = New Integer() {singleImportResult}
                    End If

                    ' If VerifyImportResults returns any value not listed here, no message is
                    ' shown.
                    Select Case VerifyImportResults(selectionImportResults)
                        Case ImportResult.AtLeastOneImported
                            MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7166, Nothing), MsgBoxStyle.Exclamation, "Tordezo")
                        Case ImportResult.AllImported
                            MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7167, Nothing), MsgBoxStyle.Information, "Tordezo")
                        Case ImportResult.AllImportFailed
                            MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7353, Nothing), MsgBoxStyle.Information, "Tordezo")
                        Case ImportResult.AllImportUpToDate
                            MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(15875, Nothing), MsgBoxStyle.Information, "Tordezo")
                    End Select
                End If
            End If

            contactSaver = Nothing
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Critical, "Tordezo")
        End Try
    End Sub

    ''' <summary>
    ''' Reduces the per-record codes to one summary. SaveSuccess and UpdateSuccess count as
    ''' imported; SaveError and UserCancelUpdate count as failed; NoUpdateNeeded counts as skipped.
    ''' Any mix of imported and failed gives AtLeastOneImported. Imported with no failures gives
    ''' AllImported, skips included. Only failures gives AllImportFailed, and only skips gives
    ''' AllImportUpToDate. An empty array, or one holding only other codes, reaches no Return, so
    ''' the default ImportResult value comes back.
    ''' </summary>
    Private Shared Function VerifyImportResults(ByVal selectionImportResults() As Integer) As ImportResult
        Dim atLeastOneImported As Boolean
        Dim atLeastOneImportSkipped As Boolean
        Dim atLeastOneImportFailed As Boolean
        Dim singleResult As ContactSave.ContactSaveResult
        Dim index As Integer
        Try
            For index = 0 To selectionImportResults.Length - 1
                singleResult = CType(selectionImportResults(index), ContactSave.ContactSaveResult)
                ' Once atLeastOneImported is set, a later success drops into the ElseIf. It
                ' matches no failure code there, so no flag is changed wrongly.
                If (singleResult = ContactSave.ContactSaveResult.SaveSuccess Or singleResult = ContactSave.ContactSaveResult.UpdateSuccess) _
                        And atLeastOneImported = False Then
                    atLeastOneImported = True
                ElseIf (singleResult = ContactSave.ContactSaveResult.SaveError Or singleResult = ContactSave.ContactSaveResult.UserCancelUpdate) _
                        And atLeastOneImportFailed = False Then
                    atLeastOneImportFailed = True
                End If

                If singleResult = ContactSave.ContactSaveResult.NoUpdateNeeded Then
                    atLeastOneImportSkipped = True
                End If
            Next

            ' Example: {SaveSuccess, NoUpdateNeeded, SaveError} sets imported and failed, so the
            ' result is AtLeastOneImported. {NoUpdateNeeded, NoUpdateNeeded} sets only skipped, so
            ' the result is AllImportUpToDate.
            If atLeastOneImported And atLeastOneImportFailed Then
                Return ImportResult.AtLeastOneImported
            ElseIf atLeastOneImported And Not atLeastOneImportFailed Then
                Return ImportResult.AllImported
            ElseIf Not atLeastOneImported And atLeastOneImportFailed Then
                Return ImportResult.AllImportFailed
            ElseIf atLeastOneImportSkipped And Not atLeastOneImported And Not atLeastOneImportFailed Then
                Return ImportResult.AllImportUpToDate
            End If
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Critical, "Tordezo")
        End Try
    End Function

    ''' <summary>
    ''' Exports Outlook contacts as the Tordezo type on the clicked button. A window-type value of 1
    ''' means the items in the active explorer's selection. Any other value means the item open in
    ''' the active inspector. One success message is shown if at least one contact was exported.
    ''' </summary>
    Private Shared Sub ExportButtonClick(ByVal ctrl As CommandBarButton, ByRef CancelDefault As Boolean)
        Dim itemsExported As Boolean
        Dim checkingContact As Microsoft.Office.Interop.Outlook.ContactItem
        Try
            If Not ctrl.Tag = String.Empty And Not ctrl.Parameter = String.Empty Then
                If CInt(AddInCommon.ParameterValueFromButtonTag(ctrl.Parameter, False)) = 1 Then

                    ' --- The button was pressed from a contact selected from the items explorer
                    If AddIn.OutlookApplication.ActiveExplorer.CurrentFolder.Items.Count > 0 Then
                        If AddIn.OutlookApplication.ActiveExplorer.Selection.Count = 0 Then
                            MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7230, Nothing), _
                                   MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)
                        Else
                            For Each selectionItem As Object In AddIn.OutlookApplication.ActiveExplorer.Selection
                                ' Selected items that are not contacts become Nothing, and
                                ' ExportAndRefresh skips them. This lets mixed selections export
                                ' only their contacts.
                                checkingContact = TryCast(selectionItem, Microsoft.Office.Interop.Outlook.ContactItem)
                                If ExportAndRefresh(checkingContact, AddInCommon.ParameterValueFromButtonTag(ctrl.Tag, False), CType(AddInCommon.ParameterValueFromButtonTag(ctrl.Parameter, True), ContactType)) Then
                                    itemsExported = True
                                End If
                            Next
                        End If
                    End If
                Else
                    ' --- The button was pressed from a contact selected from the contact properties window
                    If ExportAndRefresh(CType(AddIn.OutlookApplication.ActiveInspector.CurrentItem, Microsoft.Office.Interop.Outlook.ContactItem), AddInCommon.ParameterValueFromButtonTag(ctrl.Tag, False), CType(AddInCommon.ParameterValueFromButtonTag(ctrl.Parameter, True), ContactType)) Then
                        itemsExported = True
                    End If
                End If

                ' The message is formatted with the singular caption of the contact type, and it
                ' is shown once however many contacts succeeded.
                If itemsExported Then
                    MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7160, Nothing), GetTextFromType(CType(AddInCommon.ParameterValueFromButtonTag(ctrl.Parameter, True), ContactType), False, False)), MsgBoxStyle.Information, AddInCommon.GetMessageTitle)
                End If
            End If
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the contact is not Nothing and ExportContact reports success. Only
    ''' then are open inspector toolbars for that contact refreshed.
    ''' </summary>
    Private Shared Function ExportAndRefresh(ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem, ByVal dataID As String, ByVal contactType As ContactType) As Boolean
        Try
            If contact IsNot Nothing Then
                If ExportContact(contact, dataID, contactType) Then
                    ExportAndRefresh = True
                    RefreshActions(contact)
                End If
            End If
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Function

    ''' <summary>
    ''' Refreshes the toolbar of every contact inspector whose current item has the same EntryID as
    ''' the exported contact. This lets an already-open window update after the export. If an
    ''' inspector holds a non-contact item, the cast throws. The catch then ends the loop, and the
    ''' remaining toolbars are not refreshed.
    ''' </summary>
    Private Shared Sub RefreshActions(ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem)
        Dim ToolbarHandlerObject As ContactInspectorToolbarHandler
        Dim elem As Object
        Try
            For Each elem In AddIn.Toolbars
                If TypeOf elem Is ToolbarHandler AndAlso TypeOf elem Is ContactInspectorToolbarHandler Then
                    ToolbarHandlerObject = CType(elem, ContactInspectorToolbarHandler)
                    If ToolbarHandlerObject.ActiveInspector.CurrentItem IsNot Nothing _
                            AndAlso CType(ToolbarHandlerObject.ActiveInspector.CurrentItem, Microsoft.Office.Interop.Outlook.ContactItem).EntryID = contact.EntryID Then
                        ToolbarHandlerObject.RefreshToolbar()
                    End If
                End If
            Next
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Exports one saved Outlook contact. An unsaved item gets message 7159 and the function
    ''' returns False. The database ID stored in the contact's user properties is compared with the
    ''' current one. Results other than Same or NotExisting return False with no message. Customer,
    ''' Supplier and Employee use the main-contact exporters; the other types use the
    ''' customer/supplier contact exporters. silentMode is passed through unchanged.
    ''' </summary>
    Public Shared Function ExportContact(ByVal selectedItem As Microsoft.Office.Interop.Outlook.ContactItem, _
                                          ByVal valueId As String, _
                                          ByVal type As ContactType, _
                                          Optional ByVal silentMode As Boolean = False) As Boolean
        Dim differentDatabaseResult As DatabaseCompare
        Try
            If selectedItem.Saved Then
                differentDatabaseResult = VerifyDifferentDatabaseId(type, selectedItem.UserProperties, Tordezo.Foundation.Instances.Application.Database.DatabaseID, True)
                If differentDatabaseResult = DatabaseCompare.Same Or differentDatabaseResult = DatabaseCompare.NotExisting Then
                    ' The "create" branch runs when the ID is not found in Tordezo, or when the
                    ' contact holds no database ID. For example, NotExisting always creates even
                    ' if the search finds a match. Because Or evaluates both sides,
                    ' SearchForIDInTordezo is called in every case.
                    If Not SearchForIDInTordezo(selectedItem.UserProperties, type, valueId) = True _
                            Or differentDatabaseResult = DatabaseCompare.NotExisting Then
                        If type = ContactType.Customer Or type = ContactType.Supplier _
                             Or type = ContactType.Employee Then
                            Return ExportMainContacts(selectedItem, valueId, type, silentMode)
                        Else
                            Return ExportCustAndSuppContact(selectedItem, valueId, type, silentMode)
                        End If
                    Else
                        ' The ID was found and the database is Same, so the contact already exists
                        ' and the "Exists" exporters run.
                        If type = ContactType.Customer Or type = ContactType.Supplier _
                             Or type = ContactType.Employee Then
                            Return ExportMainContactsExists(selectedItem, valueId, type, silentMode)
                        Else
                            Return ExportCustAndSuppContactExists(selectedItem, valueId, type, silentMode)
                        End If
                    End If
                End If
            Else
                MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7159, Nothing), GetTextFromType(type, False, False)), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)
            End If
        Catch exc As Exception
            MsgBox(exc.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Function

#End Region

End Class
