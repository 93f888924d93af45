' Declares the enumerations used to compare and classify contacts and to report import outcomes,
' plus two shared helpers. CheckSectionAccess asks the application's security service whether the
' current user may add or edit in a section. It then checks every system-field member's AllowEdit
' flag and shows a message explaining any refusal. GetNewDatasetFromSelection turns the record
' positions held in a collection into a comma-separated list of ID values. It then opens a dataset
' of that section, filtered to those IDs, through the section's data object. Both helpers report
' exceptions in a message box instead of rethrowing.
Imports outlook = Microsoft.Office.Interop.Outlook
Imports RalleRix
Imports EvmeVio
Imports Tordezo.Foundation.Instances

Partial Friend NotInheritable Class ContactCommon


#Region "Enumerations"

    Public Enum DatabaseCompare
        Same = 1
        Different = 2
        NotExisting = 3
    End Enum

    Public Enum FindDifferenceResult
        Different = 1
        Same = 2
        AccesError = 3
    End Enum

    Public Enum ContactType
        None = 0
        Customer
        Supplier
        Employee
        CustContact
        SuppContact
    End Enum
    Public Enum ContactWindowType
        None = 0
        ContactExplorer = 1
        ContactInspector = 2
    End Enum

    Public Enum EnumSendMeth
        MethEmail = 17
        MethFax = 16
        MethPrint = 80
    End Enum



#End Region


#Region "Import Enumerations "
    ''' <summary>
    ''' ImportNone is 0, so an ImportResult variable that was never assigned reads as ImportNone.
    ''' </summary>
    Private Enum ImportResult
        AllImported = 1
        AtLeastOneImported = 2
        AllImportFailed = 3
        AllImportUpToDate = 4
        ImportNone = 0
    End Enum

#End Region

#Region "Common Helper Functions for User Rights Checks"

    Private Shared Function CheckSectionAccess(ByVal CheckAdd As Boolean, ByVal section As ISection) As Boolean
        Dim oGLOBALS As New CGlobal
        Dim oMember As IMember
        Dim sCNAnames As String
        ' The result starts as True and is only ever lowered to False, so each later check can
        ' only refuse access.
        CheckSectionAccess = True
        Try
            sCNAnames = ""
            '~~> User is not super user SUPERVISOR
            If Not Application.Security.CurrentUser.GUID = Application.Security.DEFAULT_USER_GUID Then
                ' These checks are skipped when the current user's GUID equals the default user
                ' GUID. Otherwise CheckAdd selects whether the add or the edit permission is
                ' required.
                If CheckAdd Then '~~> Check if user has ADD permissions
                    If Not Application.Security.CheckSectionAccess(section, oGLOBALS.PERMISSION_ADD, "") Then
                        '~~> User has not access add
                        CheckSectionAccess = False
                    End If
                Else
                    If Not Application.Security.CheckSectionAccess(section, oGLOBALS.PERMISSION_EDIT, "") Then
                        '~~> User has not access edit
                        CheckSectionAccess = False
                    End If
                End If
            End If

            ' The field check runs only after the section-level check passed. It joins the
            ' description of each non-editable system field; fields "A" and "B" give "A, B".
            If CheckSectionAccess Then 'User has ADD OR EDIT permissions so check for the individul fields
                For Each oMember In section.Members
                    If oMember.MemberType = MemberTypeEnum.mtSystemField Then
                        If Not oMember.AllowEdit Then
                            If Len(sCNAnames) > 0 Then
                                sCNAnames = sCNAnames & ", "
                            End If
                            sCNAnames = sCNAnames & oMember.Description
                            CheckSectionAccess = False
                        End If
                    End If
                Next
            End If

            If Not CheckSectionAccess Then
                ' With no collected names, the generic add text (8010) or edit text (8011) is
                ' shown. Otherwise text 8012 is formatted with the field list.
                If Len(sCNAnames) = 0 Then
                    If CheckAdd Then
                        MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(8010, Nothing), MsgBoxStyle.Exclamation, GetMessageTitle())
                    Else
                        MsgBox(Tordezo.Accounting.Foundation.Application.AppObject.GetText(8011, Nothing), MsgBoxStyle.Exclamation, GetMessageTitle())
                    End If
                Else
                    MsgBox(Application.Languages.GetTextCustom(8012, "Tordezo", DataLocationEnum.dlApplication, Application.Languages.DisplayCulture, New Object() {sCNAnames}), MsgBoxStyle.Exclamation, GetMessageTitle())
                End If
            End If
        Catch ex As Exception
            ' After an exception the function returns True, unless a check had already set it to
            ' False.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle())
        End Try
    End Function

    Private Shared Function GetNewDatasetFromSelection(ByVal section As ISection, ByVal selectedRecords As VBA.Collection) As IDataSet
        Dim dataObject As CDataObject
        Dim dataObjectId As String
        Dim oDS As ISection
        Dim oRS As IDataSet
        Dim i As Integer
        Dim sValue As String = ""

        GetNewDatasetFromSelection = Nothing
        Try
            ' The data object is found from the section name. The new dataset comes from that
            ' object's section of the same name, not from the section passed in.
            dataObjectId = Application.BusinessObjectsUtils.GetDataObjectIDFromSectionName(section.Name, Nothing)
            dataObject = Application.BusinessObjectsUtils.GetDataObject(dataObjectId)

            If Not dataObject Is Nothing Then
                For i = 1 To selectedRecords.Count
                    ' Each stored item is used as a position in the caller's section, so this
                    ' moves its current record. Positions that land on EOF are skipped.
                    section.DataSet.Position = selectedRecords.Item(i)
                    If Not section.DataSet.EOF Then
                        If sValue <> "" Then sValue = sValue & ","
                        sValue = sValue & Application.BusinessObjectsUtils.GetSectionIDValue(section)
                    End If
                Next i

                If sValue <> "" Then
                    oDS = dataObject.Sections.Item(section.Name)
                    oRS = oDS.DataSet
                    Dim sID As String = Application.BusinessObjectsUtils.GetSectionIDName(section)
                    ' The filter is the ID column name followed by IN and the joined values, for
                    ' example IDs 5 and 9 give "ID IN (5,9)". Nothing is returned if no data
                    ' object is found, no value is collected, or the open fails.
                    If oRS.OpenObject(OpenModeEnum.omDefault, sID & " IN (" & sValue & ")", 0, "", 0, , False) Then
                        GetNewDatasetFromSelection = oRS
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, GetMessageTitle())
        End Try
    End Function

#End Region

End Class
