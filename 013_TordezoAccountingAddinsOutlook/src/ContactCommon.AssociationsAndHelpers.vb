' Links Outlook contacts to records in the application's database and supplies the lookups the
' rest of the class uses for those links. A contact's links are stored as Outlook user properties:
' one property per contact type holding the record id, plus a database-id property that records
' which database the links belong to. The button handler checks that database id, requires a saved
' contact, asks before overwriting a link, runs a search and writes the chosen record's id back to
' the contact. Helpers map a ContactType to its property name, caption text, data id and id field,
' read a contact's e-mail and body through a safe-item wrapper, and split or join two-line
' addresses. Most helpers catch exceptions, show them in a message box and return an empty value
' instead of rethrowing.
Imports RalleRix
Imports LormeVio
Imports EvmeVio
Imports ValraTro

Partial Friend NotInheritable Class ContactCommon

#Region " Constants "

    ''' <summary>
    ''' Created on the first RTF member seen by GetMemberValue and then reused by every later call,
    ''' since the field is shared across all callers.
    ''' </summary>
    Private Shared rtfUtils As LormeVio.CUtils

#End Region

#Region " Associate Button Click "

    ''' <summary>
    ''' Links the contact to one record of the type named in the button's parameter. Each check that
    ''' fails ends the handler early; only a search that returns at least one row writes an id onto
    ''' the contact.
    ''' </summary>
    Public Shared Sub HandleAssociateButtonClick(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByVal contactItem As Microsoft.Office.Interop.Outlook.ContactItem)
        Dim selectedType As ContactType
        Dim dataObject As CDataObject
        Try
            If Not contactItem Is Nothing Then
                'decide which search we want to show
                If ctrl.Parameter <> "" Then
                    ' With an empty parameter, selectedType keeps the enum's zero value, and that
                    ' value is what the later lookups receive.
                    selectedType = CType(AddInCommon.ParameterValueFromButtonTag(ctrl.Parameter, True), ContactType)
                End If
                ' Different is returned only when the user keeps the other database's links. If
                ' the user agrees to clear them, the properties are already deleted, the result is
                ' NotExisting, and the association continues.
                If VerifyDifferentDatabaseId(selectedType, contactItem.UserProperties, Tordezo.Foundation.Instances.Application.Database.DatabaseID, True) = DatabaseCompare.Different Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            ' The link is made only on a contact with no pending edits; the message names the
            ' chosen type in singular form.
            If ((contactItem.Saved) = False) Then
                MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7296, Nothing), GetTextFromType(selectedType, False, False)), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle())
                Exit Sub
            End If

            ' An existing link of the same type is replaced only after the user answers Yes.
            If Not GetUserPropertyFromType(contactItem.UserProperties, selectedType) Is Nothing Then
                If MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7294, Nothing), GetTextFromType(selectedType, True, True)), MsgBoxStyle.Question + MsgBoxStyle.YesNo, AddInCommon.GetMessageTitle()) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            Dim section As ISection = Nothing
            ' section is read after the call, so ShowSearch must set it whenever it returns a data
            ' object.
            dataObject = ShowSearch(selectedType, Nothing, False, "", section)
            ' A Nothing result and an empty result set (EOF) both lead to the same not-found
            ' message, 7292.
            If Not dataObject Is Nothing Then
                If Not section.DataSet.EOF Then
                    ' The current row of the search section supplies the id that is written onto
                    ' the contact for selectedType.
                    SetObjectIdToContact(section.DataSet, contactItem, selectedType)
                    MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7293, Nothing), contactItem.FileAs), MsgBoxStyle.Information, AddInCommon.GetMessageTitle())
                Else
                    MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7292, Nothing), contactItem.FileAs), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle())
                End If
                ' The header data set is closed whether or not a row was found, but only when
                ' ShowSearch returned an object.
                dataObject.Sections.Header.DataSet.CloseObject()
            Else
                MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7292, Nothing), contactItem.FileAs), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle())
            End If
            ' Runs after every path that reaches here, including the not-found messages, so the
            ' contact's actions reflect its current links.
            RefreshActions(contactItem)

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Sub

#End Region

#Region " Helper Functions "

    ''' <summary>
    ''' Compares the contact's stored database id with currentDatabaseId. Equal gives Same, unequal
    ''' gives Different, and no stored id gives NotExisting. Example: stored "A", current "B",
    ''' showMessages True, user answers Yes; SupressAssociations deletes all link properties and
    ''' saves the contact, and the result becomes NotExisting. With showMessages False, a mismatch
    ''' always stays Different.
    ''' </summary>
    Public Shared Function VerifyDifferentDatabaseId(ByVal type As ContactType, ByVal userProperties As Microsoft.Office.Interop.Outlook.UserProperties, ByVal currentDatabaseId As String, ByVal showMessages As Boolean) As DatabaseCompare
        Dim dbIdProperty As Microsoft.Office.Interop.Outlook.UserProperty
        Try
            dbIdProperty = userProperties.Find("Tordezo.DbId")
            If Not dbIdProperty Is Nothing Then
                If CStr(dbIdProperty.Value) <> currentDatabaseId Then
                    VerifyDifferentDatabaseId = DatabaseCompare.Different
                    'different database id
                    'the contact is the same as an existing contact in another db
                    If showMessages Then
                        If MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7448, Nothing), MsgBoxStyle.Question + MsgBoxStyle.YesNo, AddInCommon.GetMessageTitle()) = MsgBoxResult.Yes Then
                            'supress associations
                            SupressAssociations(userProperties)
                            VerifyDifferentDatabaseId = DatabaseCompare.NotExisting
                        End If
                    End If
                Else
                    'same database id
                    'the contact is the same as an existing contact in this db
                    VerifyDifferentDatabaseId = DatabaseCompare.Same
                End If
            Else
                If Not GetUserPropertyFromType(userProperties, type) Is Nothing Then
                    'contact does not have this database id but has other id properties (from other db's)
                    VerifyDifferentDatabaseId = DatabaseCompare.NotExisting
                Else
                    'brand new contact
                    VerifyDifferentDatabaseId = DatabaseCompare.NotExisting
                End If
            End If
            ' The property found by Find is released once its value has been compared.
            AddInCommon.DisposeObject(dbIdProperty)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Function

    ''' <summary>
    ''' Picks the caption for a type. singular with lowercase gives the lowercase singular, singular
    ''' alone gives the singular, and anything else gives the plural, so lowercase without singular
    ''' still returns the plural. For the two contact types the lowercase form is made with ToLower
    ''' on the singular text rather than taken from its own entry. Unknown types give "".
    ''' </summary>
    Public Shared Function GetTextFromType(ByVal type As ContactType, ByVal singular As Boolean, ByVal lowercase As Boolean) As String
        Try
            Select Case type
                Case ContactType.Customer
                    If singular And lowercase Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(7385, Nothing)
                    ElseIf singular Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(1573, Nothing)
                    Else
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(2094, Nothing)
                    End If
                Case ContactType.Supplier
                    If singular And lowercase Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(7386, Nothing)
                    ElseIf singular Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(1781, Nothing)
                    Else
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(2095, Nothing)
                    End If
                Case ContactType.Employee
                    If singular And lowercase Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(7387, Nothing)
                    ElseIf singular Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(1782, Nothing)
                    Else
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(2212, Nothing)
                    End If
                Case ContactType.CustContact
                    If singular And lowercase Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(3898, Nothing).ToLower
                    ElseIf singular Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(3898, Nothing)
                    Else
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(13252, Nothing)
                    End If
                Case ContactType.SuppContact
                    If singular And lowercase Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(4299, Nothing).ToLower
                    ElseIf singular Then
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(4299, Nothing)
                    Else
                        Return Tordezo.Accounting.Foundation.Application.AppObject.GetText(13253, Nothing)
                    End If
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the user property that holds the link id for itemType, or Nothing when the contact
    ''' has none or the type is unknown. Callers treat a non-Nothing result as "already linked".
    ''' </summary>
    Public Shared Function GetUserPropertyFromType(ByVal contactUserProperties As Microsoft.Office.Interop.Outlook.UserProperties, ByVal itemType As ContactType) As Microsoft.Office.Interop.Outlook.UserProperty
        Try
            If itemType = ContactType.Customer Then
                'find in customer parameter
                Return contactUserProperties.Find(CustomerParameter)
            ElseIf itemType = ContactType.Supplier Then
                'find in supplier parameter
                Return contactUserProperties.Find(SupplierParameter)
            ElseIf itemType = ContactType.Employee Then
                'find in employee parameter
                Return contactUserProperties.Find(EmployeeParameter)
            ElseIf itemType = ContactType.CustContact Then
                'find in customer contact parameter
                Return contactUserProperties.Find(CustContactParameter)
            ElseIf itemType = ContactType.SuppContact Then
                'find in supplier contact parameter
                Return contactUserProperties.Find(SuppContactParameter)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when the contact has no database-id property or reading it fails.
    ''' </summary>
    Public Shared Function GetDatabaseIdFromContact(ByVal contactItem As Microsoft.Office.Interop.Outlook.ContactItem) As String
        GetDatabaseIdFromContact = ""
        Try
            Dim dbIdProperty As Microsoft.Office.Interop.Outlook.UserProperty
            dbIdProperty = contactItem.UserProperties.Find("Tordezo.DbId")
            If Not dbIdProperty Is Nothing Then
                GetDatabaseIdFromContact = CStr(dbIdProperty.Value)
            End If
            AddInCommon.DisposeObject(dbIdProperty)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Function

    ''' <summary>
    ''' Builds a collection of every type the contact is linked to, always in the order Customer,
    ''' Supplier, Employee, CustContact, SuppContact. The collection is empty when there are no
    ''' links, but the method returns Nothing on an error, so callers must handle both.
    ''' </summary>
    Public Shared Function GetTypesFromUserProperty(ByVal contactItem As Microsoft.Office.Interop.Outlook.ContactItem) As Collection
        Dim CList As New Collection
        Try
            'find in customer parameter
            If Not contactItem.UserProperties.Find(CustomerParameter) Is Nothing Then
                CList.Add(ContactType.Customer)
            End If
            'find in supplier parameter
            If Not contactItem.UserProperties.Find(SupplierParameter) Is Nothing Then
                CList.Add(ContactType.Supplier)
            End If
            'find in employee parameter
            If Not contactItem.UserProperties.Find(EmployeeParameter) Is Nothing Then
                CList.Add(ContactType.Employee)
            End If
            'find in customer contact parameter
            If Not contactItem.UserProperties.Find(CustContactParameter) Is Nothing Then
                CList.Add(ContactType.CustContact)
            End If
            'find in supplier contact parameter
            If Not contactItem.UserProperties.Find(SuppContactParameter) Is Nothing Then
                CList.Add(ContactType.SuppContact)
            End If
            Return CList
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The two contact types share the data id of their parent record: CustContact maps to the
    ''' customer data and SuppContact to the supplier data.
    ''' </summary>
    Public Shared Function GetDataIdFromType(ByVal itemType As ContactType) As String
        Try
            If itemType = ContactType.Customer Then
                Return Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_CUST
            ElseIf itemType = ContactType.Supplier Then
                Return Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_SUPP
            ElseIf itemType = ContactType.Employee Then
                Return Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_EMPL
            ElseIf itemType = ContactType.CustContact Then
                Return Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_CUST
            ElseIf itemType = ContactType.SuppContact Then
                Return Tordezo.Accounting.Foundation.Application.AppObject.Declares.DATA_SUPP
            Else
                Return ""
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the id field name for a type; both contact types share the plain "ID" field, and
    ''' unknown types give "".
    ''' </summary>
    Public Shared Function GetIdByType(ByVal type As ContactType) As String
        If type = ContactType.Customer Then
            Return "InCustId"
        ElseIf type = ContactType.Supplier Then
            Return "InSuppId"
        ElseIf type = ContactType.Employee Then
            Return "InEmplId"
        ElseIf type = ContactType.CustContact Or type = ContactType.SuppContact Then
            'no in equalivent for contacts
            Return "ID"
        Else
            'contact doesn't have an associated object
            Return ""
        End If
    End Function

    ''' <summary>
    ''' These are the same property names that GetUserPropertyFromType and SupressAssociations look
    ''' up and that GetContactById puts in its Find filter.
    ''' </summary>
    Public Shared Function GetParameterByType(ByVal type As ContactType) As String
        If type = ContactType.Customer Then
            Return ContactCommon.CustomerParameter
        ElseIf type = ContactType.Supplier Then
            Return ContactCommon.SupplierParameter
        ElseIf type = ContactType.Employee Then
            Return ContactCommon.EmployeeParameter
        ElseIf type = ContactType.CustContact Then
            Return ContactCommon.CustContactParameter
        ElseIf type = ContactType.SuppContact Then
            Return ContactCommon.SuppContactParameter
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' A missing member or a null value both give String.Empty. RTF content is converted to plain
    ''' text with the shared rtfUtils instance, and anything else is returned through CStr.
    ''' </summary>
    Public Shared Function GetMemberValue(ByVal member As IMember) As String
        If member Is Nothing Then
            Return String.Empty
        ElseIf member.Value.IsNull Then
            Return String.Empty
        ElseIf member.IsRTF Then
            If rtfUtils Is Nothing Then
                rtfUtils = New LormeVio.CUtils
            End If
            Return rtfUtils.ConvertRTF2Text(CStr(member.Value.CurrentValue))
        Else
            Return CStr(member.Value.CurrentValue)
        End If
    End Function

    ''' <summary>
    ''' Wraps the Outlook item in a safe contact and reads Email1 from it. An SMTP address is
    ''' returned as is, an EX address is read from a named property, and any other address type
    ''' gives "".
    ''' </summary>
    Public Shared Function GetSafeContactEmail(ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem) As String
        Try
            Dim safeContact As Redemption.SafeContactItem = New Redemption.SafeContactItem
            If safeContact Is Nothing = False Then
                safeContact.Item = contact
                If safeContact.Email1AddressType = "SMTP" Then
                    GetSafeContactEmail = safeContact.Email1Address
                ElseIf safeContact.Email1AddressType = "EX" Then
                    'regular exchange address
                    Dim fieldId As Long

                    ' The named property's id is resolved at run time from a property-set GUID and
                    ' an id, then combined with a constant by Or before it indexes Fields.
                    fieldId = safeContact.GetIDsFromNames("{00062004-0000-0000-C000-000000000046}", &H8084) Or &H1E&

                    GetSafeContactEmail = CStr(safeContact.Fields(CInt(fieldId)))
                Else
                    'unkown, return blank
                    GetSafeContactEmail = ""
                End If
            Else
                GetSafeContactEmail = ""
            End If
            ' The wrapper is released on the normal path once the value has been read.
            AddInCommon.DisposeObject(safeContact)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            GetSafeContactEmail = ""
        End Try
    End Function
    ''' <summary>
    ''' Reads the body through the safe wrapper; a body that is only a single vbCrLf is treated as
    ''' empty.
    ''' </summary>
    Public Shared Function GetSafeContactBody(ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem) As String
        Try
            Dim safeContact As Redemption.SafeContactItem = New Redemption.SafeContactItem
            If safeContact Is Nothing = False Then
                safeContact.Item = contact
                If safeContact.Body = vbCrLf Then
                    GetSafeContactBody = String.Empty
                Else
                    GetSafeContactBody = safeContact.Body
                End If
            Else
                GetSafeContactBody = ""
            End If
            AddInCommon.DisposeObject(safeContact)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            GetSafeContactBody = ""
        End Try
    End Function

#End Region

#Region " Associate "

    ''' <summary>
    ''' Searches the default Contacts folder for another contact whose link property for the type
    ''' equals idValue and whose database id is the current one. Example: type Customer and idValue
    ''' 42 give a filter of the form "[&lt;customer parameter&gt;] = 42 AND [DbId] = '&lt;current
    ''' id&gt;'". Returns Nothing when there is no match or the only match is the contact itself.
    ''' </summary>
    Private Shared Function GetContactById(ByVal type As ContactType, ByVal contactEntryId As String, ByVal idValue As Integer) As Microsoft.Office.Interop.Outlook.ContactItem
        Dim oNs As Microsoft.Office.Interop.Outlook.NameSpace = Nothing
        Dim oFolder As Microsoft.Office.Interop.Outlook.MAPIFolder = Nothing
        Dim oItem As Microsoft.Office.Interop.Outlook.ContactItem = Nothing

        Try
            'get the contactEntryId and find it in the contacts folder
            'this method handles results for any object
            'also handles resuls for any database
            oNs = AddIn.OutlookApplication.GetNamespace("MAPI")
            If Not oNs Is Nothing Then
                oFolder = oNs.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderContacts)
                If Not oFolder Is Nothing Then
                    'get the entry that their id is idValue
                    oItem = CType(oFolder.Items.Find("[" & GetParameterByType(type) & "] = " & CStr(idValue) & " AND [Tordezo.DbId] = '" & Tordezo.Foundation.Instances.Application.Database.DatabaseID & "'"), Microsoft.Office.Interop.Outlook.ContactItem)
                    'verify that it's not the current contact
                    If Not oItem Is Nothing Then
                        ' A match with the caller's own EntryID is dropped, so the result is
                        ' always a different contact.
                        If oItem.EntryID = contactEntryId Then
                            oItem = Nothing
                        End If
                    End If
                End If
                AddInCommon.DisposeObject(oFolder)
            End If
            AddInCommon.DisposeObject(oNs)
        Catch
            AddInCommon.DisposeObject(oNs)
            AddInCommon.DisposeObject(oFolder)
        End Try

        'done
        Return oItem
    End Function

#End Region

#Region " Address Functions "

    ''' <summary>
    ''' Joins two address lines with vbCrLf. Example: ("1 Main St", "") gives "1 Main St", and ("1
    ''' Main St", "Suite 2") gives "1 Main St" &amp; vbCrLf &amp; "Suite 2".
    ''' </summary>
    Public Shared Function GetFormatedAddress(ByVal address1 As String, ByVal address2 As String) As String
        If address2 = String.Empty Then
            Return address1
        Else
            Return address1 & vbCrLf & address2
        End If
    End Function
    ''' <summary>
    ''' Splits an address back into two lines on vbCr. Example: "1 Main St" &amp; vbCrLf &amp;
    ''' "Suite 2" splits into "1 Main St" and vbLf &amp; "Suite 2".
    ''' </summary>
    Private Shared Function GetUnformatedAddress(ByVal address As String) As String()
        Try
            If Not address Is Nothing Then
                GetUnformatedAddress = address.Split(vbCr)
                If GetUnformatedAddress.Length = 2 Then
                    ' The second part is cleaned of the leftover vbLf, and any remaining vbCr
                    ' becomes a space, which turns the example into "Suite 2".
                    GetUnformatedAddress.SetValue(Replace(Replace(CStr(GetUnformatedAddress.GetValue(1)), vbLf, String.Empty), vbCr, " "), 1)
                Else
                    ' A single-line address such as "1 Main St", or an empty string, yields one
                    ' part; this loop pads the array with String.Empty until it has two elements.
                    While GetUnformatedAddress.Length < 2
                        ReDim Preserve GetUnformatedAddress(GetUnformatedAddress.Length)
                        GetUnformatedAddress.SetValue(String.Empty, GetUnformatedAddress.Length - 1)
                    End While
                End If
            Else
                ' A Nothing address still returns two empty lines, so callers can index 0 and 1
                ' safely.
                Dim result(1) As String
                result(0) = String.Empty
                result(1) = String.Empty
                Return result
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Dim result(1) As String
            result(0) = String.Empty
            result(1) = String.Empty
            Return result
        End Try
    End Function

#End Region

#Region " Supress "

    ''' <summary>
    ''' Deletes each of the five link properties and the database-id property when present, leaving
    ''' the contact with no links to any database.
    ''' </summary>
    Private Shared Sub SupressAssociations(ByVal userProperties As Microsoft.Office.Interop.Outlook.UserProperties)
        Try
            Dim up As Microsoft.Office.Interop.Outlook.UserProperty

            up = userProperties.Find(CustomerParameter)
            If Not up Is Nothing Then
                up.Delete()
            End If

            up = userProperties.Find(SupplierParameter)
            If Not up Is Nothing Then
                up.Delete()
            End If

            up = userProperties.Find(EmployeeParameter)
            If Not up Is Nothing Then
                up.Delete()
            End If

            up = userProperties.Find(CustContactParameter)
            If Not up Is Nothing Then
                up.Delete()
            End If

            up = userProperties.Find(SuppContactParameter)
            If Not up Is Nothing Then
                up.Delete()
            End If

            up = userProperties.Find("Tordezo.DbId")
            If Not up Is Nothing Then
                up.Delete()
            End If

            'we have to save
            If TypeOf userProperties.Parent Is Microsoft.Office.Interop.Outlook.ContactItem Then
                Dim contactItem As Microsoft.Office.Interop.Outlook.ContactItem = CType(userProperties.Parent, Microsoft.Office.Interop.Outlook.ContactItem)
                If Not contactItem Is Nothing Then
                    contactItem.Save()
                    AddInCommon.DisposeObject(contactItem)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Sub

#End Region

End Class
