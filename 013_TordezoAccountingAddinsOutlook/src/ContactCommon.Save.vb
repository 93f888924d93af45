Imports Tordezo.Accounting.Foundation

Partial Friend NotInheritable Class ContactCommon

#Region "Constants"

#End Region

#Region "Common"


    ''' <summary>
    ''' Returns True only when the Outlook contact's stored child ID is found among the detail rows
    ''' of its stored parent record. The parent and child IDs come from the contact's user
    ''' properties. Any type other than CustContact or SuppContact leaves both properties Nothing,
    ''' so no query runs and the result is False.
    ''' </summary>
    Private Shared Function SearchForChildRecord(ByVal userProperties As Microsoft.Office.Interop.Outlook.UserProperties, ByVal type As ContactType, ByVal valueId As String) As Boolean
        Dim searchStringSection As String = ""
        Dim searchStringField As String = ""
        Dim valueIdField As Microsoft.Office.Interop.Outlook.UserProperty = Nothing
        Dim valueParentIdField As Microsoft.Office.Interop.Outlook.UserProperty = Nothing
        Dim dataSet As EvmeVio.IDataSet = Nothing

        ' Example: for a CustContact whose customer property holds 42, the criteria becomes
        ' "InCustId = 42" and the rows are looked up in the CustContact detail section.
        If type = ContactType.CustContact Then
            valueParentIdField = userProperties.Find(CustomerParameter)
            valueIdField = userProperties.Find(CustContactParameter)
            searchStringSection = "CustContact"
            searchStringField = "InCustId"
        ElseIf type = ContactType.SuppContact Then
            valueParentIdField = userProperties.Find(SupplierParameter)
            valueIdField = userProperties.Find(SuppContactParameter)
            searchStringSection = "SuppContact"
            searchStringField = "InSuppId"
        End If

        ' Both properties must exist. A contact saved before with only a parent ID, or only a
        ' child ID, is treated as having no child record.
        If Not valueParentIdField Is Nothing And Not valueIdField Is Nothing Then
            'search for child record (cust or supp)
            dataSet = SearchForExistingRecord(valueId, searchStringField & " = " & valueParentIdField.Value, EvmeVio.OpenModeEnum.omDefault)
            ' SearchForExistingRecord gives Nothing when the open fails or throws, so that case
            ' and an empty result both skip the scan.
            If Not dataSet Is Nothing AndAlso Not dataSet.EOF Then
                While Not dataSet.EOF
                    ' The detail data set holds the child rows that belong to the current header
                    ' row, so each parent row's children are scanned in turn.
                    Dim dataSet2 As EvmeVio.IDataSet = CType(dataSet.Section.Details.Item(searchStringSection), EvmeVio.IDataSet)
                    While Not dataSet2.EOF
                        ' The child row's ID member is compared with the contact's stored child
                        ' ID. The first match ends the search.
                        If CType(CType(dataSet2.Section.Members.Item("ID"), EvmeVio.IMember).Value, EvmeVio._IValue).CurrentValue = valueIdField.Value Then
                            ' The header data set is closed before the early return, because the
                            ' caller only receives a Boolean and cannot close it.
                            dataSet.CloseObject()
                            Return True
                        End If
                        dataSet2.MoveNext()
                    End While
                    dataSet.MoveNext()
                End While
            End If
            ' This close is reached when no child row matched, including when the open returned no
            ' rows.
            If Not dataSet Is Nothing Then dataSet.CloseObject()
        End If
        Return False
    End Function
    ''' <summary>
    ''' Opens the header data set of the business object named by objectID, filtered by the criteria
    ''' string. It returns that open data set, and the caller must close it. On a failed open it
    ''' returns Nothing. On an exception it shows the error and returns Nothing.
    ''' </summary>
    Private Shared Function SearchForExistingRecord(ByVal objectID As String, ByVal criteria As String, Optional ByVal openMode As EvmeVio.OpenModeEnum = EvmeVio.OpenModeEnum.omReadOnly) As EvmeVio.IDataSet
        Try
            Dim dataObject As RalleRix.CDataObject

            dataObject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(objectID)

            ' The mode defaults to read-only. SearchForChildRecord asks for omDefault instead.
            Dim bResult As Boolean = dataObject.Sections.Header.DataSet.OpenObject(openMode, criteria)
            If bResult = True Then
                Return dataObject.Sections.Header.DataSet
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())

            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the record was saved and its IDs were written back to the contact.
    ''' The helpers use the opposite sense: True means a value was rejected. So each "Then Return
    ''' False" stops the save at the first bad field. An exception shows a message and falls to the
    ''' end of the function, which returns the default False.
    ''' </summary>
    Private Shared Function SaveContactToTordezo(ByVal editMode As EvmeVio.EditModeEnum, ByVal dataSet As EvmeVio.IDataSet, ByRef contact As Microsoft.Office.Interop.Outlook.ContactItem, ByVal type As ContactType) As Boolean
        Try

            ' In add mode a new row is appended before any member is filled. In other modes the
            ' data set's current row is overwritten.
            If editMode = EvmeVio.EditModeEnum.emAdd Then
                dataSet.Add()
            End If

            If type = ContactType.Employee Then
                'employee
                If ValidateStringMember(dataSet.Section.Members.Item("FirstName"), contact.FirstName, contact.FileAs) Then Return False
                If ValidateStringMember(dataSet.Section.Members.Item("LastName"), contact.LastName, contact.FileAs) Then Return False
                ' The employee code comes from GenerateCode, which is given the edit mode and the
                ' data set. A failed validation of that code stops the save like any other field.
                If ValidateStringMember(dataSet.Section.Members.Item("EmplId"), GenerateCode(type, editMode, contact, dataSet), contact.FileAs) Then Return False
                If ValidateBirthDateMember(dataSet.Section.Members.Item("BirthDate"), contact.Birthday, contact.FileAs) Then Return False
                If SaveContactAddress(dataSet.Section.Members, contact, contact.SelectedMailingAddress) Then Return False

                ' Only one phone goes into Tel. It is the first non-empty number in this order:
                ' business, business 2, home, home 2, other. If all are empty, Tel is left as it
                ' was.
                If contact.BusinessTelephoneNumber <> String.Empty Then
                    If ValidateStringMember(dataSet.Section.Members.Item("Tel"), contact.BusinessTelephoneNumber, contact.FileAs) Then Return False
                ElseIf contact.Business2TelephoneNumber <> String.Empty Then
                    If ValidateStringMember(dataSet.Section.Members.Item("Tel"), contact.Business2TelephoneNumber, contact.FileAs) Then Return False
                ElseIf contact.HomeTelephoneNumber <> String.Empty Then
                    If ValidateStringMember(dataSet.Section.Members.Item("Tel"), contact.HomeTelephoneNumber, contact.FileAs) Then Return False
                ElseIf contact.Home2TelephoneNumber <> String.Empty Then
                    If ValidateStringMember(dataSet.Section.Members.Item("Tel"), contact.Home2TelephoneNumber, contact.FileAs) Then Return False
                ElseIf contact.OtherTelephoneNumber <> String.Empty Then
                    If ValidateStringMember(dataSet.Section.Members.Item("Tel"), contact.OtherTelephoneNumber, contact.FileAs) Then Return False
                End If

            ElseIf type = ContactType.Customer Then

                If ValidateStringMember(dataSet.Section.Members.Item("CustId"), GenerateCode(type, editMode, contact, dataSet), contact.FileAs) Then Return False
                If SaveContactCommon(dataSet, contact) Then Return False

            ElseIf type = ContactType.Supplier Then

                If ValidateStringMember(dataSet.Section.Members.Item("SuppId"), GenerateCode(type, editMode, contact, dataSet), contact.FileAs) Then Return False
                If ValidateStringMember(dataSet.Section.Members.Item("Buyer"), contact.ManagerName, contact.FileAs) Then Return False
                If SaveContactCommon(dataSet, contact) Then Return False

            ElseIf (type = ContactType.CustContact Or type = ContactType.SuppContact) Then

                ' Customer and supplier contacts share one filler. For these types the data set is
                ' the contact detail, not the parent record.
                If SaveCustAndSuppContactCommon(dataSet, contact) Then
                    Return False
                End If
            End If

            'Save default fields
            SaveDefaultFields(dataSet, type)

            'Validate Data
            If ValidateDuplicate(dataSet.Section, dataSet, "") = False Then
                ' ValidateRequiredFields returns True when a required member is empty, so only a
                ' False result lets the save go ahead.
                If ValidateRequiredFields(dataSet.Section) = False Then
                    Dim dataSetSave As EvmeVio.IDataSet
                    Dim dataValidationError As EvmeVio.IDataValidationError = Nothing
                    ' Contact rows live in a detail section, so they are stored by saving the
                    ' parent data set that owns that section.
                    If (type = ContactType.CustContact Or type = ContactType.SuppContact) Then
                        dataSetSave = dataSet.Section.Parent.DataSet
                    Else
                        dataSetSave = dataSet
                    End If
                    If dataSetSave.Save(0, dataValidationError) = True Then
                        ' The IDs are copied to the Outlook contact only after the save succeeds,
                        ' since the IDs it reads are those of the saved record.
                        SetObjectIdToContact(dataSet, contact, type)
                        Return True
                    Else
                        ' When Save fails without a validation error object, no message is shown.
                        ' Control falls through to the end of the function, which returns False.
                        If Not dataValidationError Is Nothing Then
                            MessageBox.Show(dataValidationError.GetMessage(), AddInCommon.GetMessageTitle(), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return False
                        End If
                    End If
                Else
                    ' Message 7161 is formatted with the contact's FileAs name to report a missing
                    ' required field.
                    MsgBox(String.Format(Application.AppObject.GetText(7161), contact.FileAs), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle())
                    Return False
                End If
            Else
                Dim strText As String
                ' Message 7284 reports a duplicate. It receives the type text twice, around the
                ' contact's full name.
                strText = String.Format(Application.AppObject.GetText(7284), GetTextFromType(type, True, True), contact.FullName, GetTextFromType(type, True, True))

                MsgBox(strText, MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle())
                Return False
            End If

        Catch ex As Exception
            ' After the message, the function returns the default False.
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Function


    ''' <summary>
    ''' Fills a customer or supplier contact detail row from the Outlook contact. Like the other
    ''' helpers it returns True to abort the save. Reaching the end without a Return yields False,
    ''' which means every field was accepted.
    ''' </summary>
    Private Shared Function SaveCustAndSuppContactCommon(ByVal dataSet As EvmeVio.IDataSet, ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem) As Boolean
        Try
            If ValidateStringMember(dataSet.Section.Members.Item("ContactId"), contact.FullName, contact.FileAs) Then Return True
            If SaveContactAddress(dataSet.Section.Members, contact, contact.SelectedMailingAddress) Then Return True
            If ValidateStringMember(dataSet.Section.Members.Item("Web"), contact.WebPage, contact.FileAs) Then Return True
            If ValidateBirthDateMember(dataSet.Section.Members.Item("BirthDate"), contact.Birthday, contact.FileAs) Then Return True
            If SaveContactPhoneNumber(dataSet.Section.Members, contact) Then Return True
            ' Reading the email can throw when the user cancels Outlook's security prompt. That
            ' case is only traced, and it aborts the save rather than leaving Email unset.
            Try
                If ValidateStringMember(dataSet.Section.Members.Item("Email"), GetSafeContactEmail(contact), contact.FileAs) Then Return True
            Catch
                AddInCommon.WriteToTrace("Cannot access the email contact because of canceled Outlook security warning", "")
                Return True
            End Try
            If ValidateStringMember(dataSet.Section.Members.Item("ContactTitle"), contact.JobTitle, contact.FileAs) Then Return True
            ' A display culture ID of 0 makes the company's default culture the contact's
            ' language. Any other ID is used as it is.
            If Tordezo.Foundation.Instances.Application.Languages.DisplayCulture.ID = 0 Then
                CType(dataSet.Section.Members.Item("Language"), EvmeVio.IMember).Value.CurrentValue = Tordezo.Foundation.Instances.Application.Languages.DefaultCulture.ID
            Else
                CType(dataSet.Section.Members.Item("Language"), EvmeVio.IMember).Value.CurrentValue = Tordezo.Foundation.Instances.Application.Languages.DisplayCulture.ID
            End If
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return True
        End Try
    End Function


    ''' <summary>
    ''' Fills a customer or supplier header row and returns True to abort the save. Name is first
    ''' set to the full name, then set again further down depending on whether a company name
    ''' exists.
    ''' </summary>
    Private Shared Function SaveContactCommon(ByVal dataSet As EvmeVio.IDataSet, ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem) As Boolean
        Try
            If ValidateStringMember(dataSet.Section.Members.Item("Name"), contact.FullName, contact.FileAs) Then Return True
            If SaveContactAddress(dataSet.Section.Members, contact, contact.SelectedMailingAddress) Then Return True
            If ValidateStringMember(dataSet.Section.Members.Item("Web"), contact.WebPage, contact.FileAs) Then Return True
            If SaveContactPhoneNumber(dataSet.Section.Members, contact) Then Return True
            Try
                If ValidateStringMember(dataSet.Section.Members.Item("Email"), GetSafeContactEmail(contact), contact.FileAs) Then Return True
            Catch
                AddInCommon.WriteToTrace("Cannot access to contact email in cause of Outlook security warning canceled", "")
                Return True
            End Try
            ' With a company name, the person goes into the contact member and the company into
            ' Name. For example, company "North Ltd" and person "Ann Lee" give Name "North Ltd"
            ' and contact "Ann Lee". Without a company name, Name keeps the full name.
            If contact.CompanyName <> String.Empty Then
                If ValidateStringMember(dataSet.Section.Members.Item("contact"), contact.FullName, contact.FileAs) Then Return True
                If ValidateStringMember(dataSet.Section.Members.Item("Name"), contact.CompanyName, contact.FileAs) Then Return True
            Else
                If ValidateStringMember(dataSet.Section.Members.Item("Name"), contact.FullName, contact.FileAs) Then Return True
            End If
            If ValidateStringMember(dataSet.Section.Members.Item("ContactTitle"), contact.JobTitle, contact.FileAs) Then Return True
            ' NameLang follows the same rule as Language in the contact-row filler. Falling off
            ' the end returns False, which means success.
            If Tordezo.Foundation.Instances.Application.Languages.DisplayCulture.ID = 0 Then
                CType(dataSet.Section.Members.Item("NameLang"), EvmeVio.IMember).Value.CurrentValue = Tordezo.Foundation.Instances.Application.Languages.DefaultCulture.ID
            Else
                CType(dataSet.Section.Members.Item("NameLang"), EvmeVio.IMember).Value.CurrentValue = Tordezo.Foundation.Instances.Application.Languages.DisplayCulture.ID
            End If
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return True
        End Try
    End Function

#End Region

End Class
