' Compares an employee record held in an application data set with an Outlook contact and reports
' whether the two differ. The method reads matching fields from both sides into two parallel
' lists, adding each application value just before its Outlook counterpart so that equal indices
' always refer to the same field. Which telephone number and which postal address take part
' depends on the contact: the first non-empty Outlook phone number and the address marked as the
' mailing address. The lists are then walked pairwise, and the first unequal pair ends the
' comparison as Different.
Imports Microsoft.Office.Interop.Outlook
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports DynaIApplicationInteractionLib


Imports DynaIApplicationLib
Imports EvmeVio
Imports DynaIFileServicesLib
Imports DynaIOfficeInteroperabilityLib
Imports DynaILogonOLib
Imports DynaIOrganizationChartLib
Imports DynaIMessagesLib
Imports DynaEnumExtPartyType_OLib
Imports DynaEnumExtDocType_OLib
Imports DynaEnumExtSearchPathType_OLib
Imports DynaEnumExtTimeOfTheDay_OLib
Imports DynaEnumExtDataSetRangePanels_OLib
Imports DynaEnumExtDictionaryType_OLib
Imports DynaEnumViews_OLib
Imports DynaEnumUserView_OLib
Imports DynaEnumNationality_OLib
Imports DynaEnumExtDisplayMode_OLib
Imports DynaEnumExtTextPosition_OLib
Imports DynaEnumLinkType_OLib
Imports DynaEnumLinkIds_OLib
Imports Tordezo.Foundation
Imports Tordezo.Foundation.Service
Imports Tordezo.Foundation.ComponentModel
Imports Tordezo.ApplicationModel
Imports Tordezo.ApplicationModel.Service
Imports Tordezo.ApplicationModel.ComponentModel
Imports Tordezo.ServiceModel
Imports Tordezo.ServiceModel.Service
Imports Tordezo.DataModel
Imports Tordezo.DataModel.Service
Imports Tordezo.UIModel
Imports Tordezo.UIModel.Service
Imports Tordezo.UIModel.ComponentModel
Imports Tordezo.OfficeModel
Imports Tordezo.OfficeModel.Service
Imports Tordezo.OfficeModel.ComponentModel
Imports Tordezo.Projects.Accounting.BusinessObjects.Enumerations


