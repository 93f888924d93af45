' Validates and prepares data for saving a new customer, supplier or employee record from Outlook,
' then links the Outlook contact back to the saved record. Validation functions return True when
' they find a problem and False when the data may be saved. Default values are written into the
' dataset before saving. After the record exists in the database, SetObjectIdToContact copies its
' ids onto the Outlook contact as NickName, CustomerID, numeric user properties, a category and a
' database-id property, then saves the contact. Every routine catches its own exceptions and shows
' them in a message box rather than passing them to the caller.
Imports Tordezo.Accounting.Foundation
Imports Tordezo.Accounting.Addins.Outlook.AddInCommon


Partial Friend NotInheritable Class ContactCommon

    Private Shared Utils As LormeVio.CUtils

#Region "Save New Customer/Supplier/Employee"

    ''' <summary>
    ''' Returns True when the birth date is rejected and False when it is accepted. Only the
    ''' accepted path that is neither empty nor the 1/1/4501 value stores the date into
    ''' member.Value.CurrentValue, so a False result does not always mean the member changed.
    ''' </summary>
    Private Shared Function ValidateBirthDateMember(ByVal member As EvmeVio.IMember, ByVal contactValue As Date, _
                                    ByVal contactName As String) As Boolean
        Dim gUtils As RalleRix.CUtils = New RalleRix.CUtilsClass
        Try

            'Check if required
            If member.Required And contactValue = Nothing Then
                MsgBox(String.Format(Application.AppObject.GetText(7163), member.Description, contactName), _
                        MsgBoxStyle.Exclamation, GetMessageTitle)
                Return True
            End If

            ' When the framework rejects the value for the member's data type, this returns True
            ' without showing a message of its own.
            If Not gUtils.ValidateValue(CObj(contactValue), member.DataType, , False) Then Return True

            ' The date 1/1/4501 is handled apart from real dates: it is rejected when the member
            ' is required, and otherwise accepted without being stored.
            If contactValue = #1/1/4501# Then
                If member.Required Then
                    MsgBox(String.Format(Application.AppObject.GetText(7163), member.Description, contactName), _
                            MsgBoxStyle.Exclamation, GetMessageTitle)
                    Return True
                End If
            ElseIf DateDiff("d", contactValue, Application.AppObject.Company.SessionDate) <= 0 Then
                'The date cannot be later than the date of the current sessionDate
                MsgBox(Application.AppObject.GetText(1264), MsgBoxStyle.Exclamation, GetMessageTitle)
                ' Reached when the day count from the birth date to the session date is zero or
                ' negative. A birth date equal to the session date gives 0 and is rejected; one
                ' day earlier gives 1 and is stored.
                Return True
            Else
                member.Value.CurrentValue = contactValue
            End If

            Return False
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle)
            ' An exception counts as a rejection, so the caller does not save a date that could
            ' not be checked.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Must run after the record has been saved, because it reads ids generated for the dataset's
    ''' current row. For contact types, CustomerID receives the parent customer or supplier id found
    ''' through the detail relation. For the other types it receives the section's own id.
    ''' </summary>
    Friend Shared Sub SetObjectIdToContact(ByVal dataSet As EvmeVio.IDataSet, _
          ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem, ByVal type As ContactType)
        Try

            If type = ContactType.CustContact Or type = ContactType.SuppContact Then
                contact.CustomerID = CStr(GetDetailRelationMemberId(dataSet.Section, _
                        Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDValue(dataSet.Section)))
            Else
                contact.CustomerID = CStr(Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDValue(dataSet.Section))
            End If

            ' NickName mirrors CustomerID, so both show the same id on the card.
            contact.NickName = contact.CustomerID

            Dim userProperty As Microsoft.Office.Interop.Outlook.UserProperty
            If type = ContactType.Customer Then
                ' Find is tried before Add so that re-linking an already linked contact updates
                ' the existing property instead of adding a second one. The final True of Add also
                ' adds the field to the folder's fields.
                userProperty = contact.UserProperties.Find(CustomerParameter)
                If userProperty Is Nothing Then _
                        userProperty = contact.UserProperties.Add(CustomerParameter, _
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber, True)
                userProperty.Value = dataSet.Section.Members("InCustId").Value.CurrentValue
            ElseIf type = ContactType.Supplier Then
                userProperty = contact.UserProperties.Find(SupplierParameter)
                If userProperty Is Nothing Then _
                        userProperty = contact.UserProperties.Add(SupplierParameter, _
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber, True)
                userProperty.Value = dataSet.Section.Members("InSuppId").Value.CurrentValue
            ElseIf type = ContactType.Employee Then
                userProperty = contact.UserProperties.Find(EmployeeParameter)
                If userProperty Is Nothing Then _
                        userProperty = contact.UserProperties.Add(EmployeeParameter, _
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber, True)
                userProperty.Value = dataSet.Section.Members("InEmplId").Value.CurrentValue
            ElseIf type = ContactType.CustContact Then
                userProperty = contact.UserProperties.Find(CustContactParameter)
                If userProperty Is Nothing Then _
                        userProperty = contact.UserProperties.Add(CustContactParameter, _
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber, True)
                ' Contact types get two properties: one with the contact row's own ID, and one
                ' with the parent id taken from CustomerID. For example, a supplier contact with
                ' ID 5 under supplier 12 stores 5 in the contact property and 12 in the supplier
                ' property.
                userProperty.Value = dataSet.Section.Members("ID").Value.CurrentValue

                userProperty = contact.UserProperties.Find(CustomerParameter)
                If userProperty Is Nothing Then _
                        userProperty = contact.UserProperties.Add(CustomerParameter, _
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber, True)
                userProperty.Value = contact.CustomerID
            ElseIf type = ContactType.SuppContact Then
                userProperty = contact.UserProperties.Find(SuppContactParameter)
                If userProperty Is Nothing Then _
                        userProperty = contact.UserProperties.Add(SuppContactParameter, _
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber, True)
                userProperty.Value = dataSet.Section.Members("ID").Value.CurrentValue

                userProperty = contact.UserProperties.Find(SupplierParameter)
                If userProperty Is Nothing Then _
                        userProperty = contact.UserProperties.Add(SupplierParameter, _
                        Microsoft.Office.Interop.Outlook.OlUserPropertyType.olNumber, True)
                userProperty.Value = contact.CustomerID
            End If

            'Put the category to the contact
            If contact.Categories Is Nothing Then
                ' A Nothing or empty category list is replaced outright. A non-empty one is
                ' appended to with a comma separator, so "A, B" plus type text C becomes "A, B,
                ' C".
                contact.Categories = GetTextFromType(type, True, False)
            ElseIf contact.Categories = String.Empty Then
                contact.Categories = GetTextFromType(type, True, False)
            Else
                ' IndexOf is a case-sensitive substring test, so the text is not appended when it
                ' already appears anywhere in the list, even inside a longer category name.
                If contact.Categories.IndexOf(GetTextFromType(type, True, False)) = -1 Then
                    contact.Categories = contact.Categories & ", " & GetTextFromType(type, True, False)
                End If
            End If

            'Add the DbId property, so the contact gets displayed in the corresponding contacts folder.
            userProperty = contact.UserProperties.Find("Tordezo.DbId")
            If userProperty Is Nothing Then _
                    userProperty = contact.UserProperties.Add("Tordezo.DbId", _
                    Microsoft.Office.Interop.Outlook.OlUserPropertyType.olText, True)
            userProperty.Value = Tordezo.Foundation.Instances.Application.Database.DatabaseID

            ' The contact is saved once, after the ids, categories and database id have all been
            ' set.
            contact.Save()

            DisposeObject(userProperty)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the parent id that a detail row points to through its relation field. It builds SQL
    ''' from the section's id name, relation field and table name. It returns 0 both when no row
    ''' matches and after an exception, since Nothing converts to 0 for Long.
    ''' </summary>
    Private Shared Function GetDetailRelationMemberId(ByVal Section As EvmeVio.ISection, _
            ByVal Value As Long) As Long
        Try

            Dim SectionIDName As String
            Dim DetailRelationFieldName As String
            Dim sql As String

            SectionIDName = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDName(Section)

            DetailRelationFieldName = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDetailRelationFieldName(Section)

            ' For an id value of 42 this reads SELECT <relation field> FROM <section name> WHERE
            ' <id name> = 42. The value is numeric, so it is not quoted.
            sql = "SELECT " & DetailRelationFieldName & " FROM " & Section.Name & _
                    " WHERE " & SectionIDName & " = " & Value

            Dim rs As SysaFen.CRecordset
            rs = Tordezo.Foundation.Instances.Application.Database.DatabaseObject.Connection.OpenRS(sql)

            ' When no row matches, the caller gets 0.
            Dim result As Long
            If Not rs.EOF Then result = rs.Fields.Item(DetailRelationFieldName).Value
            rs.CloseRecordset()
            Return result

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle)
            Return Nothing
        End Try
    End Function

#Region "Set each field in the dataSet"

    ''' <summary>
    ''' When no card is selected to copy, we set the default values.
    ''' </summary>
    ''' <param name="dataSet"></param>
    ''' <remarks></remarks>
    Private Shared Sub SaveDefaultFields(ByVal dataSet As EvmeVio.IDataSet, ByVal type As ContactType)
        ' Contact types match no branch and get no defaults. Customers and suppliers receive the
        ' home currency only when the company uses foreign currencies.
        Try

            'Save default values on the dataset
            If type = ContactType.Customer Then
                dataSet.Section.Members("ExTermId").Value.CurrentValue = GetDefaultTermId("FCustInfo")
                dataSet.Section.Members("MarginType").Value.CurrentValue = SyraLia.MarginTypeEnum.mtNoMargin
                If Application.AppObject.Company.CurrencyInfo.CieIsForeignCurrencyUsed Then
                    dataSet.Section.Members("ExCurrencyId").Value.CurrentValue = Application.AppObject.Company.CurrencyInfo.CieHomeCurrencyId
                End If
            ElseIf type = ContactType.Supplier Then
                dataSet.Section.Members("ExTermId").Value.CurrentValue = GetDefaultTermId("FSuppInfo")
                If Application.AppObject.Company.CurrencyInfo.CieIsForeignCurrencyUsed Then
                    dataSet.Section.Members("ExCurrencyId").Value.CurrentValue = Application.AppObject.Company.CurrencyInfo.CieHomeCurrencyId
                End If
            ElseIf type = ContactType.Employee Then
                dataSet.Section.Members("TaxTable").Value.CurrentValue = Application.AppObject.Company.GetParam("TaxTable_", "0")
                dataSet.Section.Members("PayMode").Value.CurrentValue = SyraLia.PayMethodEnum.PayCheque
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Prefers the term saved for the named form's cboExTermId combo box. When no term is saved, it
    ''' opens the term data object and reads a term from it. It returns Nothing if an exception
    ''' occurs, and it can also return Nothing when the object cannot be opened.
    ''' </summary>
    Private Shared Function GetDefaultTermId(ByVal formName As String) As Object
        Try
            Dim termID As Object
            termID = Application.AppObject.Settings.GetCustomSetting(formName, "cboExTermId")
            termID = Application.AppObject.Settings.GetCustomSetting(formName, "cboExTermId")

            If termID Is Nothing Then

                Dim data As RalleRix.CDataObject = _
                        Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(Application.AppObject.Declares.DATA_TERM)
                If Not data Is Nothing AndAlso data.Sections.Header.DataSet.OpenObject() Then
                    ' Only when the term table is completely empty is a term created, with id
                    ' "Out" and zero discount and due days, so a new record always has a term to
                    ' point to.
                    If data.Sections.Header.DataSet.Count = 0 Then

                        data.Sections.Header.DataSet.Add()

                        data.Sections.Header.DataSet.Section.Members.Item("DiscPercent").Value.CurrentValue = 0
                        data.Sections.Header.DataSet.Section.Members.Item("TermId").Value.CurrentValue = "Out"
                        data.Sections.Header.DataSet.Section.Members.Item("Descr").Value.CurrentValue = "Created by Outlook"
                        data.Sections.Header.DataSet.Section.Members.Item("Due").Value.CurrentValue = 0

                        data.Sections.Header.DataSet.Save()
                    End If
                    ' After opening, or after saving the new term, the InTermId of the dataset's
                    ' current row is used. The object is closed in either case.
                    If Not data.Sections.Header.DataSet.EOF Then
                        termID = data.Sections.Header.DataSet.Section.Members("InTermId").Value.CurrentValue
                    End If

                    data.Sections.Header.DataSet.CloseObject()
                End If
            End If

            Return termID

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' We set the default value, because the object will be saved programatically to the database.
    ''' </summary>
    ''' <param name="member"></param>
    ''' <remarks></remarks>
    Public Shared Sub SetDefaultValue(ByVal member As EvmeVio.IMember, ByVal value As Object)
        Try
            With member
                .DefaultValue() = value
                .HasDefault = True
            End With
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Validates if the section is unique. It uses unique index for the check. And it is also used for the detail relation.
    ''' </summary>
    ''' <returns>Returns True if it found the duplicate. Else returns False.</returns>
    ''' <remarks></remarks>
    Private Shared Function ValidateDuplicate(ByVal Section As EvmeVio.ISection, _
            ByVal dataSet As EvmeVio.IDataSet, Optional ByVal ObjectId As String = "") As Boolean
        ' Checks each unique index of the section for another row that already holds the same
        ' value. An exception, or a section with no members, leaves the function without a Return,
        ' so it yields False.
        Try
            If Section.Members Is Nothing Then Exit Try

            For Each index As EvmeVio.IIndex In Section.Indexes
                'Process only unique indexes
                If index.Unique Then
                    Dim member As EvmeVio.IMember
                    ' The index's field list is mapped to a single member. Indexes with no
                    ' matching member are skipped.
                    member = Section.Members.MemberFromSourceField(index.Fields)
                    If member Is Nothing Then Continue For

                    ' With no ObjectId, an index whose member value is Nothing is skipped. When
                    ' ObjectId is given, it replaces the member value in the WHERE clause; this is
                    ' how detail relations are checked.
                    If ObjectId <> String.Empty OrElse Not member.Value.CurrentValue Is Nothing Then
                        Dim SectionIdName As String

                        'If ObjectId apearce, it will use it, and not the id from the member.
                        'It is usefull for the detail relations.

                        SectionIdName = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDName(Section)

                        Dim sql As String
                        If ObjectId = String.Empty Then
                            sql = "SELECT COUNT(*) AS Count1, MIN(" & SectionIdName & ") AS ID FROM " & Section.Name & " WHERE " & _
                                    index.Fields & " = '" & CType(member.Value.CurrentValue, String).Replace("'", "''") & "'"
                        Else
                            sql = "SELECT COUNT(*) AS Count1, MIN(" & SectionIdName & ") AS ID FROM " & Section.Name & " WHERE " & _
                                    index.Fields & " = '" & ObjectId.Replace("'", "''") & "'"
                        End If

                        Dim rs As SysaFen.CRecordset
                        rs = Tordezo.Foundation.Instances.Application.Database.DatabaseObject.Connection.OpenRS(sql)
                        Try
                            If CInt(rs.Fields.Item("Count1").Value) > 0 Then
                                ' The query returns one aggregate row holding the match count and
                                ' the smallest matching id. Find looks for that ID differing from
                                ' the current record's id. For example, with the current id 17 and
                                ' a matching row with id 9, ID is 9, Find succeeds and a duplicate
                                ' is reported. If 17 is the only match, Find reaches EOF and no
                                ' duplicate is reported.
                                rs.Find("ID <> " & CStr(dataSet.Section.Members.Item(SectionIdName).Value.CurrentValue))
                                If Not rs.EOF Then Return True
                            End If
                        Finally
                            ' The Finally closes the recordset even when Return True leaves the
                            ' loop early.
                            rs.CloseRecordset()
                        End Try
                    End If
                End If
            Next

            Return False
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle)
        End Try
    End Function

    ''' <summary>
    ''' Validates if all required fields are filled.
    ''' </summary>
    ''' <returns>Returns True if a not filled required field is found. Else returns False.</returns>
    ''' <remarks></remarks>
    Private Shared Function ValidateRequiredFields(ByVal Section As EvmeVio.ISection) As Boolean
        ' Returns True at the first required member left unfilled. Identity members are skipped,
        ' because the database fills them. An exception yields False, since the Catch has no
        ' Return.
        Try
            Dim member As EvmeVio.IMember
            For Each member In Section.Members
                If member.Required AndAlso member.DataType <> EvmeVio.DataTypeEnum.dtIdentity Then 'Exclude Identity
                    If member.Value.IsNull Then
                        Return True
                    Else
                        Select Case member.DataType
                            Case EvmeVio.DataTypeEnum.dtVarchar, EvmeVio.DataTypeEnum.dtMemo
                                ' Text and memo members count as missing when they contain only
                                ' spaces. For example, "   " trims to "", which equals
                                ' vbNullString.
                                If Trim(member.Value.CurrentValue) = vbNullString Then
                                    Return True
                                End If
                        End Select
                    End If
                End If
            Next

            Return False
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle)
        End Try
    End Function

#End Region


End Class
