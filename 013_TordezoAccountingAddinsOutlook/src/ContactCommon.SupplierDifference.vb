' Compares a supplier record held in a data set with an Outlook contact, and checks whether the
' record identifier saved on a contact still matches an existing record. FindDifferenceSupplier
' reads each supplier field from the data set's section members and the matching contact property
' into two lists that grow in lockstep, then compares them position by position.
' SearchForIDInTordezo reads the identifier saved in the contact's user properties for the given
' contact type and queries for a matching row, handing child contact types to
' SearchForChildRecord. Both methods show exceptions in a message box instead of rethrowing, so
' callers then receive the return type's default value. Option Strict is off so that the element
' comparison can apply <> to Object values late-bound.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop.Outlook
Imports EvmeVio
Imports System.Collections
Imports System.ComponentModel

Partial Friend NotInheritable Class ContactCommon

#Region "Constants And Enumerations"

#End Region

#Region "Static Functions"

#Region "Contact Information Difference"

    ''' <summary>
    ''' Returns Different as soon as one supplier field disagrees with its contact counterpart, and
    ''' Same only when every paired value matches. The data set must expose the members named below
    ''' (Buyer, ContactTitle, Email, Name, Addr1 through Note, and Contact when the contact has a
    ''' company name); a missing member or a failed cast ends in the Catch block.
    ''' </summary>
    Private Shared Function FindDifferenceSupplier(ByVal dataSet As IDataSet, _
                                                   ByVal contact As ContactItem) As FindDifferenceResult

        ' Holds the contact number picked for Telephone1 and later for Telephone2; it stays empty
        ' when no candidate number qualifies, so the extension comparisons then work on an empty
        ' string.
        Dim telephone As String = ""
        Dim countryName As String = ""
        ' Both lists must receive exactly one entry per field in the same order, because the final
        ' loop pairs them purely by index; every branch below adds to both lists or to neither.
        Dim outlookList As ArrayList
        Dim tordezoList As ArrayList
        Dim index As Integer = 0
        Dim contactNote As String = ""

        Try
            tordezoList = New ArrayList()
            outlookList = New ArrayList()
            'Buyer field
            tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Buyer"), IMember).Value.CurrentValue))
            outlookList.Add(contact.ManagerName)
            'Contact Title
            tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ContactTitle"), IMember).Value.CurrentValue))
            outlookList.Add(contact.JobTitle)
            'E-mail
            tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Email"), IMember).Value.CurrentValue))
            outlookList.Add(GetSafeContactEmail(contact))
            ' A contact with a company name is treated as a person at the supplier: the supplier's
            ' Contact field is matched with the person's FullName and its Name with the company.
            ' Without a company name the contact itself stands for the supplier, so Name is
            ' compared with FullName and no Contact pair is added.
            If contact.CompanyName <> String.Empty Then
                'Contact Name
                tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Contact"), IMember).Value.CurrentValue))
                outlookList.Add(contact.FullName)
                'Name
                tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Name"), IMember).Value.CurrentValue))
                outlookList.Add(contact.CompanyName)
            Else
                'Name
                tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Name"), IMember).Value.CurrentValue))
                outlookList.Add(contact.FullName)
            End If

            ' Only the address Outlook marks as the mailing address is compared. For olNone the
            ' supplier's address fields are still read but are paired with empty strings, so any
            ' stored address then makes the record Different.
            Select Case contact.SelectedMailingAddress
                Case OlMailingAddress.olBusiness
                    'Address1
                    tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Addr1")))
                    ' The street is split by GetUnformatedAddress, and its first and second
                    ' elements are matched against Addr1 and Addr2; the helper is called once for
                    ' each element.
                    outlookList.Add(GetUnformatedAddress(contact.BusinessAddressStreet)(0))
                    'Address2
                    tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Addr2")))
                    outlookList.Add(GetUnformatedAddress(contact.BusinessAddressStreet)(1))
                    'City
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("City"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.BusinessAddressCity)
                    'Area
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Area"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.BusinessAddressState)
                    'Country
                    If Not (CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ExCountryId"), IMember).Value).IsNull Then
                        ' The country is stored as an identifier; its readable name comes from the
                        ' Description member of the linked sub-section's data set, taken as the
                        ' formatted value so it can be compared with the contact's country text.
                        countryName = CStr(CType(DirectCast(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ExCountryId"), IMember).SubSection(True).DataSet.Section.Members, IMembers).Item("Description"), IMember).Value.FormattedValue)
                    End If
                    ' Added even when it stayed empty, which keeps the two lists aligned.
                    tordezoList.Add(countryName)
                    outlookList.Add(contact.BusinessAddressCountry)
                    'Zip Code
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Zip"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.BusinessAddressPostalCode)
                Case OlMailingAddress.olHome
                    'Address1
                    tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Addr1")))
                    outlookList.Add(GetUnformatedAddress(contact.HomeAddressStreet)(0))
                    'Address2
                    tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Addr2")))
                    outlookList.Add(GetUnformatedAddress(contact.HomeAddressStreet)(1))
                    'City
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("City"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.HomeAddressCity)
                    'Area
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Area"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.HomeAddressState)
                    'Country
                    If Not (CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ExCountryId"), IMember).Value).IsNull Then
                        countryName = CStr(CType(DirectCast(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ExCountryId"), IMember).SubSection(True).DataSet.Section.Members, IMembers).Item("Description"), IMember).Value.FormattedValue)
                    End If
                    tordezoList.Add(countryName)
                    outlookList.Add(contact.HomeAddressCountry)
                    'Zip Code
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Zip"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.HomeAddressPostalCode)
                Case OlMailingAddress.olOther
                    'Address1
                    tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Addr1")))
                    outlookList.Add(GetUnformatedAddress(contact.OtherAddressStreet)(0))
                    'Address2
                    tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Addr2")))
                    outlookList.Add(GetUnformatedAddress(contact.OtherAddressStreet)(1))
                    'City
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("City"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.OtherAddressCity)
                    'Area
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Area"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.OtherAddressState)
                    'Country
                    If Not (CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ExCountryId"), IMember).Value).IsNull Then
                        countryName = CStr(CType(DirectCast(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ExCountryId"), IMember).SubSection(True).DataSet.Section.Members, IMembers).Item("Description"), IMember).Value.FormattedValue)
                    End If
                    tordezoList.Add(countryName)
                    outlookList.Add(contact.OtherAddressCountry)
                    'Zip Code
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Zip"), IMember).Value.CurrentValue))
                    outlookList.Add(contact.OtherAddressPostalCode)
                Case OlMailingAddress.olNone
                    'Address1
                    tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Addr1")))
                    outlookList.Add(String.Empty)
                    'Address2
                    tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Addr2")))
                    outlookList.Add(String.Empty)
                    'City
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("City"), IMember).Value.CurrentValue))
                    outlookList.Add(String.Empty)
                    'Area
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Area"), IMember).Value.CurrentValue))
                    outlookList.Add(String.Empty)
                    'Country
                    If Not (CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ExCountryId"), IMember).Value).IsNull Then
                        countryName = CStr(CType(DirectCast(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("ExCountryId"), IMember).SubSection(True).DataSet.Section.Members, IMembers).Item("Description"), IMember).Value.FormattedValue)
                    End If
                    tordezoList.Add(countryName)
                    outlookList.Add(String.Empty)
                    'Zip Code
                    tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Zip"), IMember).Value.CurrentValue))
                    outlookList.Add(String.Empty)
            End Select

            ' Telephone1 is paired with the first non-empty number in the order business, business
            ' 2, home, home 2, other. If all five are empty, no Telephone1 pair is added, so the
            ' stored Tel1 is not compared at all.
            If contact.BusinessTelephoneNumber <> String.Empty Then
                telephone = contact.BusinessTelephoneNumber
                'Telephone1
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue)))
                ' Both sides go through RemoveTextFromPhoneNumber, and the contact number also
                ' loses its extension first, because the extension is compared separately against
                ' TelExt1.
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            ElseIf contact.Business2TelephoneNumber <> String.Empty Then
                telephone = contact.Business2TelephoneNumber
                'Telephone1
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            ElseIf contact.HomeTelephoneNumber <> String.Empty Then
                telephone = contact.HomeTelephoneNumber
                'Telephone1
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            ElseIf contact.Home2TelephoneNumber <> String.Empty Then
                telephone = contact.Home2TelephoneNumber
                'Telephone1
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            ElseIf contact.OtherTelephoneNumber <> String.Empty Then
                telephone = contact.OtherTelephoneNumber
                'Telephone1
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            End If

            'Tele Ext1
            tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("TelExt1"), IMember).Value.CurrentValue))
            ' The extension comes from the number chosen for Telephone1; when none was chosen, it
            ' is taken from an empty string. Only the contact side goes through
            ' RemoveTextFromPhoneNumber here.
            outlookList.Add(RemoveTextFromPhoneNumber(GetPhoneExtension(telephone)))

            ' Cleared so that Telephone2 and TelExt2 start from no number when none of the
            ' candidates below qualifies.
            telephone = String.Empty
            ' Telephone2 takes the first non-empty number, in the same order as Telephone1, whose
            ' extension-stripped form differs from the raw stored Tel1 value, which passes over
            ' the number already standing for Telephone1. Example: if Tel1 equals the business
            ' number without its extension, the business number is skipped and Business 2 is tried
            ' next. VB's And evaluates both operands, so the Tel1 lookup runs even when the number
            ' is empty.
            If Not contact.BusinessTelephoneNumber = String.Empty And _
               Not CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue) = RemovePhoneExtension(contact.BusinessTelephoneNumber) Then
                telephone = contact.BusinessTelephoneNumber
                'Telephone2
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel2"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            ElseIf Not contact.Business2TelephoneNumber = String.Empty And _
                   Not CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue) = RemovePhoneExtension(contact.Business2TelephoneNumber) Then
                telephone = contact.Business2TelephoneNumber
                'Telephone2
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel2"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            ElseIf Not contact.HomeTelephoneNumber = String.Empty And _
                   Not CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue) = RemovePhoneExtension(contact.HomeTelephoneNumber) Then
                telephone = contact.HomeTelephoneNumber
                'Telephone2
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel2"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            ElseIf Not contact.Home2TelephoneNumber = String.Empty And _
                   Not CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue) = RemovePhoneExtension(contact.Home2TelephoneNumber) Then
                telephone = contact.Home2TelephoneNumber
                'Telephone2
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel2"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            ElseIf Not contact.OtherTelephoneNumber = String.Empty And _
                   Not CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel1"), IMember).Value.CurrentValue) = RemovePhoneExtension(contact.OtherTelephoneNumber) Then
                telephone = contact.OtherTelephoneNumber
                'Telephone2
                tordezoList.Add(RemoveTextFromPhoneNumber(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Tel2"), IMember).Value.CurrentValue)))
                outlookList.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(telephone)))
            End If

            'Tele Ext2
            tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("TelExt2"), IMember).Value.CurrentValue))
            ' Taken from the number picked for Telephone2, or from an empty string if none was
            ' picked; unlike TelExt1, the result is not passed through RemoveTextFromPhoneNumber.
            outlookList.Add(GetPhoneExtension(telephone))

            ' Fax uses the first non-empty number among business, home and other fax, with its
            ' extension removed; if none is set, no Fax pair is added and the stored Fax is not
            ' checked.
            If contact.BusinessFaxNumber <> String.Empty Then
                'Fax
                tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Fax"), IMember).Value.CurrentValue))
                outlookList.Add(RemovePhoneExtension(contact.BusinessFaxNumber))
            ElseIf contact.HomeFaxNumber <> String.Empty Then
                'Fax
                tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Fax"), IMember).Value.CurrentValue))
                outlookList.Add(RemovePhoneExtension(contact.HomeFaxNumber))
            ElseIf contact.OtherFaxNumber <> String.Empty Then
                'Fax
                tordezoList.Add(CStr(CType(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Fax"), IMember).Value.CurrentValue))
                outlookList.Add(RemovePhoneExtension(contact.OtherFaxNumber))
            End If

            'Note
            tordezoList.Add(GetMemberValue(DirectCast(DirectCast(dataSet, IDataSet).Section.Members, IMembers).Item("Note")))
            ' The body is read through GetSafeContactBody, and trailing carriage returns and line
            ' feeds are trimmed before comparison, so trailing line breaks alone do not make the
            ' record Different.
            contactNote = GetSafeContactBody(contact)
            If contactNote <> String.Empty Then
                outlookList.Add(contactNote.TrimEnd(vbCrLf.ToCharArray()))
            Else
                outlookList.Add(String.Empty)
            End If

            ' Both lists have the same count by construction, so indexing outlookList over
            ' tordezoList's range stays in bounds.
            For index = 0 To tordezoList.Count - 1
                ' The items are typed as Object, so <> is resolved late-bound under Option Strict
                ' Off; values are compared as read, with no trimming here.
                If tordezoList.Item(index) <> outlookList.Item(index) Then
                    Return FindDifferenceResult.Different
                End If
            Next
            Return FindDifferenceResult.Same

        Catch ex As Exception
            ' After the message the function ends without a Return, so the caller gets the zero
            ' value of FindDifferenceResult.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Function

#End Region

#Region "Search Id"

    ''' <summary>
    ''' Returns True only when the identifier saved on the contact for the given type matches an
    ''' existing record. valueId is used only for the customer-contact and supplier-contact types,
    ''' which are delegated to SearchForChildRecord. Any other type, a missing user property, no
    ''' matching row or an exception ends in False, the Boolean default.
    ''' </summary>
    Private Shared Function SearchForIDInTordezo(ByVal userProperties As UserProperties, ByVal type As ContactType, Optional ByVal valueId As String = "") As Boolean
        Dim idProperty As UserProperty = Nothing

        Try
            ' Customer, supplier and employee contacts each keep their record identifier in a
            ' differently named user property; any other type leaves idProperty as Nothing.
            Select Case type
                Case ContactType.Customer
                    idProperty = userProperties.Find(CustomerParameter)
                Case ContactType.Supplier
                    idProperty = userProperties.Find(SupplierParameter)
                Case ContactType.Employee
                    idProperty = userProperties.Find(EmployeeParameter)
                Case ContactType.CustContact, ContactType.SuppContact
                    Return SearchForChildRecord(userProperties, type, valueId)
            End Select

            If Not idProperty Is Nothing Then
                ' The filter is built from the type's identifier field, an equals sign and the
                ' stored value, and the query is opened read-only; a result that is not at EOF
                ' means at least one matching record exists.
                If Not SearchForExistingRecord(GetDataIdFromType(type), GetIdByType(type) & "=" & CStr(idProperty.Value), OpenModeEnum.omReadOnly).EOF Then
                    Return True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        Finally
            ' Runs on every exit, including the early Return for child types, where idProperty is
            ' still Nothing.
            AddInCommon.DisposeObject(idProperty)
        End Try
    End Function

#End Region

#End Region

End Class
