' Decides whether a customer record in an accounting data set still matches an Outlook contact.
' Pairs of values are added in lockstep to two ArrayLists, the data set's value to one and the
' contact's to the other, so index i in both lists always names the same field. Address pairs come
' from whichever address the contact marks as its mailing address, and phone and fax pairs from
' the first Outlook numbers that are filled in. The lists are then compared pair by pair, and the
' first mismatch ends the comparison.
Imports EvmeVio
Imports OutlookInterop = Microsoft.Office.Interop.Outlook

Partial Friend NotInheritable Class ContactCommon

#Region " Public and Internal methods "

#End Region

#Region " Private Methods "

#Region " Convert To Outlook Contact Methods "

#Region " FindDifference Methods "

    ''' <summary>
    ''' Returns Different as soon as one pair of values disagrees, and Same only when every pair
    ''' agrees. Any exception is caught and shown in a message box. No Return runs on that path, so
    ''' the caller gets the default value of FindDifferenceResult.
    ''' </summary>
    Private Shared Function FindDifferenceCustomer(ByVal dataSet As IDataSet, _
                ByVal contact As OutlookInterop.ContactItem) As FindDifferenceResult

        ' Holds the raw Outlook phone number chosen for Tel1 and later for Tel2, so that its
        ' extension can be compared with TelExt1 or TelExt2.
        Dim tc As String = ""
        ' Stays empty when the record has no ExCountryId, so an empty country on the data set side
        ' is compared with the contact's country.
        Dim country As String = ""

        Dim count As Integer = 0
        Dim outlookContactBody As String = ""


        Try

            ' Collection of values we want to check
            Dim dataSetArray As New ArrayList
            ' Collection of values we take from outlook
            Dim contactArray As New ArrayList

            ' The customer id is matched against the contact's NickName field. Every Add to one
            ' list is followed by exactly one Add to the other, and any new field must keep that
            ' pairing.
            dataSetArray.Add(CStr(CType(dataSet.Section.Members("CustId").Value, IValue).CurrentValue))
            contactArray.Add(contact.NickName)
            dataSetArray.Add(CStr(CType(dataSet.Section.Members("Web").Value, IValue).CurrentValue))
            contactArray.Add(contact.WebPage)
            dataSetArray.Add(CStr(CType(dataSet.Section.Members("ContactTitle").Value, IValue).CurrentValue))
            contactArray.Add(contact.JobTitle)
            dataSetArray.Add(CStr(CType(dataSet.Section.Members("Email").Value, IValue).CurrentValue))
            contactArray.Add(GetSafeContactEmail(contact))
            ' With a company name, the data set's contact person is compared with FullName and its
            ' Name with CompanyName. Without one, Name is compared with FullName. For example,
            ' CompanyName "Acme" and FullName "Ann Lee" give the pairs contact/"Ann Lee" and
            ' Name/"Acme".
            If contact.CompanyName <> String.Empty Then
                dataSetArray.Add(CStr(CType(dataSet.Section.Members("contact").Value, IValue).CurrentValue))
                contactArray.Add(contact.FullName)
                dataSetArray.Add(CStr(CType(dataSet.Section.Members("Name").Value, IValue).CurrentValue))
                contactArray.Add(contact.CompanyName)
            Else
                dataSetArray.Add(CStr(CType(dataSet.Section.Members("Name").Value, IValue).CurrentValue))
                contactArray.Add(contact.FullName)
            End If

            ' The chosen address type decides which group of Outlook address properties is read.
            ' The data set side is read from the same members in every case.
            Dim otlkMailingAddress As OutlookInterop.OlMailingAddress = contact.SelectedMailingAddress
            Select Case otlkMailingAddress
                Case OutlookInterop.OlMailingAddress.olBusiness
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Addr1")))
                    ' The street is split by GetUnformatedAddress, and items 0 and 1 are taken as
                    ' Addr1 and Addr2. The result must therefore hold at least two items. The
                    ' split is done separately for each line.
                    contactArray.Add(GetUnformatedAddress(contact.BusinessAddressStreet)(0))
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Addr2")))
                    contactArray.Add(GetUnformatedAddress(contact.BusinessAddressStreet)(1))
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("City")))
                    contactArray.Add(contact.BusinessAddressCity)
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Area")))
                    contactArray.Add(contact.BusinessAddressState)
                    ' The country text is not stored on the record itself. It is read from the
                    ' Description member of the ExCountryId sub-section, using its formatted
                    ' value.
                    If Not CType(dataSet.Section.Members("ExCountryId").Value, IValue).IsNull Then
                        country = CType(CType(dataSet.Section.Members( _
                            "ExCountryId"), ISection).SubSection(True).DataSet. _
                            Section.Members("Description").Value, IValue).FormattedValue
                    End If
                    dataSetArray.Add(country)
                    contactArray.Add(contact.BusinessAddressCountry)
                    ' In this branch Zip is added without CStr, unlike the other three address
                    ' branches.
                    dataSetArray.Add(CType(dataSet.Section.Members("Zip").Value, IValue).CurrentValue)
                    contactArray.Add(contact.BusinessAddressPostalCode)
                Case OutlookInterop.OlMailingAddress.olHome
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Addr1")))
                    contactArray.Add(GetUnformatedAddress(contact.HomeAddressStreet)(0))
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Addr2")))
                    contactArray.Add(GetUnformatedAddress(contact.HomeAddressStreet)(1))
                    dataSetArray.Add(CStr(CType(dataSet.Section.Members("City").Value, IValue).CurrentValue))
                    contactArray.Add(contact.HomeAddressCity)
                    dataSetArray.Add(CStr(CType(dataSet.Section.Members("Area").Value, IValue).CurrentValue))
                    contactArray.Add(contact.HomeAddressState)
                    If Not CType(dataSet.Section.Members("ExCountryId").Value, IValue).IsNull Then
                        country = CType(CType(dataSet.Section.Members( _
                            "ExCountryId"), ISection).SubSection(True).DataSet. _
                            Section.Members("Description").Value, IValue).FormattedValue
                    End If
                    dataSetArray.Add(country)
                    contactArray.Add(contact.HomeAddressCountry)
                    dataSetArray.Add(CStr(CType(dataSet.Section.Members("Zip").Value, IValue).CurrentValue))
                    contactArray.Add(contact.HomeAddressPostalCode)
                Case OutlookInterop.OlMailingAddress.olOther
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Addr1")))
                    contactArray.Add(GetUnformatedAddress(contact.OtherAddressStreet)(0))
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Addr2")))
                    contactArray.Add(GetUnformatedAddress(contact.OtherAddressStreet)(1))
                    dataSetArray.Add(CStr(CType(dataSet.Section.Members("City").Value, IValue).CurrentValue))
                    contactArray.Add(contact.OtherAddressCity)
                    dataSetArray.Add(CStr(CType(dataSet.Section.Members("Area").Value, IValue).CurrentValue))
                    contactArray.Add(contact.OtherAddressState)
                    If Not CType(dataSet.Section.Members("ExCountryId").Value, IValue).IsNull Then
                        country = CType(CType(dataSet.Section.Members( _
                            "ExCountryId"), ISection).SubSection(True).DataSet. _
                            Section.Members("Description").Value, IValue).FormattedValue
                    End If
                    dataSetArray.Add(country)
                    contactArray.Add(contact.OtherAddressCountry)
                    dataSetArray.Add(CStr(CType(dataSet.Section.Members("Zip").Value, IValue).CurrentValue))
                    contactArray.Add(contact.OtherAddressPostalCode)
                ' With no mailing address selected, the data set's address fields are compared
                ' with empty strings. This keeps the two lists aligned and reports a difference
                ' whenever the record has any address data.
                Case OutlookInterop.OlMailingAddress.olNone
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Addr1")))
                    contactArray.Add(String.Empty)
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Addr2")))
                    contactArray.Add(String.Empty)
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("City")))
                    contactArray.Add(String.Empty)
                    dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Area")))
                    contactArray.Add(String.Empty)
                    If Not CType(dataSet.Section.Members("ExCountryId").Value, IValue).IsNull Then
                        country = CType(CType(dataSet.Section.Members( _
                            "ExCountryId"), ISection).SubSection(True).DataSet. _
                            Section.Members("Description").Value, IValue).FormattedValue
                    End If
                    dataSetArray.Add(country)
                    contactArray.Add(String.Empty)
                    dataSetArray.Add(CStr(CType(dataSet.Section.Members("Zip").Value, IValue).CurrentValue))
                    contactArray.Add(String.Empty)
            End Select

            ' Tel1 is compared with the first non-empty number in the order Business, Business2,
            ' Home, Home2, Other. Both sides pass through RemoveTextFromPhoneNumber, and the
            ' Outlook side has its extension removed first. If every number is empty, no Tel1 pair
            ' is added at all.
            If contact.BusinessTelephoneNumber <> String.Empty Then
                tc = contact.BusinessTelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber(CType( _
                    dataSet.Section.Members("Tel1").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            ElseIf contact.Business2TelephoneNumber <> String.Empty Then
                tc = contact.Business2TelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            ElseIf contact.HomeTelephoneNumber <> String.Empty Then
                tc = contact.HomeTelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            ElseIf contact.Home2TelephoneNumber <> String.Empty Then
                tc = contact.Home2TelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            ElseIf contact.OtherTelephoneNumber <> String.Empty Then
                tc = contact.OtherTelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            End If
            ' The TelExt1 pair is always added. If no Tel1 number was chosen, tc is still empty
            ' and GetPhoneExtension receives an empty string.
            dataSetArray.Add(CStr(CType(dataSet.Section.Members("TelExt1").Value, IValue).CurrentValue))
            contactArray.Add(GetPhoneExtension(tc))

            ' Cleared so that TelExt2 is compared with the extension of an empty string when no
            ' Tel2 candidate qualifies below. Otherwise the Tel1 number's extension would be
            ' reused.
            tc = String.Empty

            ' Tel2 takes the first non-empty Outlook number whose extension-stripped form differs
            ' from the raw Tel1 value, so the number already matched as Tel1 is skipped. For
            ' example, if RemovePhoneExtension of the business number equals Tel1, the business
            ' number is passed over and Business2 is tried next. Because And does not
            ' short-circuit, the Tel1 comparison runs even when the number is empty.
            If contact.BusinessTelephoneNumber <> String.Empty And _
                    CStr(CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue) <> RemovePhoneExtension(contact.BusinessTelephoneNumber) Then
                tc = contact.BusinessTelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel2").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            ElseIf contact.Business2TelephoneNumber <> String.Empty And _
                    CStr(CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue) <> RemovePhoneExtension(contact.Business2TelephoneNumber) Then
                tc = contact.Business2TelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel2").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            ElseIf contact.HomeTelephoneNumber <> String.Empty And _
                    CStr(CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue) <> RemovePhoneExtension(contact.HomeTelephoneNumber) Then
                tc = contact.HomeTelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel2").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            ElseIf contact.Home2TelephoneNumber <> String.Empty And _
                    CStr(CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue) <> RemovePhoneExtension(contact.Home2TelephoneNumber) Then
                tc = contact.Home2TelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel2").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            ElseIf contact.OtherTelephoneNumber <> String.Empty And _
                    CStr(CType(dataSet.Section.Members("Tel1").Value, IValue).CurrentValue) <> RemovePhoneExtension(contact.OtherTelephoneNumber) Then
                tc = contact.OtherTelephoneNumber
                dataSetArray.Add(RemoveTextFromPhoneNumber( _
                    CType(dataSet.Section.Members("Tel2").Value, IValue).CurrentValue))
                contactArray.Add(RemoveTextFromPhoneNumber( _
                    RemovePhoneExtension(tc)))
            End If
            dataSetArray.Add(CStr(CType(dataSet.Section.Members("TelExt2").Value, IValue).CurrentValue))
            contactArray.Add(GetPhoneExtension(tc))

            ' The fax is taken from the first non-empty of Business, Home and Other, with its
            ' extension removed. When all three are empty, neither list gets a Fax entry, so the
            ' data set's Fax value is never compared in that case.
            If contact.BusinessFaxNumber <> String.Empty Then
                dataSetArray.Add(CStr(CType(dataSet.Section.Members("Fax").Value, IValue).CurrentValue))
                contactArray.Add(RemovePhoneExtension(contact.BusinessFaxNumber))
            ElseIf contact.HomeFaxNumber <> String.Empty Then
                dataSetArray.Add(CStr(CType(dataSet.Section.Members("Fax").Value, IValue).CurrentValue))
                contactArray.Add(RemovePhoneExtension(contact.HomeFaxNumber))
            ElseIf contact.OtherFaxNumber <> String.Empty Then
                dataSetArray.Add(CStr(CType(dataSet.Section.Members("Fax").Value, IValue).CurrentValue))
                contactArray.Add(RemovePhoneExtension(contact.OtherFaxNumber))
            End If

            ' The Note member is read with GetMemberValue, while most other fields use CStr on
            ' CurrentValue.
            dataSetArray.Add(GetMemberValue(dataSet.Section.Members("Note")))
            outlookContactBody = GetSafeContactBody(contact)
            If outlookContactBody <> String.Empty Then
                ' Trailing CR and LF characters in any mix are trimmed from the Outlook body
                ' before comparing. For example, "Call Monday" followed by two CrLf pairs becomes
                ' "Call Monday", so line breaks at the end alone do not count as a change.
                contactArray.Add(outlookContactBody.TrimEnd(ControlChars.CrLf.ToCharArray))
            Else
                ' Nothing is still added for an empty body so that the Note entry has a partner at
                ' the same index.
                contactArray.Add(Nothing)
            End If

            'Compare one by one to find any difference
            For count = 0 To dataSetArray.Count - 1
                ' Items are Objects, so <> is resolved at run time and compares the values of each
                ' pair. The loop relies on both lists having the same length, which the paired
                ' Adds above ensure.
                If dataSetArray(count) <> contactArray(count) Then
                    Return FindDifferenceResult.Different
                End If
            Next

            ' Reached only when no pair differed.
            Return FindDifferenceResult.Same

        Catch exc As Exception
            ' The full exception text is shown to the user. Execution then leaves the function
            ' without an explicit result.
            MsgBox(exc.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
    End Function

#End Region

#End Region

#End Region

End Class
