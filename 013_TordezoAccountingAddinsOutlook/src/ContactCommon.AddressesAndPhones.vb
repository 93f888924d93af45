' Copies an Outlook contact's postal address and phone numbers into named members of a record, one
' field at a time. Each field goes through ValidateStringMember, which writes the value only if
' the member accepts it. Each save routine returns True to mean "stop": a rejected field or a
' caught exception. It returns False when every field it touched was written. Because a routine
' returns at the first rejected field, members written before that field keep their new values.
' The address routine picks the business, home or other address set. The phone routine fills two
' phone slots with their extensions split off, then a fax member.
Imports LormeVio
Imports EvmeVio
Imports DynaXLib
Imports DynaMeta
Imports DynaDataAccess
Imports Tordezo.Accounting.Foundation
Imports Consts = Tordezo.Accounting.Foundation.Constants
Imports oOutlk = Microsoft.Office.Interop.Outlook

Partial Friend NotInheritable Class ContactCommon
    ''' <summary>
    ''' Returns True as soon as any field is rejected or an exception occurs, and False (the
    ''' function's default) after all fields of the chosen address are written. The business, home
    ''' and other branches are identical apart from which contact properties they read.
    ''' </summary>
    Private Shared Function SaveContactAddress(ByVal members As EvmeVio.IMembers, ByVal contact As oOutlk.ContactItem, ByVal addressType As oOutlk.OlMailingAddress) As Boolean
        Try
            Dim countryId As Long
            ' olNone is the only case that does not read a fixed address set; it chooses one by
            ' looking at which address is filled in.
            Select Case addressType
                Case oOutlk.OlMailingAddress.olBusiness
                    ' The street text goes through GetUnformatedAddress, and elements 0 and 1 of
                    ' its result feed Addr1 and Addr2.
                    If ValidateStringMember(members.Item("Addr1"), GetUnformatedAddress(contact.BusinessAddressStreet)(0), contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Addr2"), GetUnformatedAddress(contact.BusinessAddressStreet)(1), contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("City"), contact.BusinessAddressCity, contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Area"), contact.BusinessAddressState, contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Zip"), contact.BusinessAddressPostalCode, contact.FileAs) Then
                        Return True
                    End If
                    ' The country is stored differently by section, compared case-insensitively. A
                    ' section named "Empl" keeps the country as plain text in Cntry. Any other
                    ' section keeps an id in ExCountryId.
                    If String.Compare(members.Section.Name, "Empl", True) <> 0 Then
                        countryId = GetCountryId(contact.BusinessAddressCountry)
                        ' A lookup result of zero or less is stored as DBNull, so the id member is
                        ' left empty rather than holding an invalid id.
                        If countryId > 0 Then
                            members.Item("ExCountryId").Value.CurrentValue = countryId
                        Else
                            members.Item("ExCountryId").Value.CurrentValue = DBNull.Value
                        End If
                    Else
                        members.Item("Cntry").Value.CurrentValue = contact.BusinessAddressCountry
                    End If
                Case oOutlk.OlMailingAddress.olHome
                    If ValidateStringMember(members.Item("Addr1"), GetUnformatedAddress(contact.HomeAddressStreet)(0), contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Addr2"), GetUnformatedAddress(contact.HomeAddressStreet)(1), contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("City"), contact.HomeAddressCity, contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Area"), contact.HomeAddressState, contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Zip"), contact.HomeAddressPostalCode, contact.FileAs) Then
                        Return True
                    End If
                    If String.Compare(members.Section.Name, "Empl", True) <> 0 Then
                        countryId = GetCountryId(contact.HomeAddressCountry)
                        If countryId > 0 Then
                            members.Item("ExCountryId").Value.CurrentValue = countryId
                        Else
                            members.Item("ExCountryId").Value.CurrentValue = DBNull.Value
                        End If
                    Else
                        members.Item("Cntry").Value.CurrentValue = contact.HomeAddressCountry
                    End If
                Case oOutlk.OlMailingAddress.olOther
                    If ValidateStringMember(members.Item("Addr1"), GetUnformatedAddress(contact.OtherAddressStreet)(0), contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Addr2"), GetUnformatedAddress(contact.OtherAddressStreet)(1), contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("City"), contact.OtherAddressCity, contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Area"), contact.OtherAddressState, contact.FileAs) Then
                        Return True
                    End If
                    If ValidateStringMember(members.Item("Zip"), contact.OtherAddressPostalCode, contact.FileAs) Then
                        Return True
                    End If
                    If String.Compare(members.Section.Name, "Empl", True) <> 0 Then
                        countryId = GetCountryId(contact.OtherAddressCountry)
                        If countryId > 0 Then
                            members.Item("ExCountryId").Value.CurrentValue = countryId
                        Else
                            members.Item("ExCountryId").Value.CurrentValue = DBNull.Value
                        End If
                    Else
                        members.Item("Cntry").Value.CurrentValue = contact.OtherAddressCountry
                    End If
                ' Preference order is business, then home, then other; the first address that is
                ' not empty is saved through a recursive call with that type. That call's result
                ' is returned as is.
                Case oOutlk.OlMailingAddress.olNone
                    If contact.BusinessAddress <> String.Empty Then
                        Return SaveContactAddress(members, contact, oOutlk.OlMailingAddress.olBusiness)
                    ElseIf contact.HomeAddress <> String.Empty Then
                        Return SaveContactAddress(members, contact, oOutlk.OlMailingAddress.olHome)
                    ElseIf contact.OtherAddress <> String.Empty Then
                        Return SaveContactAddress(members, contact, oOutlk.OlMailingAddress.olOther)
                    Else
                        ' With no address at all, each text member is given an empty string, which
                        ' clears it unless the member is required. A required member makes
                        ' ValidateStringMember report it and stop the save.
                        If ValidateStringMember(members.Item("Addr1"), String.Empty, contact.FileAs) Then
                            Return True
                        End If
                        If ValidateStringMember(members.Item("Addr2"), String.Empty, contact.FileAs) Then
                            Return True
                        End If
                        If ValidateStringMember(members.Item("City"), String.Empty, contact.FileAs) Then
                            Return True
                        End If
                        If ValidateStringMember(members.Item("Area"), String.Empty, contact.FileAs) Then
                            Return True
                        End If
                        If ValidateStringMember(members.Item("Zip"), String.Empty, contact.FileAs) Then
                            Return True
                        End If
                        ' Both country members are cleared to DBNull here, because there is no
                        ' country text to look up.
                        If String.Compare(members.Section.Name, "Empl", True) <> 0 Then
                            members.Item("ExCountryId").Value.CurrentValue = DBNull.Value
                        Else
                            members.Item("Cntry").Value.CurrentValue = DBNull.Value
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Any exception is shown in full to the user and treated like a rejected field, so the
            ' caller stops too.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Fills Tel1/TelExt1 from the first non-empty number in the order business, business 2, home,
    ''' home 2, other. Tel2/TelExt2 take the first number in the same order whose base differs from
    ''' Tel1. Fax takes the first non-empty fax in the order business, home, other. Example:
    ''' business "555 1234 x12" and home "555 9999" give Tel1 "555 1234", TelExt1 "12", Tel2 "555
    ''' 9999" and TelExt2 "".
    ''' </summary>
    Private Shared Function SaveContactPhoneNumber(ByVal members As EvmeVio.IMembers, ByVal contact As oOutlk.ContactItem) As Boolean
        ' oldNumber keeps the full number, extension included, so the extension can be split off
        ' after the base number has been stored.
        Dim oldNumber As String = ""
        Try
            If contact.BusinessTelephoneNumber <> String.Empty Then
                oldNumber = contact.BusinessTelephoneNumber
                If ValidateStringMember(members.Item("Tel1"), RemovePhoneExtension(contact.BusinessTelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.Business2TelephoneNumber <> String.Empty Then
                oldNumber = contact.Business2TelephoneNumber
                If ValidateStringMember(members.Item("Tel1"), RemovePhoneExtension(contact.Business2TelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.HomeTelephoneNumber <> String.Empty Then
                oldNumber = contact.HomeTelephoneNumber
                If ValidateStringMember(members.Item("Tel1"), RemovePhoneExtension(contact.HomeTelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.Home2TelephoneNumber <> String.Empty Then
                oldNumber = contact.Home2TelephoneNumber
                If ValidateStringMember(members.Item("Tel1"), RemovePhoneExtension(contact.Home2TelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.OtherTelephoneNumber <> String.Empty Then
                oldNumber = contact.OtherTelephoneNumber
                If ValidateStringMember(members.Item("Tel1"), RemovePhoneExtension(contact.OtherTelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            End If
            ' The extension member is always written, even when no phone was found. An empty
            ' oldNumber yields "", which clears TelExt1 or stops the save if that member is
            ' required.
            If ValidateStringMember(members.Item("TelExt1"), GetPhoneExtension(oldNumber), contact.FileAs) Then
                Return True
            End If

            ' Reset so that, if no second number qualifies, TelExt2 receives "" instead of the
            ' first number's extension.
            oldNumber = String.Empty

            ' Each candidate is compared with the value now held in Tel1, not with the first
            ' number found. So if no first number was found, Tel1's earlier value decides which
            ' number is skipped. A number whose base equals Tel1 is passed over even when its
            ' extension differs.
            If contact.BusinessTelephoneNumber <> String.Empty And CStr(members.Item("Tel1").Value.CurrentValue) <> RemovePhoneExtension(contact.BusinessTelephoneNumber) Then
                oldNumber = contact.BusinessTelephoneNumber
                If ValidateStringMember(members.Item("Tel2"), RemovePhoneExtension(contact.BusinessTelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.Business2TelephoneNumber <> String.Empty And CStr(members.Item("Tel1").Value.CurrentValue) <> RemovePhoneExtension(contact.Business2TelephoneNumber) Then
                oldNumber = contact.Business2TelephoneNumber
                If ValidateStringMember(members.Item("Tel2"), RemovePhoneExtension(contact.Business2TelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.HomeTelephoneNumber <> String.Empty And CStr(members.Item("Tel1").Value.CurrentValue) <> RemovePhoneExtension(contact.HomeTelephoneNumber) Then
                oldNumber = contact.HomeTelephoneNumber
                If ValidateStringMember(members.Item("Tel2"), RemovePhoneExtension(contact.HomeTelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.Home2TelephoneNumber <> String.Empty And CStr(members.Item("Tel1").Value.CurrentValue) <> RemovePhoneExtension(contact.Home2TelephoneNumber) Then
                oldNumber = contact.Home2TelephoneNumber
                If ValidateStringMember(members.Item("Tel2"), RemovePhoneExtension(contact.Home2TelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.OtherTelephoneNumber <> String.Empty And CStr(members.Item("Tel1").Value.CurrentValue) <> RemovePhoneExtension(contact.OtherTelephoneNumber) Then
                oldNumber = contact.OtherTelephoneNumber
                If ValidateStringMember(members.Item("Tel2"), RemovePhoneExtension(contact.OtherTelephoneNumber), contact.FileAs) Then
                    Return True
                End If
            End If

            ' As with TelExt1, this runs whatever happened above. Tel2 itself is left untouched
            ' when every number matches Tel1 or all are empty.
            If ValidateStringMember(members.Item("TelExt2"), GetPhoneExtension(oldNumber), contact.FileAs) Then
                Return True
            End If

            ' Only the base fax number is stored; any fax extension is dropped, and Fax is left
            ' unchanged when the contact has no fax.
            If contact.BusinessFaxNumber <> String.Empty Then
                If ValidateStringMember(members.Item("Fax"), RemovePhoneExtension(contact.BusinessFaxNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.HomeFaxNumber <> String.Empty Then
                If ValidateStringMember(members.Item("Fax"), RemovePhoneExtension(contact.HomeFaxNumber), contact.FileAs) Then
                    Return True
                End If
            ElseIf contact.OtherFaxNumber <> String.Empty Then
                If ValidateStringMember(members.Item("Fax"), RemovePhoneExtension(contact.OtherFaxNumber), contact.FileAs) Then
                    Return True
                End If
            End If
        Catch ex As Exception
            ' Exceptions are reported and returned as True so the caller stops the save.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns the trimmed text after the first lowercase "x", e.g. "555 1234 x 12" gives "12". An
    ''' "x" at position 0 or as the last character gives "", as do Nothing and an uppercase "X".
    ''' </summary>
    Private Shared Function GetPhoneExtension(ByVal phoneNumber As String) As String
        Try
            If Not phoneNumber Is Nothing Then
                ' Requiring IndexOf > 0 matches RemovePhoneExtension, which also ignores an "x" at
                ' the start. The second test keeps Substring from being given an empty tail.
                If phoneNumber.IndexOf("x") > 0 And (phoneNumber.IndexOf("x") + 1) < phoneNumber.Length Then
                    Return phoneNumber.Substring(phoneNumber.IndexOf("x") + 1).Trim
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Removes every character that Char.IsNumber rejects, e.g. "(555) 123-4567" gives
    ''' "5551234567". Because tmp starts as the input, Nothing comes back as Nothing, not as "".
    ''' </summary>
    Private Shared Function RemoveTextFromPhoneNumber(ByVal phoneNumber As String) As String
        Dim tmp As String = phoneNumber
        Try
            If Not phoneNumber Is Nothing Then
                Dim ch As Char
                ' The loop walks the original string, while each Replace removes every occurrence
                ' of that character from tmp. Repeated characters therefore cost only an extra
                ' no-op Replace.
                For Each ch In phoneNumber.ToCharArray
                    If Not Char.IsNumber(ch) Then
                        tmp = tmp.Replace(ch, String.Empty)
                    End If
                Next
            End If
            Return tmp
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns the text before the first lowercase "x" with trailing spaces removed; for
    ''' example, "555 1234 x12" gives "555 1234". The Substring length keeps every
    ''' character before the "x". Nothing gives "".
    ''' </summary>
    Private Shared Function RemovePhoneExtension(ByVal phoneNumber As String) As String
        Try
            If phoneNumber Is Nothing Then
                Return ""
            Else
                ' An "x" at position 0 is not treated as an extension marker, so "x12" is returned
                ' unchanged.
                If phoneNumber.IndexOf("x") > 0 Then
                    Return phoneNumber.Substring(0, phoneNumber.IndexOf("x")).TrimEnd
                Else
                    Return phoneNumber
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the value is rejected, after telling the user which member of which
    ''' contact failed; returns False after writing the value. Callers treat True as "stop saving".
    ''' </summary>
    Private Shared Function ValidateStringMember(ByVal member As EvmeVio.IMember, ByVal contactValue As String, ByVal contactName As String) As Boolean
        Try
            ' Nothing is treated as an empty string, so both the required check and the length
            ' passed to the type check work on a real value.
            If contactValue Is Nothing Then contactValue = String.Empty

            'check if field is required
            If member.Required And contactValue = String.Empty Then
                ' The message text comes from GetText and is formatted with the member's
                ' description and the contact's FileAs name.
                MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7163, Nothing), member.Description, contactName), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)
                Return True
            End If

            'validate the value
            If Not Tordezo.Foundation.Instances.Application.Utils.ValidateDataTypes(DataTypeEnum.dtVarchar, contactValue.Length, member.DataType, member.MaxLen) Then
                MsgBox(String.Format(Tordezo.Accounting.Foundation.Application.AppObject.GetText(7164, Nothing), member.Description, contactName), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)
                Return True
            Else
                ' The member is changed only on this path; a rejected value leaves its earlier
                ' content in place.
                member.Value.CurrentValue = contactValue
                Return False
            End If
        Catch ex As Exception
            ' An exception counts as a rejection so that the calling save routine stops.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
            Return True
        End Try
    End Function

End Class 'ContactCommon
