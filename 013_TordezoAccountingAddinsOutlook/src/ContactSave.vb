' Copies one accounting record (an employee, customer, supplier, or a customer's or supplier's
' contact person) into the default Outlook Contacts folder, through a class exposed to COM.
' ImportContact is the only public entry. It searches for an existing Outlook contact by the
' record's ID user properties plus the current database ID. If none is found,
' SaveContactFromTordezo creates one; otherwise FindDifference and the user decide whether to
' overwrite it. SaveContactFromTordezo calls one Save function per record kind, and each writes
' fields, stamps Tordezo.DbId and saves the item. The Save functions show exceptions in a message
' box and return False, the Find functions return Nothing silently, and ImportContact turns both
' into a ContactSaveResult code.
Option Explicit On
Option Strict Off

Imports ValraTro
Imports Tordezo.Accounting
Imports Tordezo
Imports EvmeVio
Imports LormeVio
Imports Op = Microsoft.Office.Interop.Outlook

''' <summary>
''' ComClass registers this class for COM clients under the given class GUID, and ProgId gives it
''' that name, so its public members can be called from outside .NET.
''' </summary>
<Microsoft.VisualBasic.ComClass("20B66E94-896E-4B9F-9C84-5214AE471D6E")> _
<System.Runtime.InteropServices.ProgId("Tordezo.Accounting.Addins.Outlook.ContactSave.11")> _
Public Class ContactSave

   ''' <summary>
   ''' Outcome codes that ImportContact returns as plain Integers, so a COM caller receives 1 to 5
   ''' rather than the enum type.
   ''' </summary>
   Public Enum ContactSaveResult As Integer
      SaveSuccess = 1
      UserCancelUpdate = 2
      UpdateSuccess = 3
      NoUpdateNeeded = 4
      SaveError = 5
   End Enum

   ''' <summary>
   ''' Converts type to a ContactType and looks up any earlier export of the same record in this
   ''' database. It creates, updates or leaves the contact, and returns a ContactSaveResult value.
   ''' Any exception shows a message box and yields SaveError, and the COM objects it acquired are
   ''' released in every case.
   ''' </summary>
   Public Function ImportContact(ByVal dataSet As IDataSet, ByVal type As Integer, ByVal currentDatabaseId As String) As Integer
      Dim contact As Op.ContactItem
      Dim contactType As ContactCommon.ContactType
      Dim folder As Op.MAPIFolder, [nameSpace] As Op.NameSpace, outlook As Op.Application

      Try
         ' Reuses the add-in's Outlook application when one is set; otherwise it starts its own
         ' instance, which only the Finally block releases.
         If AddIn.OutlookApplication Is Nothing Then
            outlook = New Op.Application
         Else
            outlook = AddIn.OutlookApplication
         End If

         [nameSpace] = outlook.GetNamespace("MAPI")
         folder = [nameSpace].GetDefaultFolder(Op.OlDefaultFolders.olFolderContacts)

         ' The integer comes straight from the caller and is cast without range checking; a value
         ' that matches no branch below reaches SaveContactFromTordezo and comes back as SaveError
         ' when no contact exists yet.
         contactType = CType(type, ContactCommon.ContactType)
         ' Contact persons are identified by their own ID and their parent's ExID together, so the
         ' same person ID under two different customers or suppliers yields two separate Outlook
         ' entries.
         If contactType = ContactCommon.ContactType.CustContact Then
            contact = FindContactWithIDParentIDAndDb(folder, CInt(CType(dataSet.Section.Members.Item(GetIdByType(contactType)).Value, IValue).CurrentValue), GetParameterByType(contactType), CInt(CType(dataSet.Section.Members.Item("ExID").Value, IValue).CurrentValue), GetParameterByType(ContactCommon.ContactType.Customer), currentDatabaseId)
         ElseIf contactType = ContactCommon.ContactType.SuppContact Then
            contact = FindContactWithIDParentIDAndDb(folder, CInt(CType(dataSet.Section.Members.Item(GetIdByType(contactType)).Value, IValue).CurrentValue), GetParameterByType(contactType), CInt(CType(dataSet.Section.Members.Item("ExID").Value, IValue).CurrentValue), GetParameterByType(ContactCommon.ContactType.Supplier), currentDatabaseId)
         Else
            ' Employees, customers and suppliers need only their own ID and the database ID to be
            ' found.
            contact = FindContactWithIDAndDb(folder, CInt(CType(dataSet.Section.Members.Item(GetIdByType(contactType)).Value, IValue).CurrentValue), GetParameterByType(contactType), currentDatabaseId)
         End If

         ' No match, or a search that threw, leads to creating a brand-new Outlook item.
         If contact Is Nothing Then
            If SaveContactFromTordezo(dataSet, contactType, folder) Then
               ImportContact = ContactSaveResult.SaveSuccess
            Else
               ImportContact = ContactSaveResult.SaveError
            End If
         ElseIf Not contact Is Nothing Then
            Dim res As ContactCommon.FindDifferenceResult

            Try
               ' Compares the record against the found contact. Only Different prompts the user;
               ' Same means nothing is written, and any other result counts as an error.
               res = ContactCommon.FindDifference(dataSet, contactType, contact)
               If res = ContactCommon.FindDifferenceResult.Different Then
                  ' The prompt text is fetched by number and formatted with the contact's FileAs,
                  ' and the contact is overwritten only when the user answers Yes.
                  If MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7234), contact.FileAs), vbYesNo + vbQuestion, GetMessageTitle()) = MsgBoxResult.Yes Then
                     ' Passing the found contact makes SaveContactFromTordezo write into it
                     ' instead of adding a new item.
                     If SaveContactFromTordezo(dataSet, contactType, folder, contact) Then
                        ImportContact = ContactSaveResult.UpdateSuccess
                     Else
                        ImportContact = ContactSaveResult.SaveError
                     End If
                  Else
                     ImportContact = ContactSaveResult.UserCancelUpdate
                  End If
               ElseIf res = ContactCommon.FindDifferenceResult.Same Then
                  ImportContact = ContactSaveResult.NoUpdateNeeded
               Else
                  ImportContact = ContactSaveResult.SaveError
               End If
            Catch x As Exception
               ImportContact = ContactSaveResult.SaveError
               MsgBox(x.ToString, MsgBoxStyle.Critical, GetMessageTitle())
            End Try
         End If

      Catch x As Exception
         ImportContact = ContactSaveResult.SaveError
         MsgBox(x.ToString, MsgBoxStyle.Critical, GetMessageTitle())
      Finally
         ' These releases run whether or not an exception escaped above. The application object is
         ' released only if this method created it.
         DisposeObject(contact)
         DisposeObject(folder)
         DisposeObject([nameSpace])
         If AddIn.OutlookApplication Is Nothing Then
            DisposeObject(outlook)
         End If
         ' Forces a collection and waits for finalizers so that runtime wrappers still holding
         ' Outlook objects are finalized before the method returns.
         GC.Collect()
         GC.WaitForPendingFinalizers()
      End Try
   End Function

   ''' <summary>
   ''' Returns True only when the type-specific writer reports success. An unknown type, an item
   ''' that could not be created, or a failed writer all leave the default False. Items is fetched,
   ''' and so released, only when a new contact has to be created here.
   ''' </summary>
   Private Function SaveContactFromTordezo(ByVal dataSet As IDataSet, ByVal type As ContactCommon.ContactType, ByVal folder As Op.MAPIFolder, Optional ByVal contact As Op.ContactItem = Nothing) As Boolean
      Dim items As Op.Items = Nothing

      Try
         If contact Is Nothing Then
            items = folder.Items
            If Not items Is Nothing Then
               ' Items.Add with no argument creates an item of the folder's default type, a
               ' contact in the Contacts folder, which is then cast to ContactItem.
               contact = CType(items.Add, Op.ContactItem)
            End If
         End If

         If Not contact Is Nothing Then
            If type = ContactCommon.ContactType.Employee Then
               ' On failure the function falls through past the End If blocks and returns False,
               ' since Exit Function runs only on success.
               If SaveEmployeeContact(dataSet, contact) = True Then
                  SaveContactFromTordezo = True
                  Exit Function
               End If
            ElseIf type = ContactCommon.ContactType.Customer Then
               If SaveCustomerContact(dataSet, contact) = True Then
                  SaveContactFromTordezo = True
                  Exit Function
               End If
            ElseIf type = ContactCommon.ContactType.Supplier Then
               If SaveSupplierContact(dataSet, contact) = True Then
                  SaveContactFromTordezo = True
                  Exit Function
               End If
            ElseIf (type = ContactCommon.ContactType.CustContact) Or _
               (type = ContactCommon.ContactType.SuppContact) Then
               ' Both contact-person kinds share one writer, which picks the parent type from the
               ' type argument.
               SaveContactFromTordezo = SaveCustAndSuppContact(dataSet, contact, type)
               Exit Function
            End If
         End If

      Catch x As Exception
         MsgBox(x.ToString, MsgBoxStyle.Critical, GetMessageTitle())
      Finally
         DisposeObject(items)
      End Try
   End Function

   ''' <summary>
   ''' Fills a contact for a customer record. The display ID goes into CustomerID and NickName, and
   ''' the internal InCustId goes into a numeric user property used for lookups. It returns True
   ''' only after Save succeeds.
   ''' </summary>
   Private Function SaveCustomerContact(ByVal dataSet As IDataSet, ByVal outlookContact As Op.ContactItem) As Boolean
      Dim userProperty As Op.UserProperty, userProperty1 As Op.UserProperty

      Try
         With outlookContact
            .CustomerID = GetMemberValue(dataSet.Section.Members.Item("CustId"))
            .NickName = GetMemberValue(dataSet.Section.Members.Item("CustId"))
            .ManagerName = GetMemberValue(dataSet.Section.Members.Item("SalesPerson"))
            .Categories = Tordezo.Accounting.Foundation.Application.AppObject.GetText(1573)
            ' The third argument also defines the property on the folder, which lets the
            ' folder-level Find in the lookup functions filter on it.
            userProperty = .UserProperties.Add("Tordezo.CustomerID", Op.OlUserPropertyType.olNumber, True)
            userProperty.Value = GetMemberValue(dataSet.Section.Members.Item("InCustId"))
            ' The zero child ID marks this entry as the customer itself rather than one of its
            ' contact persons, which FindContactWithIDParentIDAndDb never matches.
            userProperty1 = .UserProperties.Add("Tordezo.CustContactID", Op.OlUserPropertyType.olNumber, True)
            userProperty1.Value = 0

            .Body = GetMemberValue(dataSet.Section.Members.Item("Note"))
            .WebPage = GetMemberValue(dataSet.Section.Members.Item("Web"))

            SaveBusinessAddress(dataSet, outlookContact)
            .BusinessHomePage = GetMemberValue(dataSet.Section.Members.Item("Web"))
            If GetMemberValue(dataSet.Section.Members.Item("Email")) <> "" Then
               .Email1Address = GetMemberValue(dataSet.Section.Members.Item("Email"))
               .Email1DisplayName = GetMemberValue(dataSet.Section.Members.Item("Name")) & " (" & GetMemberValue(dataSet.Section.Members.Item("Email")) & ")"
            End If

            ' With a named contact person, that person becomes FullName and the customer name
            ' becomes CompanyName; without one, the customer name is the FullName and CompanyName
            ' is left as it was.
            If GetMemberValue(dataSet.Section.Members.Item("Contact")) <> "" Then
               .FullName = GetMemberValue(dataSet.Section.Members.Item("Contact"))
               .CompanyName = GetMemberValue(dataSet.Section.Members.Item("Name"))
            Else
               .FullName = GetMemberValue(dataSet.Section.Members.Item("Name"))
            End If
            .JobTitle = GetMemberValue(dataSet.Section.Members.Item("ContactTitle"))

            ' Language is set only when the NameLang subsection has a current row; otherwise any
            ' existing value stays.
            If Not (CType(dataSet.Section.Members.Item("NameLang").SubSection(True).DataSet, IDataSet).EOF) Then
               .Language = CStr(CType(dataSet.Section.Members.Item("NameLang").SubSection(True).Members.Item("DisplayName").Value, IValue).FormattedValue)
            End If

            ' On an update the DbId property already exists and is reused, so the item never
            ' carries two properties of that name.
            userProperty = .UserProperties.Find("Tordezo.DbId")
            If (userProperty Is Nothing) Then
               userProperty = .UserProperties.Add("Tordezo.DbId", Op.OlUserPropertyType.olText, True)
            End If
            userProperty.Value = Tordezo.Foundation.Instances.Application.Database.DatabaseID
            .Save()

            SaveCustomerContact = True

            DisposeObject(userProperty)
         End With
      Catch x As Exception
         MsgBox(x.ToString, MsgBoxStyle.Critical, GetMessageTitle())
      End Try
   End Function

   ''' <summary>
   ''' Supplier counterpart of SaveCustomerContact. It uses SuppId, Buyer and InSuppId, and always
   ''' takes FullName from Contact and CompanyName from Name, even when Contact is empty.
   ''' </summary>
   Private Function SaveSupplierContact(ByVal dataSet As IDataSet, ByVal outlookContact As Op.ContactItem) As Boolean
      Dim userProperty As Op.UserProperty, userProperty1 As Op.UserProperty

      Try
         With outlookContact
            .CustomerID = GetMemberValue(dataSet.Section.Members.Item("SuppId"))
            .NickName = GetMemberValue(dataSet.Section.Members.Item("SuppId"))
            .ManagerName = GetMemberValue(dataSet.Section.Members.Item("Buyer"))
            .Categories = Tordezo.Accounting.Foundation.Application.AppObject.GetText(1781)
            userProperty = .UserProperties.Add("Tordezo.SupplierID", Op.OlUserPropertyType.olNumber, True)
            userProperty.Value = GetMemberValue(dataSet.Section.Members.Item("InSuppId"))
            ' The zero child ID marks this entry as the supplier itself, which
            ' FindContactWithIDParentIDAndDb never matches.
            userProperty1 = .UserProperties.Add("Tordezo.SuppContactID", Op.OlUserPropertyType.olNumber, True)
            userProperty1.Value = 0

            .Body = GetMemberValue(dataSet.Section.Members.Item("Note"))
            .WebPage = GetMemberValue(dataSet.Section.Members.Item("Web"))

            SaveBusinessAddress(dataSet, outlookContact)
            .BusinessHomePage = GetMemberValue(dataSet.Section.Members.Item("Web"))
            If GetMemberValue(dataSet.Section.Members.Item("Email")) <> "" Then
               .Email1Address = GetMemberValue(dataSet.Section.Members.Item("Email"))
               .Email1DisplayName = GetMemberValue(dataSet.Section.Members.Item("Name")) & " (" & GetMemberValue(dataSet.Section.Members.Item("Email")) & ")"
            End If

            .FullName = GetMemberValue(dataSet.Section.Members.Item("Contact"))
            .CompanyName = GetMemberValue(dataSet.Section.Members.Item("Name"))
            .JobTitle = GetMemberValue(dataSet.Section.Members.Item("ContactTitle"))

            If Not (CType(dataSet.Section.Members.Item("NameLang").SubSection(True).DataSet, IDataSet).EOF) Then
               .Language = CStr(CType(dataSet.Section.Members.Item("NameLang").SubSection(True).Members.Item("DisplayName").Value, IValue).FormattedValue)
            End If

            userProperty = .UserProperties.Find("Tordezo.DbId")
            If (userProperty Is Nothing) Then
               userProperty = .UserProperties.Add("Tordezo.DbId", Op.OlUserPropertyType.olText, True)
            End If
            userProperty.Value = Tordezo.Foundation.Instances.Application.Database.DatabaseID
            .Save()

            SaveSupplierContact = True

            DisposeObject(userProperty)
         End With
      Catch x As Exception
         MsgBox(x.ToString, MsgBoxStyle.Critical, GetMessageTitle())
      End Try
   End Function

   ''' <summary>
   ''' Writes an employee record with a home rather than business address. It stores InEmplId in a
   ''' numeric user property, but no parent or child ID, and returns False if outlookContact is
   ''' Nothing.
   ''' </summary>
   Private Function SaveEmployeeContact(ByVal dataSet As IDataSet, ByVal outlookContact As Op.ContactItem) As Boolean
      Dim userProperty As Op.UserProperty

      Try
         If Not outlookContact Is Nothing Then
            With outlookContact
               .CustomerID = GetMemberValue(dataSet.Section.Members.Item("EmplId"))
               .FirstName = GetMemberValue(dataSet.Section.Members.Item("FirstName"))
               .MiddleName = GetMemberValue(dataSet.Section.Members.Item("MdleName"))
               .LastName = GetMemberValue(dataSet.Section.Members.Item("LastName"))
               .NickName = GetMemberValue(dataSet.Section.Members.Item("EmplId"))
               .Categories = Tordezo.Accounting.Foundation.Application.AppObject.GetText(1782)
               userProperty = .UserProperties.Add("Tordezo.EmployeeID", Op.OlUserPropertyType.olNumber, True)
               userProperty.Value = GetMemberValue(dataSet.Section.Members.Item("InEmplId"))

               .Body = GetMemberValue(dataSet.Section.Members.Item("Note"))

               ' Employees get only a home address and home phone; SaveBusinessAddress is not used
               ' for them.
               .SelectedMailingAddress = Op.OlMailingAddress.olHome
               .HomeAddressCity = GetMemberValue(dataSet.Section.Members.Item("City"))
               .HomeAddressPostalCode = GetMemberValue(dataSet.Section.Members.Item("Zip"))
               .HomeAddressState = GetMemberValue(dataSet.Section.Members.Item("Area"))
               .HomeAddressStreet = GetFormatedAddress(GetMemberValue(dataSet.Section.Members.Item("Addr1")), GetMemberValue(dataSet.Section.Members.Item("Addr2")))
               .HomeAddressCountry = GetMemberValue(dataSet.Section.Members.Item("Cntry"))
               .HomeTelephoneNumber = GetMemberValue(dataSet.Section.Members.Item("Tel"))

               .JobTitle = GetMemberValue(dataSet.Section.Members.Item("JobName"))

               userProperty = .UserProperties.Find("Tordezo.DbId")
               If (userProperty Is Nothing) Then
                  userProperty = .UserProperties.Add("Tordezo.DbId", Op.OlUserPropertyType.olText, True)
               End If
               userProperty.Value = Tordezo.Foundation.Instances.Application.Database.DatabaseID

               ' Saving before the birth date is set keeps every other field if CDate throws on
               ' the BirthDate value. The exception then reaches the Catch, and the function
               ' returns False although the item is saved.
               .Save()
               .Birthday = CDate(CType(dataSet.Section.Members.Item("BirthDate").Value, IValue).CurrentValue)
               .Save()

               DisposeObject(userProperty)
               ' Clears only this method's ByVal copy of the reference; the caller's variable
               ' still points to the item.
               outlookContact = Nothing
               SaveEmployeeContact = True
            End With
         End If
      Catch x As Exception
         MsgBox(x.ToString, MsgBoxStyle.Critical, GetMessageTitle())
      End Try
   End Function

   ''' <summary>
   ''' Writes the record's business address, fax and telephone numbers into the contact.
   ''' </summary>
   Private Sub SaveBusinessAddress(ByVal dataSet As IDataSet, ByVal outlookContact As Op.ContactItem)
      ' Shared by the customer, supplier and contact-person writers, and not by the employee
      ' writer. Exceptions are not caught here and surface in the calling function's Catch.
      With outlookContact
         .SelectedMailingAddress = Op.OlMailingAddress.olBusiness
         .BusinessAddressCity = GetMemberValue(dataSet.Section.Members.Item("City"))
         .BusinessAddressPostalCode = GetMemberValue(dataSet.Section.Members.Item("Zip"))
         .BusinessAddressState = GetMemberValue(dataSet.Section.Members.Item("Area"))
         .BusinessAddressStreet = GetFormatedAddress(GetMemberValue(dataSet.Section.Members.Item("Addr1")), GetMemberValue(dataSet.Section.Members.Item("Addr2")))
         ' The country is the Description of the ExCountryId subsection row; a null ID clears the
         ' field rather than leaving an older value.
         If Not DirectCast(dataSet.Section.Members.Item("ExCountryId").Value, IValue).IsNull Then
            .BusinessAddressCountry = CStr(CType(dataSet.Section.Members.Item("ExCountryId").SubSection(True).Members.Item("Description").Value, IValue).FormattedValue)
         Else
            .BusinessAddressCountry = Nothing
         End If
         .BusinessFaxNumber = GetMemberValue(dataSet.Section.Members.Item("Fax"))
         ' An extension is appended after an " x", so Tel1 "555-1234" with TelExt1 "12" becomes
         ' "555-1234 x12"; with no extension the plain number is stored.
         If GetMemberValue(dataSet.Section.Members.Item("TelExt1")) <> "" Then
            .BusinessTelephoneNumber = GetMemberValue(dataSet.Section.Members.Item("Tel1")) & " x" & GetMemberValue(dataSet.Section.Members.Item("TelExt1"))
         Else
            .BusinessTelephoneNumber = GetMemberValue(dataSet.Section.Members.Item("Tel1"))
         End If
         If GetMemberValue(dataSet.Section.Members.Item("TelExt2")) <> "" Then
            .Business2TelephoneNumber = GetMemberValue(dataSet.Section.Members.Item("Tel2")) & " x" & GetMemberValue(dataSet.Section.Members.Item("TelExt2"))
         Else
            .Business2TelephoneNumber = GetMemberValue(dataSet.Section.Members.Item("Tel2"))
         End If
      End With
   End Sub

   ''' <summary>
   ''' Writes a customer's or supplier's contact person (the CustContact or SuppContact detail
   ''' row) into the Outlook contact: its own ID and its parent's ID as user properties, which
   ''' FindContactWithIDParentIDAndDb looks up, and the fields FindDifference compares.
   ''' </summary>
   Private Function SaveCustAndSuppContact(ByVal dataSet As IDataSet, ByVal outlookContact As Op.ContactItem, ByVal type As ContactCommon.ContactType) As Boolean
      Dim userProperty As Op.UserProperty, parentType As ContactCommon.ContactType

      Try
         ' Any type other than CustContact is treated as a supplier contact.
         ' SaveContactFromTordezo calls this function only for CustContact or SuppContact.
         If type = ContactCommon.ContactType.CustContact Then
            parentType = ContactCommon.ContactType.Customer
         Else
            parentType = ContactCommon.ContactType.Supplier
         End If

         With outlookContact
            .Categories = ContactCommon.GetTextFromType(type, True, False)
            userProperty = .UserProperties.Add(GetParameterByType(type), Op.OlUserPropertyType.olNumber, True)
            ' The record's ID and ExID become the child and parent properties that ImportContact
            ' later passes, in the same pair, to FindContactWithIDParentIDAndDb.
            userProperty.Value = GetMemberValue(dataSet.Section.Members.Item("ID"))
            userProperty = .UserProperties.Add(GetParameterByType(parentType), Op.OlUserPropertyType.olNumber, True)
            userProperty.Value = GetMemberValue(dataSet.Section.Members.Item("ExID"))

            .FullName = GetMemberValue(dataSet.Section.Members.Item("ContactId"))
            .WebPage = GetMemberValue(dataSet.Section.Members.Item("Web"))
            .JobTitle = GetMemberValue(dataSet.Section.Members.Item("ContactTitle"))
            If GetMemberValue(dataSet.Section.Members.Item("Email")) <> "" Then
               .Email1Address = GetMemberValue(dataSet.Section.Members.Item("Email"))
               .Email1DisplayName = GetMemberValue(dataSet.Section.Members.Item("ContactId")) & " (" & GetMemberValue(dataSet.Section.Members.Item("Email")) & ")"
            End If

            SaveBusinessAddress(dataSet, outlookContact)

            userProperty = .UserProperties.Find("Tordezo.DbId")
            If (userProperty Is Nothing) Then
               userProperty = .UserProperties.Add("Tordezo.DbId", Op.OlUserPropertyType.olText, True)
            End If
            userProperty.Value = Tordezo.Foundation.Instances.Application.Database.DatabaseID
            .Save()

            ' A birth date that CDate refuses leaves the contact saved without it, as for
            ' employees.
            If GetMemberValue(dataSet.Section.Members.Item("BirthDate")) <> "" Then
               .Birthday = CDate(CType(dataSet.Section.Members.Item("BirthDate").Value, IValue).CurrentValue)
               .Save()
            End If

            SaveCustAndSuppContact = True

            DisposeObject(userProperty)
         End With
      Catch x As Exception
         MsgBox(x.ToString, MsgBoxStyle.Critical, GetMessageTitle())
      End Try
   End Function

   ''' <summary>
   ''' Returns the first contact whose ID property equals objectID and whose Tordezo.DbId equals
   ''' DatabaseId. For example, propertyID "P", objectID 42 and database "D" give the filter [P] =
   ''' 42 AND [Tordezo.DbId] = 'D'. It returns Nothing when there is no match, and also when any
   ''' error occurs, including a match that is not a ContactItem.
   ''' </summary>
   Private Function FindContactWithIDAndDb(ByVal currentFolder As Op.MAPIFolder, ByVal objectID As Integer, ByVal propertyID As String, ByVal DatabaseId As String) As Op.ContactItem
      Dim contactItems As Op.Items

      Try
         contactItems = currentFolder.Items
         If contactItems Is Nothing Then
            FindContactWithIDAndDb = Nothing
         Else
            ' Items.Find returns Nothing when nothing matches, so the cast then passes Nothing
            ' through unchanged.
            FindContactWithIDAndDb = CType(contactItems.Find("[" & propertyID & "] = " & objectID & " AND [Tordezo.DbId] = '" & DatabaseId & "'"), Op.ContactItem)
         End If

         DisposeObject(contactItems)
      Catch x As Exception
         FindContactWithIDAndDb = Nothing
      End Try
   End Function

   ''' <summary>
   ''' Like FindContactWithIDAndDb with a third condition on the parent ID. For example, child ID 12
   ''' under parent 7 gives [child] = 12 AND [parent] = 7 AND [Tordezo.DbId] = '&lt;database&gt;',
   ''' using the property names that GetParameterByType returns. Errors again produce Nothing.
   ''' </summary>
   Private Function FindContactWithIDParentIDAndDb(ByVal currentFolder As Op.MAPIFolder, ByVal objectID As Integer, ByVal propertyID As String, ByVal parentId As Integer, _
                           ByVal parentPropertyID As String, ByVal DatabaseId As String) As Op.ContactItem
      Dim contactItems As Op.Items

      Try
         contactItems = currentFolder.Items
         If contactItems Is Nothing Then
            FindContactWithIDParentIDAndDb = Nothing
         Else
            ' Only the exact child ID under the same parent and database matches. The parent's
            ' own entry carries a zero child ID, so it is never taken for one of its contact
            ' persons.
            FindContactWithIDParentIDAndDb = CType(contactItems.Find("[" & propertyID & "] = " & objectID & " AND [" & parentPropertyID & "] = " & parentId & " AND [Tordezo.DbId] = '" & DatabaseId & "'"), Op.ContactItem)
         End If

         ' Releases only the Items collection; the returned contact is released by ImportContact's
         ' Finally block.
         DisposeObject(contactItems)
      Catch x As Exception
         FindContactWithIDParentIDAndDb = Nothing
      End Try
   End Function

End Class
