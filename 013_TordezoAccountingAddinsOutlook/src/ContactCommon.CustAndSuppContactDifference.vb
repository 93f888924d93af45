Partial Friend NotInheritable Class ContactCommon

#Region "Find Difference Functions"

    ''' <summary>
    ''' Builds two parallel lists, one from the accounting data and one from the email-client
    ''' contact, and reports Different at the first index where they disagree. Every value added
    ''' to one list must be matched by a value added to the other in the same step, or later
    ''' fields are compared against the wrong ones.
    ''' </summary>
    Private Shared Function FindDifferenceCustAndSuppContact(ByVal dataSet As EvmeVio.IDataSet, ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem) As FindDifferenceResult
        ' Holds the email-client side of each compared pair. Its entry at index i is checked
        ' against the entry at the same index of dbContactValues in the final loop, so both lists
        ' must grow in step.
        Dim contactValues As ArrayList
        ' Holds the raw number picked as the Tel1 candidate, and later the Tel2 candidate.
        ' GetPhoneExtension reads it for TelExt1 and TelExt2, so it stays an empty string when no
        ' candidate was picked.
        Dim phone As String = ""
        Dim dbContactValues As ArrayList
        ' Stays an empty string when ExCountryId is null, so an unset country in the accounting
        ' data is compared as empty text against the contact's country.
        Dim dbCitizenship As String = ""
        Dim i As Integer = 0

        ' Any exception thrown while reading either side, including a failed CDate conversion,
        ' leaves the comparison unfinished and goes to the Catch block.
        Try
            ' Both lists are created anew on each call, so no values carry over between
            ' comparisons.
            dbContactValues = New ArrayList()
            contactValues = New ArrayList()

            ' contactId
            dbContactValues.Add(CStr(CType(dataSet.Section.Members("ContactId").Value, EvmeVio._IValue).CurrentValue))
            ' The ContactId member is matched against the contact's FullName, not against any
            ' email-client identifier.
            contactValues.Add(contact.FullName)

            ' web
            dbContactValues.Add(CStr(CType(dataSet.Section.Members("Web").Value, EvmeVio._IValue).CurrentValue))
            ' The web page is compared as read from each side, with no cleanup applied to either
            ' value.
            contactValues.Add(contact.WebPage)

            ' email
            dbContactValues.Add(CStr(CType(dataSet.Section.Members("Email").Value, EvmeVio._IValue).CurrentValue))
            ' The contact's email is taken through GetSafeContactEmail rather than from a contact
            ' property.
            contactValues.Add(GetSafeContactEmail(contact))

            ' contactTitle
            dbContactValues.Add(CStr(CType(dataSet.Section.Members("ContactTitle").Value, EvmeVio._IValue).CurrentValue))
            contactValues.Add(contact.JobTitle)

            ' 'BirthDate'
            If CStr(CType(dataSet.Section.Members("BirthDate").Value, EvmeVio._IValue).CurrentValue) <> "" Then
                ' CDate is reached only after the string form has been checked as non-empty, so an
                ' empty stored birth date never gets converted. A stored date becomes a Date
                ' entry, to be compared with contact.Birthday.
                dbContactValues.Add(CDate(CType(dataSet.Section.Members("BirthDate").Value, EvmeVio._IValue).CurrentValue))
            Else
                ' The Nothing entry keeps the lists aligned when no birth date is stored. It
                ' matches the Nothing added below for an unset contact birthday, so a birthday
                ' missing on both sides lines up.
                dbContactValues.Add(Nothing)
            End If

            ' Outlook reports an unset Birthday as 1/1/4501, so that date is treated the same
            ' as no birthday.
            If CDate(CStr(contact.Birthday)) <> #1/1/4501# Then
                ' The contact's Birthday is added as read, so a set birthday is compared as a date
                ' against the converted stored date.
                contactValues.Add(contact.Birthday)
            Else
                ' Nothing is added here to pair with the entry added on the accounting side,
                ' whether that entry is a date or Nothing.
                contactValues.Add(Nothing)
            End If

            ' Address
            Select Case contact.SelectedMailingAddress
                ' Only the address the contact has selected for mailing is compared; the other
                ' two address blocks are ignored.
                Case Microsoft.Office.Interop.Outlook.OlMailingAddress.olBusiness ' Business Address
                    ' 'Addr1'
                    dbContactValues.Add(GetMemberValue(dataSet.Section.Members("Addr1")))
                    ' The street text is split into two lines so the first and second parts
                    ' line up with Addr1 and Addr2.
                    contactValues.Add(GetUnformatedAddress(contact.BusinessAddressStreet)(0))
                    ' 'Addr2'
                    dbContactValues.Add(GetMemberValue(dataSet.Section.Members("Addr2")))
                    ' The same street text goes through GetUnformatedAddress a second time, and
                    ' its second part is taken for Addr2.
                    contactValues.Add(GetUnformatedAddress(contact.BusinessAddressStreet)(1))
                    ' 'City'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("City").Value, EvmeVio._IValue).CurrentValue))
                    ' City is matched against the business city, and on the next pair Area is
                    ' matched against the business state.
                    contactValues.Add(contact.BusinessAddressCity)
                    ' 'Area'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("Area").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(contact.BusinessAddressState)
                    ' 'Country'
                    If Not CType(dataSet.Section.Members("ExCountryId").Value, EvmeVio._IValue).IsNull Then
                        ' The country is compared by the Description of the ExCountryId
                        ' sub-record, read as its FormattedValue. This makes the comparison text
                        ' against the contact's country text, not an id.
                        dbCitizenship = CType(CType(dataSet.Section.Members("ExCountryId").SubSection(True).DataSet.Section.Members("Description").Value, EvmeVio._IValue).FormattedValue, String)
                    End If

                    ' The country pair is added even when ExCountryId is null; in that case an
                    ' empty string stands for the stored country.
                    dbContactValues.Add(dbCitizenship)
                    contactValues.Add(contact.BusinessAddressCountry)
                    ' 'Zip'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("Zip").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(contact.BusinessAddressPostalCode)
                ' The home branch adds the same six pairs, in the same order, from the Home*
                ' properties. Only one branch of this Select runs, so each branch keeps its own
                ' adds paired.
                Case Microsoft.Office.Interop.Outlook.OlMailingAddress.olHome ' Home Address
                    ' 'Addr1'
                    dbContactValues.Add(GetMemberValue(dataSet.Section.Members("Addr1")))
                    ' The home street is split the same way as the business street, part 0 for
                    ' Addr1 and part 1 for Addr2.
                    contactValues.Add(GetUnformatedAddress(contact.HomeAddressStreet)(0))
                    ' 'Addr2'
                    dbContactValues.Add(GetMemberValue(dataSet.Section.Members("Addr2")))
                    contactValues.Add(GetUnformatedAddress(contact.HomeAddressStreet)(1))
                    ' 'City'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("City").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(contact.HomeAddressCity)
                    ' 'Area'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("Area").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(contact.HomeAddressState)
                    ' 'Country'
                    If Not CType(dataSet.Section.Members("ExCountryId").Value, EvmeVio._IValue).IsNull Then
                        dbCitizenship = CType(CType(dataSet.Section.Members("ExCountryId").SubSection(True).DataSet.Section.Members("Description").Value, EvmeVio._IValue).FormattedValue, String)
                    End If

                    dbContactValues.Add(dbCitizenship)
                    contactValues.Add(contact.HomeAddressCountry)
                    ' 'Zip'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("Zip").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(contact.HomeAddressPostalCode)
                ' The other-address branch mirrors the business and home branches using the Other*
                ' properties.
                Case Microsoft.Office.Interop.Outlook.OlMailingAddress.olOther ' Other Address
                    ' 'Addr1'
                    dbContactValues.Add(GetMemberValue(dataSet.Section.Members("Addr1")))
                    contactValues.Add(GetUnformatedAddress(contact.OtherAddressStreet)(0))
                    ' 'Addr2'
                    dbContactValues.Add(GetMemberValue(dataSet.Section.Members("Addr2")))
                    contactValues.Add(GetUnformatedAddress(contact.OtherAddressStreet)(1))
                    ' 'City'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("City").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(contact.OtherAddressCity)
                    ' 'Area'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("Area").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(contact.OtherAddressState)
                    ' 'Country'
                    If Not CType(dataSet.Section.Members("ExCountryId").Value, EvmeVio._IValue).IsNull Then
                        dbCitizenship = CType(CType(dataSet.Section.Members("ExCountryId").SubSection(True).DataSet.Section.Members("Description").Value, EvmeVio._IValue).FormattedValue, String)
                    End If

                    dbContactValues.Add(dbCitizenship)
                    contactValues.Add(contact.OtherAddressCountry)
                    ' 'Zip'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("Zip").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(contact.OtherAddressPostalCode)
                ' With no mailing address selected, the contact side is all empty strings, so
                ' any stored address part counts as a difference.
                Case Microsoft.Office.Interop.Outlook.OlMailingAddress.olNone ' empty address
                    ' 'Addr1'
                    dbContactValues.Add(GetMemberValue(dataSet.Section.Members("Addr1")))
                    ' Each address pair in this branch has an empty string on the contact side, so
                    ' any stored Addr1, Addr2, City, Area, country or Zip text makes the result
                    ' Different.
                    contactValues.Add(String.Empty)
                    ' 'Addr2'
                    dbContactValues.Add(GetMemberValue(dataSet.Section.Members("Addr2")))
                    contactValues.Add(String.Empty)
                    ' 'City'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("City").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(String.Empty)
                    ' 'Area'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("Area").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(String.Empty)
                    ' 'Country'
                    If Not CType(dataSet.Section.Members("ExCountryId").Value, EvmeVio._IValue).IsNull Then
                        dbCitizenship = CType(CType(dataSet.Section.Members("ExCountryId").SubSection(True).DataSet.Section.Members("Description").Value, EvmeVio._IValue).FormattedValue, String)
                    End If

                    dbContactValues.Add(dbCitizenship)
                    contactValues.Add(String.Empty)
                    ' 'Zip'
                    dbContactValues.Add(CStr(CType(dataSet.Section.Members("Zip").Value, EvmeVio._IValue).CurrentValue))
                    contactValues.Add(String.Empty)
            End Select

            ' check dbPhone1 aganist outlook fields
            If contact.BusinessTelephoneNumber <> String.Empty Then
                ' Tel1 takes the first non-empty number in the order Business, Business2, Home,
                ' Home2, Other. Both sides go through RemoveTextFromPhoneNumber, so the same
                ' cleanup applies to each. If all five numbers are empty, neither list gets a Tel1
                ' pair and the lists stay aligned.
                phone = contact.BusinessTelephoneNumber
                dbContactValues.Add(RemoveTextFromPhoneNumber(CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue)))
                ' The extension is removed here because it is compared on its own as TelExt1
                ' below.
                contactValues.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(phone)))
            ElseIf contact.Business2TelephoneNumber <> String.Empty Then
                ' Business2 is used only when the business number is empty; each later branch
                ' likewise runs only when every earlier number is empty.
                phone = contact.Business2TelephoneNumber
                dbContactValues.Add(RemoveTextFromPhoneNumber(CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue)))
                contactValues.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(phone)))
            ElseIf contact.HomeTelephoneNumber <> String.Empty Then
                phone = contact.HomeTelephoneNumber
                dbContactValues.Add(RemoveTextFromPhoneNumber(CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue)))
                contactValues.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(phone)))
            ElseIf contact.Home2TelephoneNumber <> String.Empty Then
                phone = contact.Home2TelephoneNumber
                dbContactValues.Add(RemoveTextFromPhoneNumber(CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue)))
                contactValues.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(phone)))
            ElseIf contact.OtherTelephoneNumber <> String.Empty Then
                phone = contact.OtherTelephoneNumber
                dbContactValues.Add(RemoveTextFromPhoneNumber(CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue)))
                contactValues.Add(RemoveTextFromPhoneNumber(RemovePhoneExtension(phone)))
            End If

            ' 'TelExt1'
            dbContactValues.Add(CStr(CType(dataSet.Section.Members("TelExt1").Value, EvmeVio._IValue).CurrentValue))
            ' The extension comes from whichever number was picked for Tel1, or from an empty
            ' string if none was.
            contactValues.Add(GetPhoneExtension(phone))
            ' Cleared so that TelExt2 reads only the number picked for Tel2, or nothing if no
            ' Tel2 candidate is found.
            phone = String.Empty

            ' check dbPhone2 aganist outlook fields
            If contact.BusinessTelephoneNumber <> String.Empty And CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue) <> RemovePhoneExtension(contact.BusinessTelephoneNumber) Then
                ' Tel2 takes the first non-empty number whose extension-stripped text differs from
                ' the stored Tel1. For example, if the business number minus its extension equals
                ' the stored Tel1, it is skipped and Business2 is tried next. Because And is used,
                ' both sides of each test are evaluated, and RemovePhoneExtension runs even on
                ' empty numbers. If no number qualifies, no Tel2 pair is added.
                phone = contact.BusinessTelephoneNumber
                ' Unlike Tel1, the stored Tel2 and the contact number are compared without
                ' RemoveTextFromPhoneNumber; only the extension is stripped from the contact side.
                dbContactValues.Add(CStr(CType(dataSet.Section.Members("Tel2").Value, EvmeVio._IValue).CurrentValue))
                contactValues.Add(RemovePhoneExtension(phone))
            ElseIf contact.Business2TelephoneNumber <> String.Empty And CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue) <> RemovePhoneExtension(contact.Business2TelephoneNumber) Then
                phone = contact.Business2TelephoneNumber
                dbContactValues.Add(CStr(CType(dataSet.Section.Members("Tel2").Value, EvmeVio._IValue).CurrentValue))
                contactValues.Add(RemovePhoneExtension(phone))
            ElseIf contact.HomeTelephoneNumber <> String.Empty And CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue) <> RemovePhoneExtension(contact.HomeTelephoneNumber) Then
                phone = contact.HomeTelephoneNumber
                dbContactValues.Add(CStr(CType(dataSet.Section.Members("Tel2").Value, EvmeVio._IValue).CurrentValue))
                contactValues.Add(RemovePhoneExtension(phone))
            ElseIf contact.Home2TelephoneNumber <> String.Empty And CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue) <> RemovePhoneExtension(contact.Home2TelephoneNumber) Then
                ' This branch adds no pair. It compares the stored Tel2 with Home2 directly and
                ' returns Different at once on a mismatch. On a match nothing is added, but phone
                ' is still set, so TelExt2 below reads Home2's extension.
                phone = contact.Home2TelephoneNumber

                If CStr(CType(dataSet.Section.Members("Tel2").Value, EvmeVio._IValue).CurrentValue) <> RemovePhoneExtension(contact.Home2TelephoneNumber) Then
                    ' This return happens before the final loop, so pairs gathered earlier are
                    ' never compared when this mismatch is found.
                    Return FindDifferenceResult.Different
                End If

            ElseIf contact.OtherTelephoneNumber <> String.Empty And CStr(CType(dataSet.Section.Members("Tel1").Value, EvmeVio._IValue).CurrentValue) <> RemovePhoneExtension(contact.OtherTelephoneNumber) Then
                phone = contact.OtherTelephoneNumber
                dbContactValues.Add(CStr(CType(dataSet.Section.Members("Tel2").Value, EvmeVio._IValue).CurrentValue))
                contactValues.Add(RemovePhoneExtension(phone))
            End If

            ' 'TelExt2'
            dbContactValues.Add(CStr(CType(dataSet.Section.Members("TelExt2").Value, EvmeVio._IValue).CurrentValue))
            ' The TelExt2 pair is always added. When no Tel2 candidate was picked, phone is empty
            ' and the stored TelExt2 is compared against the extension of an empty string.
            contactValues.Add(GetPhoneExtension(phone))

            ' 'Fax'
            If contact.BusinessFaxNumber <> String.Empty Then
                ' Fax takes the first non-empty number among business, home and other fax. The
                ' contact side has its extension stripped, while the stored Fax is used as read.
                ' If all three are empty, no pair is added and the stored Fax is not compared.
                dbContactValues.Add(CStr(CType(dataSet.Section.Members("Fax").Value, EvmeVio._IValue).CurrentValue))
                contactValues.Add(RemovePhoneExtension(contact.BusinessFaxNumber))
            ElseIf contact.HomeFaxNumber <> String.Empty Then
                dbContactValues.Add(CStr(CType(dataSet.Section.Members("Fax").Value, EvmeVio._IValue).CurrentValue))
                contactValues.Add(RemovePhoneExtension(contact.HomeFaxNumber))
            ElseIf contact.OtherFaxNumber <> String.Empty Then
                dbContactValues.Add(CStr(CType(dataSet.Section.Members("Fax").Value, EvmeVio._IValue).CurrentValue))
                contactValues.Add(RemovePhoneExtension(contact.OtherFaxNumber))
            End If

            ' compare arrayLists
            For i = 0 To dbContactValues.Count - 1
                ' The loop runs over the accounting list's count; every add above is paired, so
                ' the contact list has the same count. The entries are Objects, so strings, dates
                ' and Nothing are compared late-bound with <>.
                If dbContactValues(i) <> contactValues(i) Then
                    ' The first mismatching pair ends the comparison, and later pairs are not
                    ' checked.
                    Return FindDifferenceResult.Different
                End If
            Next

            ' Same is returned only after every pair has matched, and only when the Home2 branch
            ' for Tel2 did not return early.
            Return FindDifferenceResult.Same

        Catch excep As Exception
            ' After the message is shown, the function ends without an explicit Return. The
            ' caller therefore gets the default value of FindDifferenceResult, not Same or
            ' Different.
            MsgBox(excep.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Function

#End Region

End Class
