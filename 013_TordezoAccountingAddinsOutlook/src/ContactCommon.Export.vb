' Exports an Outlook contact into Tordezo business objects, either adding a new record or
' overwriting one already linked to the item. Customers, suppliers and employees are stored in a
' data object's header section. Customer and supplier contacts are rows in a detail section named
' CustContact or SuppContact under their parent's header. Each export routine searches with
' SearchForExistingRecord and compares with FindDifference where a record exists. It then asks the
' user unless silent mode applies, checks CheckSectionAccess, opens the target dataset, calls
' SaveContactToTordezo in add or edit mode and closes what it opened. Links to existing records
' come from the item's user properties through GetUserPropertyFromType and GetIdByType, and
' name-based filters come from BuildSearchString.
Imports System
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Tordezo.Accounting.Foundation
Imports Tordezo.Accounting.Foundation.Interfaces
Imports Tordezo.Accounting.Foundation.Utils
Imports Tordezo.Accounting.Foundation.Protocol
Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Friend NotInheritable Class ContactCommon

#Region "Shared Methods"

#Region "Export Contact to Tordezo"

   'Function to check for Customer and Supplier Contacts
   Private Shared Function ExportCustAndSuppContactExists(ByVal selectedItem As Microsoft.Office.Interop.Outlook.ContactItem, _
                                                  ByVal valueId As String, _
                                                  ByVal type As ContactType, _
                                                  Optional ByVal silentMode As Boolean = False) As Boolean
      ' Updates a customer or supplier contact row already linked to the Outlook item. It returns
      ' True only when that detail row is saved. Any other type, a missing record, equal data, a
      ' "No" answer, denied access or an exception all leave the default False. Exceptions are
      ' shown in a message box and not rethrown.
      Dim searchString As String
      Dim msgboxValue As Integer
      Dim result As FindDifferenceResult
      Dim upType As ContactType
      Dim detailName As String = ""

      ' The write goes through this separate data object, not through the read-only search result
      ' held in dataSetTemp.
      Dim dataBObject As RalleRix.CDataObject
      Dim dataSet As EvmeVio.IDataSet
      Dim dataSetTemp As EvmeVio.IDataSet = Nothing

      Try

         ' Maps the contact type to its detail section name and parent type. For example,
         ' CustContact gives detail "CustContact" and parent Customer, so the parent's id field
         ' and user property drive the search.
         If type = ContactType.CustContact Then
            detailName = "CustContact"
            upType = ContactType.Customer
         ElseIf type = ContactType.SuppContact Then
            detailName = "SuppContact"
            upType = ContactType.Supplier
         End If

         ' Any type other than the two contact types skips all work and returns False.
         If type = ContactType.CustContact Or type = ContactType.SuppContact Then
            'Set Filter for query
            searchString = GetIdByType(upType) & _
                           "=" & _
                           CStr(ContactCommon.GetUserPropertyFromType(selectedItem.UserProperties, _
                                                                      upType).Value)
            'Execute query
            dataSetTemp = SearchForExistingRecord(valueId, searchString, EvmeVio.OpenModeEnum.omReadOnly)

            'Check if record exist
            If (Not dataSetTemp Is Nothing AndAlso Not dataSetTemp.EOF) Then
               'Try to open record for edit
               If dataSetTemp.Section.Details(detailName).DataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault, _
                                     "Id = " & CStr(GetUserPropertyFromType(selectedItem.UserProperties, _
                                                type).Value)) Then

                  dataSet = dataSetTemp.Section.Details(detailName).DataSet
                  ' The comparison is made against the detail row opened by the contact's own Id,
                  ' so only that row's data decides whether an overwrite is offered.
                  result = FindDifference(dataSetTemp.Section.Details(detailName).DataSet, type, selectedItem)

                  ' When no difference is found, control goes to the Else branch, which only
                  ' informs the user and saves nothing.
                  If result = FindDifferenceResult.different Then
                     If silentMode Then
                        msgboxValue = MsgBoxResult.Yes
                     Else
                        'Notify user for override
                        msgboxValue = MsgBox(String.Format(Foundation.Application.AppObject.GetText(7231), _
                                                           selectedItem.FileAs, _
                                                           GetTextFromType(type, False, False)), _
                                                           MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                                           AddInCommon.GetMessageTitle())
                     End If

                     ' In silent mode the overwrite is taken as confirmed without asking.
                     If msgboxValue = MsgBoxResult.Yes Then

                        ' A fresh data object is loaded for writing, separate from the search
                        ' result. Its header is opened by the parent id, and its detail of the same
                        ' name by the contact's own Id, so that this row is the one saved.
                        dataBObject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(valueId)

                        'Try to open header for edit
                        If dataBObject.Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault, GetIdByType(upType) & _
                                                "=" & CStr(ContactCommon.GetUserPropertyFromType(selectedItem.UserProperties, _
                                                upType).Value)) Then

                           'Check if record is opened
                           If Not dataBObject.Sections.Header.DataSet.EOF Then

                              ' Write access is checked on the searched detail section. When it is
                              ' denied, both datasets opened so far are closed and the function
                              ' leaves with False.
                              If Not ContactCommon.CheckSectionAccess(True, dataSetTemp.Section.Details(detailName)) Then
                                 dataBObject.Sections.Header.DataSet.CloseObject()
                                 dataSetTemp.Section.Details(detailName).DataSet.CloseObject()
                                 Exit Function
                              End If
                              'Open the contact's row for edit and save Contact
                              If dataBObject.Sections.Details(detailName).DataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault, "Id = " & CStr(GetUserPropertyFromType(selectedItem.UserProperties, type).Value)) _
                                    AndAlso SaveContactToTordezo(EvmeVio.EditModeEnum.emEdit, dataBObject.Sections.Details(detailName).DataSet, selectedItem, type) Then
                                 ExportCustAndSuppContactExists = True
                              End If
                              ' The detail is closed whether or not the open or save succeeded,
                              ' and before its header is closed. Because the condition above uses
                              ' AndAlso, the save is attempted only after the row opens.
                              dataBObject.Sections.Details(detailName).DataSet.CloseObject()

                           End If

                           'Close record
                           dataBObject.Sections.Header.DataSet.CloseObject()
                        End If

                     End If
                  Else
                     ' For equal data, silent mode stays quiet. Otherwise message 7232 names the
                     ' contact by FileAs, falling back to FullName when FileAs is Nothing or
                     ' blank. OrElse ensures Trim is never called on Nothing.
                     If Not silentMode Then
                        If selectedItem.FileAs Is Nothing OrElse selectedItem.FileAs.Trim = String.Empty Then
                           MsgBox(String.Format(Foundation.Application.AppObject.GetText(7232), _
                                                selectedItem.FullName), _
                                                MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                                                AddInCommon.GetMessageTitle())
                        Else
                           MsgBox(String.Format(Foundation.Application.AppObject.GetText(7232), _
                                                selectedItem.FileAs), _
                                                MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                                                AddInCommon.GetMessageTitle())
                        End If
                     End If
                  End If

                  'Close record
                  dataSetTemp.Section.Details(detailName).DataSet.CloseObject()
               End If
            End If
         End If

      Catch ex As Exception
         ' Any exception, including COM errors from the Outlook item, ends the export with the
         ' default False after its full text is shown.
         MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
      End Try

   End Function

   ''' <summary>
   ''' Updates an existing customer, supplier or employee header record linked to the item. The
   ''' filter has the form "&lt;id field&gt;=&lt;user property value&gt;", built from GetIdByType
   ''' and GetUserPropertyFromType. It returns True only after a successful edit save. There is no
   ''' Try block here, so exceptions reach the caller.
   ''' </summary>
   Private Shared Function ExportMainContactsExists(ByVal selectedItem As Microsoft.Office.Interop.Outlook.ContactItem, _
                                             ByVal valueId As String, _
                                             ByVal type As ContactType, _
                                             Optional ByVal silentMode As Boolean = False) As Boolean
      Dim dataSet As EvmeVio.IDataSet
      Dim result As FindDifferenceResult
      Dim bobject As RalleRix.CDataObject
      Dim msgboxValue As Integer

      dataSet = SearchForExistingRecord(valueId, _
                                        GetIdByType(type) & "=" & _
                                        CType(GetUserPropertyFromType(selectedItem.UserProperties, type).Value, String), _
                                        EvmeVio.OpenModeEnum.omReadOnly)

      ' FindDifference runs on its own read-only search result. Its answer alone decides between
      ' the overwrite prompt and the information message.
      result = FindDifference(SearchForExistingRecord(valueId, _
                                                      GetIdByType(type) & "=" & _
                                                      CType(GetUserPropertyFromType(selectedItem.UserProperties, type).Value, String), _
                                                      EvmeVio.OpenModeEnum.omReadOnly), type, selectedItem)
      If result = FindDifferenceResult.Different Then

         ' Silent mode skips the question, and every silent run that finds a difference goes on to
         ' overwrite.
         If silentMode Then
            ' Silent mode overwrites without asking.
            msgboxValue = MsgBoxResult.Yes
         Else
            msgboxValue = MsgBox(String.Format(Foundation.Application.AppObject.GetText(7231), _
                                                   selectedItem.FileAs, _
                                                   GetTextFromType(type, False, False)), _
                                                   MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                                   AddInCommon.GetMessageTitle())
         End If

         If msgboxValue = MsgBoxResult.Yes Then

            'Open record for edit
            bobject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(valueId)

            ' A new data object's header is opened in default mode with the same id filter, so the
            ' edit targets the linked record.
            If bobject.Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault, GetIdByType(type) & _
                                    "=" & CStr(GetUserPropertyFromType(selectedItem.UserProperties, _
                                    type).Value)) Then

               'Check if record is opened
               If Not bobject.Sections.Header.DataSet.EOF Then

                  ' Passes False as the first argument to CheckSectionAccess, while the routines
                  ' that add or edit details pass True. When access is denied, the header is
                  ' closed and the function returns False.
                  If Not ContactCommon.CheckSectionAccess(False, bobject.Sections.Header) Then
                     bobject.Sections.Header.DataSet.CloseObject()
                     Exit Function
                  End If
                  'Save Contact
                  If SaveContactToTordezo(EvmeVio.EditModeEnum.emEdit, bobject.Sections.Header.DataSet, selectedItem, type) Then
                     ' A False from SaveContactToTordezo leaves the result False, but the header
                     ' is still closed below.
                     ExportMainContactsExists = True
                  End If

               End If
               'Close record
               bobject.Sections.Header.DataSet.CloseObject()

            End If
         End If
      Else
         ' Equal data ends the function with False. The user is told only outside silent mode,
         ' using the same FileAs-or-FullName rule as the contact variant.
         If Not silentMode Then
            If selectedItem.FileAs Is Nothing OrElse selectedItem.FileAs.Trim = String.Empty Then
               MsgBox(String.Format(Foundation.Application.AppObject.GetText(7232), _
                                    selectedItem.FullName), _
                                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                                    AddInCommon.GetMessageTitle())
            Else
               MsgBox(String.Format(Foundation.Application.AppObject.GetText(7232), _
                                    selectedItem.FileAs), _
                                    MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                                    AddInCommon.GetMessageTitle())
            End If
         End If
      End If
   End Function

   ''' <summary>
   ''' Adds a new customer, supplier or employee header record for the item. It first looks for a
   ''' namesake. Customers and suppliers are matched by Name, and employees by FirstName and
   ''' LastName. With no match, a row is appended directly. With a match, the user confirms creating
   ''' another record; silent mode assumes yes. It returns True only when the add save succeeds.
   ''' </summary>
   Private Shared Function ExportMainContacts(ByVal selectedItem As Microsoft.Office.Interop.Outlook.ContactItem, _
                                      ByVal valueId As String, _
                                      ByVal type As ContactType, _
                                      Optional ByVal silentMode As Boolean = False) As Boolean
      Dim bobject As RalleRix.CDataObject
      Dim msgboxValue As Integer
      Dim DataSet As EvmeVio.IDataSet = Nothing

      ' Build filter for select
      ' Check type
      If type = ContactType.Customer Or type = ContactType.Supplier Then
         Dim contName As String

         ' In VB a Nothing CompanyName compares equal to String.Empty, so a missing company name
         ' also falls back to FullName. For example, company "" and full name "Ann Lee" give the
         ' filter "Name = 'Ann Lee'".
         If selectedItem.CompanyName <> String.Empty Then
            contName = selectedItem.CompanyName
         Else
            contName = selectedItem.FullName
         End If

         DataSet = SearchForExistingRecord(valueId, _
                                           ContactCommon.BuildSearchString(String.Empty, _
                                                                           "Name", _
                                                                           contName), _
                                           EvmeVio.OpenModeEnum.omReadOnly)

      ElseIf type = ContactType.Employee Then

         ' The nested calls build the filter in two steps. The inner call gives "FirstName =
         ' 'Ann'", and the outer call appends " AND LastName = 'Lee'".
         DataSet = SearchForExistingRecord(valueId, _
                                           ContactCommon.BuildSearchString(ContactCommon.BuildSearchString(String.Empty, _
                                                                           "FirstName", _
                                                                           selectedItem.FirstName), _
                                                                           "LastName", _
                                           selectedItem.LastName), _
                                           EvmeVio.OpenModeEnum.omReadOnly)

      End If

      ' Any other type leaves DataSet as Nothing and takes the add path. OrElse keeps EOF from
      ' being read on Nothing.
      If DataSet Is Nothing OrElse DataSet.EOF Then

         bobject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(valueId)

         ' Access is checked before anything is opened, so a denial returns False with no dataset
         ' to close.
         If Not ContactCommon.CheckSectionAccess(True, bobject.Sections.Header) Then
            Exit Function
         End If
         'Open header for new record
         If bobject.Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omAppendOnly) Then

            'Save contact
            If SaveContactToTordezo(EvmeVio.EditModeEnum.emAdd, bobject.Sections.Header.DataSet, selectedItem, type) Then
               ExportMainContacts = True
            End If

            'Close record
            bobject.Sections.Header.DataSet.CloseObject()

         End If

      Else

         ' When a namesake exists, the header is opened for append before the prompt. It is
         ' therefore closed on every path below, including a "No" answer and denied access.
         bobject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(valueId)
         'Open header for new record
         If bobject.Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omAppendOnly) Then

            ' Message 7157 is formatted with four arguments: FullName, the type text, FileAs, and
            ' the type text from GetTextFromType with both flags True. The variable named
            ' searchString holds this prompt text, not a filter.
            Dim message As String = Foundation.Application.AppObject.GetText(7157)
            Dim searchString As String = String.Format(message, _
                                             selectedItem.FullName, _
                                             GetTextFromType(type, False, False), _
                                             selectedItem.FileAs, _
                                             GetTextFromType(type, True, True))
            If silentMode Then
               msgboxValue = MsgBoxResult.Yes
            Else
               msgboxValue = MsgBox(searchString, _
                                      MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                      AddInCommon.GetMessageTitle())
            End If
            ' Only a confirmed or silent run reaches the access check and the save. A "No" answer
            ' returns False after the header is closed.
            If msgboxValue = MsgBoxResult.Yes Then
               If Not ContactCommon.CheckSectionAccess(True, bobject.Sections.Header) Then
                  bobject.Sections.Header.DataSet.CloseObject()
                  Exit Function
               End If
               'Save contact
               If SaveContactToTordezo(EvmeVio.EditModeEnum.emAdd, bobject.Sections.Header.DataSet, selectedItem, type) Then
                  ExportMainContacts = True
               End If
            End If

            'Close Record
            bobject.Sections.Header.DataSet.CloseObject()

         End If
      End If

   End Function

   ''' <summary>
   ''' Attaches the item as a new customer or supplier contact under a parent found by the item's
   ''' CompanyName. If no parent exists, the user may create the parent header and the contact
   ''' detail together. If parents exist but none holds a contact whose ContactId equals the item's
   ''' FullName, the contact is appended under the first found parent. If such a contact exists, the
   ''' user may overwrite it. The function returns True only when a save succeeds.
   ''' </summary>
   Private Shared Function ExportCustAndSuppContact(ByVal selectedItem As Microsoft.Office.Interop.Outlook.ContactItem, _
                                            ByVal valueId As String, _
                                            ByVal type As ContactType, _
                                            Optional ByVal silentMode As Boolean = False) As Boolean

      Dim bobject As RalleRix.CDataObject
      Dim dataSet As EvmeVio.IDataSet = Nothing
      Dim companyName As String
      Dim tempParentType As ContactType
      Dim message As String
      Dim detailName As String = ""

      message = ""

      Try

         ' Message 13267 or 13268 is the prompt offered when the named parent does not exist yet.
         ' Its placeholder is filled with the company name.
         If type = ContactType.CustContact Then
            detailName = "CustContact"
            tempParentType = ContactType.Customer
            message = Foundation.Application.AppObject.GetText(13267)
         ElseIf type = ContactType.SuppContact Then
            detailName = "SuppContact"
            tempParentType = ContactType.Supplier
            message = Foundation.Application.AppObject.GetText(13268)
         End If


         If type = ContactType.CustContact Or type = ContactType.SuppContact Then
            'Check if Contact has a Company Name
            If selectedItem.CompanyName <> String.Empty Then
               ' The search uses a Name filter such as "Name = 'Acme'". Unlike the other searches,
               ' it is opened in default mode rather than read-only.
               companyName = selectedItem.CompanyName
               'Create dataset for search
               dataSet = SearchForExistingRecord(valueId, _
                                                 ContactCommon.BuildSearchString(String.Empty, _
                                                                                 "Name", _
                                                                                 companyName), _
                                                 EvmeVio.OpenModeEnum.omDefault)
               'Check if record was found
               If dataSet Is Nothing OrElse dataSet.EOF Then
                  'No record found so ask user to create a Customer
                  'or Supplier with the Contact's name
                  If MsgBox(String.Format(message, _
                            selectedItem.CompanyName), _
                            MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                            AddInCommon.GetMessageTitle()) = MsgBoxResult.Yes Then
                     'Create a Customer or Supplier
                     bobject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(valueId)

                     ' Access is checked on the new object's header before it is opened. A denial
                     ' returns False, and the Finally block still closes the search dataset.
                     If Not ContactCommon.CheckSectionAccess(True, bobject.Sections.Header) Then
                        Exit Function
                     End If
                     'Open header for new record
                     If bobject.Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omAppendOnly) Then

                        'Save Customer or Supplier (main contact)
                        If SaveContactToTordezo(EvmeVio.EditModeEnum.emAdd, bobject.Sections.Header.DataSet, selectedItem, tempParentType) Then
                           'Save CustContact or SuppContact
                           If SaveContactToTordezo(EvmeVio.EditModeEnum.emAdd, bobject.Sections.Details(detailName).DataSet, selectedItem, type) Then
                              ' Success needs two saves. The parent header is saved first as
                              ' tempParentType, then the detail of the same data object is saved
                              ' as the contact type. A failed header save skips the detail save.
                              ExportCustAndSuppContact = True
                           End If
                        End If

                        'Close record
                        bobject.Sections.Header.DataSet.CloseObject()

                     End If

                  Else
                     ' Declining to create the parent shows message 13269, and the result stays
                     ' False.
                     MsgBox(Foundation.Application.AppObject.GetText(13269), _
                            MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                            AddInCommon.GetMessageTitle())
                  End If
               Else
                  'Record(s) found - Ask user in which Customer or Supplier
                  'to attach the Contact
                  Dim tdataSet As EvmeVio.IDataSet

                  ' Tracks whether any found parent already holds a detail whose ContactId equals
                  ' the item's FullName. The comparison is case-insensitive through
                  ' CompareMethod.Text. companyName is reused to hold FullName for this search and
                  ' for the edit filter below.
                  Dim personFullNameSaved As Boolean = False
                  companyName = selectedItem.FullName
                  ' The outer loop walks the found parents and the inner loop walks each parent's
                  ' details. On a match both loops exit, leaving dataSet positioned on the
                  ' matching parent.
                  Do Until dataSet.EOF
                     tdataSet = CType(dataSet.Section.Details(detailName).DataSet, EvmeVio.IDataSet)
                     Do Until tdataSet.EOF
                        If StrComp(CStr(tdataSet.Section.Members("ContactId").Value.CurrentValue), _
                                  companyName, _
                                  CompareMethod.Text) = 0 Then
                           personFullNameSaved = True
                           Exit Do
                        End If
                        tdataSet.MoveNext()
                     Loop
                     If personFullNameSaved Then
                        Exit Do
                     End If
                     dataSet.MoveNext()
                  Loop

                  If Not personFullNameSaved Then
                     ' With no match, the cursor is rewound to the first found parent. For
                     ' example, if two parents are named "Acme", the contact is appended under the
                     ' first of them.
                     dataSet.MoveFirst()

                     ' Exit Function here still runs the Finally block, which closes the search
                     ' dataset.
                     If Not ContactCommon.CheckSectionAccess(True, dataSet.Section.Details(detailName)) Then
                        Exit Function
                     End If
                     If dataSet.Section.Details(detailName).DataSet.OpenObject(EvmeVio.OpenModeEnum.omAppendOnly) Then

                        If SaveContactToTordezo(EvmeVio.EditModeEnum.emAdd, dataSet.Section.Details(detailName).DataSet, selectedItem, type) Then
                           ExportCustAndSuppContact = True
                        End If

                        'Close record
                        dataSet.Section.Details(detailName).DataSet.CloseObject()

                     End If
                  Else
                     ' With a match, the user is asked to overwrite using message 7231. A "Yes"
                     ' opens that parent's detail with a filter like "ContactId = 'Ann Lee'" and
                     ' saves it in edit mode.
                     If MsgBox(String.Format(Foundation.Application.AppObject.GetText(7231), _
                                             selectedItem.FullName, _
                                             GetTextFromType(type, False, False)), _
                                             MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                             AddInCommon.GetMessageTitle()) = MsgBoxResult.Yes Then
                        'Open Main Contact Detail for edit
                        If Not ContactCommon.CheckSectionAccess(True, dataSet.Section.Details(detailName)) Then
                           Exit Function
                        End If
                        If dataSet.Section.Details(detailName).DataSet.OpenObject(EvmeVio.OpenModeEnum.omDefault, _
                                                                               BuildSearchString(String.Empty, _
                                                                                                 "ContactId", _
                                                                                                 companyName)) Then

                           'Save record
                           If SaveContactToTordezo(EvmeVio.EditModeEnum.emEdit, dataSet.Section.Details(detailName).DataSet, selectedItem, type) Then
                              ExportCustAndSuppContact = True
                           End If

                           'Close record
                           dataSet.Section.Details(detailName).DataSet.CloseObject()

                        End If
                     Else
                        ' Declining the overwrite shows the same message 13269 used when parent
                        ' creation is refused.
                        MsgBox(Foundation.Application.AppObject.GetText(13269), _
                          MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                          AddInCommon.GetMessageTitle())
                     End If
                  End If
               End If
            Else
               ' Without a company name there is no parent to search for. The user is told through
               ' message 13270 with the FullName, and nothing is saved.
               MsgBox(String.Format(Foundation.Application.AppObject.GetText(13270), _
                      selectedItem.FullName), _
                      MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                      AddInCommon.GetMessageTitle())
            End If
         End If

      Catch ex As Exception
         MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
      Finally
         ' Finally closes the search dataset on every path, including Exit Function inside the Try
         ' and after a caught exception. The Nothing check covers types that never searched and
         ' items without a company name.
         If Not dataSet Is Nothing Then dataSet.CloseObject()
      End Try

   End Function


#End Region

#Region "Helper Methods"

   ''' <summary>
   ''' Builds an equality filter and joins it to any existing filter with " AND ". Single quotes in
   ''' the value are doubled, so field "Name" with value "O'Brien" gives "Name = 'O''Brien'". A
   ''' Nothing value becomes an empty literal, "Name = ''". Because VB treats a Nothing searchString
   ''' as equal to String.Empty, a Nothing searchString starts a new filter.
   ''' </summary>
   Private Shared Function BuildSearchString(ByVal searchString As String, _
                                             ByVal fieldName As String, _
                                             ByVal contactValue As String) As String

      Try

         If searchString <> String.Empty Then
            If contactValue Is Nothing Then
               searchString = searchString & " AND " & fieldName & " = ''"
            Else
               searchString = searchString & " AND " & fieldName & " = '" & contactValue.Replace("'", "''") & "'"
            End If
         Else
            If contactValue Is Nothing Then
               searchString = fieldName & " = ''"
            Else
               searchString = fieldName & " = '" & contactValue.Replace("'", "''") & "'"
            End If
         End If

         ' Appending "LastName" with value "Lee" to "FirstName = 'Ann'" returns "FirstName = 'Ann'
         ' AND LastName = 'Lee'".
         Return searchString

      Catch ex As Exception
         MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
         ' On an exception the error is shown and Nothing is returned, so callers receive no
         ' filter.
         Return Nothing
      End Try

   End Function

   ''' <summary>
   ''' Compares the dataset's current record with the Outlook contact by passing it to the
   ''' type-specific comparer. CustContact and SuppContact share one comparer. Each Return leaves
   ''' the Try directly.
   ''' </summary>
   Public Shared Function FindDifference(ByVal dataSet As EvmeVio.IDataSet, _
                                   ByVal type As ContactType, _
                                   ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem) As FindDifferenceResult

      ' Purpose : Returns if there are differencies between the record of dataset
      '           And the contact

      Try

         ' At EOF, for any type not listed, or after a caught exception, the function ends without
         ' a Return. It then yields the default value of FindDifferenceResult.
         If Not dataSet.EOF Then

            Select Case type
               Case ContactType.Employee
                  'Check for Differences in Employee Contact
                  Return ContactCommon.FindDifferenceEmployee(dataSet, contact)

               Case ContactType.Customer
                  'Check for Differences in Customer Contact
                  Return ContactCommon.FindDifferenceCustomer(dataSet, contact)

               Case ContactType.Supplier
                  'Check for Differences in Supplier Contact
                  Return ContactCommon.FindDifferenceSupplier(dataSet, contact)

               Case ContactType.CustContact, ContactType.SuppContact
                  'Check for Differences in CustContact/SuppContact 
                  Return ContactCommon.FindDifferenceCustAndSuppContact(dataSet, contact)
            End Select

         End If

      Catch ex As Exception
         ' The exception text is shown, and the function falls through to its default result
         ' instead of rethrowing.
         MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
      End Try

   End Function

#End Region

#End Region

End Class