Partial Friend NotInheritable Class ContactCommon
   ''' <summary>
   ''' Finds the difference between the application and outlook emplyee contact
   ''' </summary>
   ''' <param name="dataSet">The dataset to validate</param>
   ''' <param name="contact">The selected COntact in outlook</param>
   ''' <returns>Returns if there is a difference between employee and outlook contact.</returns>
   Private Shared Function FindDifferenceEmployee(ByVal dataSet As EvmeVio.IDataSet, _
                                      ByVal contact As ContactItem) As FindDifferenceResult
      ' Assigned nowhere in this method, so it is returned only on the exception path and then
      ' holds the default value of FindDifferenceResult.
      Dim result As FindDifferenceResult

      ' Every member lookup and cast below can throw, for example when a member named here is
      ' absent from the section or its value cannot be converted; all such failures go to the
      ' single handler at the end.
      Try
         ' Both lists must stay the same length and in the same order, because the loop below
         ' compares them index by index. Any new field has to be added to both lists at the same
         ' point.
         Dim appValues As New ArrayList
         Dim outlookValues As New ArrayList

         ' FirstName, LastName and the other text members are turned into strings with CStr before
         ' they are stored, so each pair holds two strings and is compared as strings.
         appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
             EvmeVio.IDataSet).Section.Members.Item("FirstName"),  _
             EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
         outlookValues.Add(contact.FirstName)
         appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
             EvmeVio.IDataSet).Section.Members.Item("LastName"),  _
             EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
         outlookValues.Add(contact.LastName)

         ' The application's EmplId is compared with the Outlook NickName field, so a change to
         ' either one counts as a difference.
         appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
             EvmeVio.IDataSet).Section.Members.Item("EmplId"),  _
             EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
         outlookValues.Add(contact.NickName)

         ' BirthDate is converted with CDate rather than CStr, so it is compared with
         ' contact.Birthday as a date, not as text.
         appValues.Add(CDate(DirectCast(DirectCast(DirectCast(dataSet,  _
             EvmeVio.IDataSet).Section.Members.Item("BirthDate"),  _
             EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
         outlookValues.Add(contact.Birthday)
         appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
             EvmeVio.IDataSet).Section.Members.Item("MdleName"),  _
             EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
         outlookValues.Add(contact.MiddleName)
         ' Only the first non-empty Outlook number in the order business, business 2, home, home
         ' 2, other is compared with the single application Tel member. If all five are empty, no
         ' phone pair is added and Tel does not affect the result.
         If contact.BusinessTelephoneNumber <> String.Empty Then
            ' Both sides go through RemoveTextFromPhoneNumber, so the comparison uses the same
            ' normalised form of each number.
            appValues.Add(RemoveTextFromPhoneNumber(CStr(DirectCast( _
                DirectCast(DirectCast(dataSet, EvmeVio.IDataSet).Section.Members.Item( _
                "Tel"), EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue)))
            outlookValues.Add(RemoveTextFromPhoneNumber(contact.BusinessTelephoneNumber))
         ElseIf contact.Business2TelephoneNumber <> String.Empty Then
            appValues.Add(RemoveTextFromPhoneNumber(CStr(DirectCast( _
                DirectCast(DirectCast(dataSet, EvmeVio.IDataSet).Section.Members.Item( _
                "Tel"), EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue)))
            outlookValues.Add(RemoveTextFromPhoneNumber(contact.Business2TelephoneNumber))
         ElseIf contact.HomeTelephoneNumber <> String.Empty Then
            appValues.Add(RemoveTextFromPhoneNumber(CStr(DirectCast( _
                DirectCast(DirectCast(dataSet, EvmeVio.IDataSet).Section.Members.Item( _
                "Tel"), EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue)))
            outlookValues.Add(RemoveTextFromPhoneNumber(contact.HomeTelephoneNumber))
         ElseIf contact.Home2TelephoneNumber <> String.Empty Then
            appValues.Add(RemoveTextFromPhoneNumber(CStr(DirectCast( _
                DirectCast(DirectCast(dataSet, EvmeVio.IDataSet).Section.Members.Item( _
                "Tel"), EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue)))
            outlookValues.Add(RemoveTextFromPhoneNumber(contact.Home2TelephoneNumber))
         ElseIf contact.OtherTelephoneNumber <> String.Empty Then
            appValues.Add(RemoveTextFromPhoneNumber(CStr(DirectCast( _
                DirectCast(DirectCast(dataSet, EvmeVio.IDataSet).Section.Members.Item( _
                "Tel"), EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue)))
            outlookValues.Add(RemoveTextFromPhoneNumber(contact.OtherTelephoneNumber))
         End If

         ' The address fields come from whichever Outlook address is selected as the mailing
         ' address. A value that matches none of the four cases adds no address pairs, so the
         ' application address is then not compared at all.
         Select Case contact.SelectedMailingAddress
            Case OlMailingAddress.olBusiness
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Addr1")))
               ' GetUnformatedAddress splits one street string, and its elements 0 and 1 are
               ' paired with Addr1 and Addr2. The same street is split twice, once for each
               ' element.
               outlookValues.Add(GetUnformatedAddress(contact.BusinessAddressStreet)(0))
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Addr2")))
               outlookValues.Add(GetUnformatedAddress(contact.BusinessAddressStreet)(1))
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("City"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(contact.BusinessAddressCity)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Area"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(contact.BusinessAddressState)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Cntry"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(contact.BusinessAddressCountry)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Zip"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(contact.BusinessAddressPostalCode)
            ' The home and other branches mirror the business branch, so each of the business,
            ' home and other cases adds the same six pairs: Addr1, Addr2, City, Area, Cntry and
            ' Zip.
            Case OlMailingAddress.olHome
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Addr1")))
               outlookValues.Add(GetUnformatedAddress(contact.HomeAddressStreet)(0))
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Addr2")))
               outlookValues.Add(GetUnformatedAddress(contact.HomeAddressStreet)(1))
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("City")))
               outlookValues.Add(contact.HomeAddressCity)
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Area")))
               outlookValues.Add(contact.HomeAddressState)
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Cntry")))
               outlookValues.Add(contact.HomeAddressCountry)
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Zip")))
               outlookValues.Add(contact.HomeAddressPostalCode)
            Case OlMailingAddress.olOther
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Addr1")))
               outlookValues.Add(GetUnformatedAddress(contact.OtherAddressStreet)(0))
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Addr2")))
               outlookValues.Add(GetUnformatedAddress(contact.OtherAddressStreet)(1))
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("City"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(contact.OtherAddressCity)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Area"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(contact.OtherAddressState)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Cntry"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(contact.OtherAddressCountry)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Zip"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(contact.OtherAddressPostalCode)
            ' With no mailing address selected, each of the six application address values is
            ' compared with an empty string. The result is Same here only when all of them convert
            ' to an empty string.
            Case OlMailingAddress.olNone
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Addr1")))
               outlookValues.Add(String.Empty)
               appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Addr2")))
               outlookValues.Add(String.Empty)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("City"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(String.Empty)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Area"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(String.Empty)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Cntry"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(String.Empty)
               appValues.Add(CStr(DirectCast(DirectCast(DirectCast(dataSet,  _
                   EvmeVio.IDataSet).Section.Members.Item("Zip"),  _
                   EvmeVio.IMember).Value, EvmeVio.IValue).CurrentValue))
               outlookValues.Add(String.Empty)
         End Select
         ' The Note member is compared with the contact body. Like Addr1 and Addr2, it is read
         ' through GetMemberValue rather than the CStr chain.
         appValues.Add(GetMemberValue(DirectCast(DirectCast(dataSet,  _
             EvmeVio.IDataSet).Section.Members, EvmeVio.IMembers).Item("Note")))

         ' GetSafeContactBody supplies the body text, and the value it returns is used as the
         ' Outlook side of the Note pair.
         Dim contactBody As String = GetSafeContactBody(contact)
         ' TrimEnd removes any run of trailing carriage-return and line-feed characters. For
         ' example, a body of "Met on site" followed by a CR LF pair compares as "Met on site", so
         ' a Note without a final line break still matches.
         outlookValues.Add(contactBody.TrimEnd((vbCr & vbLf).ToCharArray))

         ' The list length varies with the contact. The five fixed fields, plus at most one phone
         ' pair, six or zero address pairs and the note, give between 6 and 13 pairs. For example,
         ' a contact with a business phone and a business mailing address gives 5 + 1 + 6 + 1 =
         ' 13.
         Dim i As Integer = 0
         While i <= appValues.Count - 1
            ' The items are typed Object, so <> is resolved at run time from the stored types: two
            ' strings are compared as text, and the birth date pair is compared as dates. The
            ' first unequal pair returns immediately, and later fields are not checked.
            If appValues.Item(i) <> outlookValues.Item(i) Then
               Return FindDifferenceResult.Different
            End If
            i += 1
         End While
         ' This is reached only when every index matched, including the case where the address or
         ' phone block added no pairs.
         Return FindDifferenceResult.Same
      Catch ex As Exception
         ' The full exception text, including its stack trace, is shown in a critical message box
         ' under the add-in title, and the exception is not passed on to the caller.
         MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
      End Try
      ' Only the exception path reaches this line, because both outcomes of the comparison return
      ' from inside the Try block.
      Return result
   End Function
End Class
