' Shared helpers for the Outlook add-in: text IDs for localized strings, splitting "#"-delimited
' button tags, fully releasing COM wrappers, putting embedded icons on Office command bar buttons,
' searching the registry below the current user's TordezoKeyName key, reading sender and recipient
' text through Redemption, and building search criteria for a section. Nearly every helper catches
' its own exceptions, shows them in a critical message box titled by GetMessageTitle, and returns
' "", Nothing or False instead of throwing. GetMessageTitle caches its text in App_Text, so only
' the first call fetches it. Registry helpers hand open keys to the caller, and FindDynaKeyValue
' closes the base key it is given.
Option Explicit On

Imports Microsoft.Win32
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Linq
Imports System.IO


Friend Module AddInCommon
    
#Region "Constants"
    ''' <summary>
    ''' Button tags hold two parts joined by this character, read back by
    ''' ParameterValueFromButtonTag.
    ''' </summary>
    Public Const CommandButtonTagDelimiter As String = "#"
    Public Const OutlookAddInKeyName As String = "OutlookAddIn"
    Public Const TordezoKeyName As String = "SOFTWARE\\Tordezo"
    Public Const DatabaseParameter As String = "Tordezo.DbId"

    Public Const TordezoContextMenuTag As String = "TordezoContextMenu"

    '----------------------------------------------------------------------------------------------------
    '	Language constant used through addins
    '----------------------------------------------------------------------------------------------------
    Public Enum LanguageConstant
        ''' <summary>
        ''' Each member is a text ID passed to AppObject.GetText, as GetMessageTitle and AskQuestion
        ''' do.
        ''' </summary>
        DatabaseClosedBySystem = 6936
        OpenTordezo = 6929
        SaveAttachError = 6937
        SaveAttachSuccess = 6938
        AddAsAttachment = 6930
        AddAsAttachmentTo = 7264

        OptionsCaption = 6932

        OpenCompany = 5985
        CloseCompany = 5987

        ''' <summary>
        ''' TordezoName, TordezoTitle, OpenCustContact and OpenSuppContact all share 1561, so they
        ''' fetch the same text.
        ''' </summary>
        TordezoName = 1561

        CustomerLC = 7385
        Customer = 1573
        Customers = 2094

        SupplierLC = 7386
        Supplier = 1781
        Suppliers = 2095

        EmployeeLC = 7387
        Employee = 1782
        Employees = 2212

        MsgFileName = 7172

        ImportContact = 7169
        ImportContactFrom = 7265
        ExportContact = 7170
        ExportContactTo = 7266

        ImportAllError = 7353
        ImportDoneButError = 7166
        ImportAllDone = 7167
        ImportAllUpToDate = 15875
        ContactNameFound = 7168

        RecordNameFound = 7157
        AlreadyExported = 7158
        SaveContactBeforeExport = 7159
        ExportDone = 7160
        FieldDefaultValue = 7161
        WrongDate = 1264
        PropertyTooLong = 7164
        PropertyEmpty = 7163

        SelectContact = 7230
        UpdateRecord = 7231
        NoChanges = 7232
        ActionFailed = 7233
        UpdateContact = 7234
        UpdateLink = 7235

        WrongDatabase = 7448

        AssociationSuccess = 7293
        AssociationFailed = 7292
        SaveContactBeforeAssociate = 7296
        AlreadyAssociate = 7294

        ActionCaption = 7267
        AssociateCaption = 7304
        AssociateCaptionWith = 7305


        OpenCustomerFile = 7268
        OpenSupplierFile = 7276
        OpenEmployeeFile = 7283
        ShowCustomerTransactions = 7269
        ShowSupplierTransactions = 7277
        ReceivePayment = 7270
        CreatePayment = 7278
        IssueCheck = 7271
        CreateInvoice = 7272
        CreateOrder = 7273
        CreateQuotation = 7274
        CreateCreditNote = 7275

        CreatePurchaseOrder = 7279
        CreateReceiveItemsWithInvoice = 7280
        CreateReceiveItemsWithoutInvoice = 7281
        CreateExpenseEntry = 7282
        CreateCashSale = 7531
        CreateAdminChange = 7532
        CreateReceivedBill = 7530

        ActionAvailableSoon = 7295

        OpenTordezoMsg = 7289
        SelectMail = 7297

        DuplicateId = 7284

        ImportTaskStatus = 7309
        ImportTaskQuestion = 7310
        ImportTaskDontAsk = 7311
        ImportTaskYes = 1324
        ImportTaskNo = 1325
        ImportTaskCaption = 7312
        NoTaskInDatabase = 7325

        AssociationBroken = 7369
        AlreadyAssociated = 7375
        TordezoTitle = 1561

        SetDataPathParam = 7449

        OnlyMailItem = 7526
        AttachEditPermission = 8009
        SectionAddPermission = 8010
        SectionEditPermission = 8011
        MembersEditPermission = 8012

        OpenCustContact = 1561
        OpenSuppContact = 1561
        CustContact = 3898
        CustContacts = 13252
        SupplierContact = 4299
        SupplierContacts = 13253

        CreateCust = 13267
        CreateSupp = 13268
        ExportFail = 13269
        NoCompany = 13270
    End Enum
#End Region

#Region "File Path function"
#Region "ApplicationPath (Property)"
    ReadOnly Property ApplicationPath() As String
        Get
            ' Directory of the file the running assembly was loaded from, e.g. a Location of
            ' C:\AddIns\Addin.dll gives C:\AddIns.
            Dim AppPath As String = Reflection.Assembly.GetExecutingAssembly.Location
            Dim tmpFolder As String = IO.Path.GetDirectoryName(AppPath)

            Return (tmpFolder)
        End Get
    End Property
#End Region
#End Region

#Region "String Function"

#Region "ParameterValueFromButtonTag Function"
    ''' <summary>
    ''' Splits the tag on "#" and returns element 0 when firstPart is True, otherwise element 1; for
    ''' "Open#42" that is "Open" or "42". A tag without "#" has only element 0, so asking for the
    ''' second part throws, which is caught and turned into a message box and "". Parts after the
    ''' second are ignored.
    ''' </summary>
    Public Function ParameterValueFromButtonTag(ByVal buttonTag As String, Optional ByVal firstPart As Boolean = False) As String
        Try
            If firstPart Then
                Return (Split(buttonTag, CommandButtonTagDelimiter).GetValue(0))
            Else
                Return (Split(buttonTag, CommandButtonTagDelimiter).GetValue(1))
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetMessageTitle)
            Return ("")
        End Try
    End Function
#End Region

#End Region

#Region "System Function"

#Region "Close and Dispose Object"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''  Release all Outlook object before exiting the program
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub DisposeObject(ByVal obj As System.Object)
        Try
            If obj Is Nothing Then Exit Sub
            ' Only a COM wrapper has a reference count to release.
            If Not Marshal.IsComObject(obj) Then Exit Sub

            ' ReleaseComObject returns the wrapper's remaining count, and the loop repeats until
            ' it reaches zero, so the runtime wrapper is fully released even if it was handed out
            ' several times; any other variable in the process holding the same wrapper becomes
            ' unusable afterwards.
            Dim iRef As Integer = Marshal.ReleaseComObject(obj)
            WriteToTrace(String.Format("DisposeObject - Release: {0}, RefCount: {1}", obj.ToString(), iRef))

            While (iRef > 0)
                iRef = Marshal.ReleaseComObject(obj)
            End While
        Catch ex As SystemException
            WriteToTrace(String.Format("DisposeObject Exception: {0}", ex.Message))
            ' Unlike the other helpers, failures here are traced and rethrown, so the caller sees
            ' the exception.
            Throw
        Finally
            ' obj is ByVal, so this clears only the local copy; the caller's variable still points
            ' at the released wrapper and must not be used again.
            obj = Nothing
        End Try
    End Sub
#End Region

#Region "Get Embedded ICON"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''  retreive an embedded icon resource
    ''' </summary>
    ''' <param name="iconName">
    '''  icon resource to retrieve
    ''' </param>
    ''' -----------------------------------------------------------------------------
    Public Function GetEmbeddedIcon(ByVal iconName As String) As Icon
        Dim itmIcon As System.Drawing.Icon

        ' iconName must be the full manifest resource name, such as the assembly name followed by
        ' ".app.ico" as SetIconOnButton builds it; there is no Try here, so a missing resource
        ' fails in the caller.
        itmIcon = New Drawing.Icon(Assembly.GetExecutingAssembly.GetManifestResourceStream(iconName))

        Return itmIcon
    End Function

#End Region

#Region "Get Tordezo Registry Key from base Key"
    ''' <summary>
    ''' Depth-first search returning the first key, starting with baseKey itself, whose full
    ''' registry path contains findKeyName as a case-sensitive substring; subkeys are opened with
    ''' writePermission. Keys passed on the way that do not lead to the match are closed, and the
    ''' returned key stays open for the caller to close.
    ''' </summary>
    Public Function GetDynaKey(ByVal baseKey As RegistryKey, ByVal findKeyName As String, Optional ByVal writePermission As Boolean = False) As RegistryKey
        Try
            Dim subKey As RegistryKey
            Dim subKeyName As String

            If baseKey Is Nothing Then    'Finished early if no base key Found
                Return (Nothing)
            End If

            If baseKey.Name.IndexOf(findKeyName) >= 0 Then
                Return (baseKey)
            End If

            For Each subKeyName In baseKey.GetSubKeyNames()
                subKey = baseKey.OpenSubKey(subKeyName, writePermission)
                Dim foundKey As RegistryKey = GetDynaKey(subKey, findKeyName, writePermission)

                If foundKey IsNot Nothing Then
                    ' Example: base Tordezo, child V1, grandchild OutlookAddIn. The call on V1
                    ' gets OutlookAddIn back as its own subKey, so it stays open; back here subKey
                    ' is V1, which differs from the result and is closed.
                    If foundKey IsNot subKey Then subKey.Close()
                    Return (foundKey)
                Else
                    subKey.Close()
                End If
            Next

            Return (Nothing)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetMessageTitle)
            Return (Nothing)
        End Try
    End Function

    Public Function GetDynaBaseKey() As RegistryKey
        Try
            ' Opens read-only and yields Nothing when the key is absent; the caller owns the
            ' returned key.
            Return (Registry.CurrentUser.OpenSubKey(TordezoKeyName))
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetMessageTitle)
            Return (Nothing)
        End Try
    End Function

    ''' <summary>
    ''' No declared return type, so it returns Object: the named value from the key GetDynaKey
    ''' finds, defaultKeyValue when no key matches or the value is missing, and Nothing when baseKey
    ''' is Nothing or an error occurs.
    ''' </summary>
    Public Function FindDynaKeyValue(ByVal baseKey As RegistryKey, ByVal findKeyName As String, ByVal keyValueName As String, ByVal defaultKeyValue As String)
        Try
            If Not (baseKey Is Nothing) Then
                Dim tmpKey As RegistryKey = GetDynaKey(baseKey, findKeyName)

                If Not (tmpKey Is Nothing) Then
                    FindDynaKeyValue = tmpKey.GetValue(keyValueName, defaultKeyValue)
                    tmpKey.Close()
                Else
                    FindDynaKeyValue = defaultKeyValue
                End If

                ' baseKey is closed here although the caller opened it, so a key from
                ' GetDynaBaseKey can be passed straight in but not reused afterwards.
                baseKey.Close()
            Else
                FindDynaKeyValue = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetMessageTitle)
            Return (Nothing)
        End Try
    End Function

#End Region

#Region "Tordezo Context Menu Creation / Deletion"
    Public Function CreateTordezoPopupButton(ByVal commandBar As CommandBar, ByVal tag As String) As CommandBarPopup
        Try
            ' Adds the popup at the end of the bar's controls; BeginGroup puts a separator before
            ' it, the caption is the cached product title, and tag is stored on the control.
            ' Returns Nothing after showing the error if the add fails.
            CreateTordezoPopupButton = commandBar.Controls.Add(MsoControlType.msoControlPopup)

            With (CType(CreateTordezoPopupButton, CommandBarPopup))
                .Caption = GetMessageTitle()
                .Visible = True
                .Tag = tag
                .BeginGroup = True
            End With
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetMessageTitle)
            Return (Nothing)
        End Try
    End Function

    Public Function SetIconOnButton(ByVal button As CommandBarButton) As CommandBarButton
        ' Init icon
        If Not (button Is Nothing) Then
            With (button)
                ' FaceId 0 drops any built-in face so the Picture is used, and the Mask icon marks
                ' which pixels show through; both come from resources named after the assembly,
                ' e.g. assembly AddIn gives "AddIn.app.ico" and "AddIn.appmask.ico". A Nothing
                ' button is returned unchanged.
                .FaceId = 0

                .Picture = COMIPictureDispSupport.ImageToIPictureDisp(GetEmbeddedIcon(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".app.ico").ToBitmap)
                .Mask = COMIPictureDispSupport.ImageToIPictureDisp(GetEmbeddedIcon(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".appmask.ico").ToBitmap)
                .Style = Microsoft.Office.Core.MsoButtonStyle.msoButtonIconAndCaption
            End With
        End If

        Return (button)
    End Function

#End Region

#Region "WriteToTrace"
    Public Sub WriteToTrace(ByVal message As String, Optional ByVal instanceGuid As String = "")
    End Sub
#End Region

#Region "Get Sender Full name"
    Public Function GetSafeSenderName(ByRef mailItem As Microsoft.Office.Interop.Outlook.MailItem) As String
        Try
            Dim safeMailItem As New Redemption.SafeMailItem

            If safeMailItem Is Nothing Then Return ("")

            With (safeMailItem)
                ' The Outlook item is wrapped in Redemption's SafeMailItem and SenderName is read
                ' through the wrapper, which is then released with DisposeObject; any error shows
                ' a message box and returns "".
                .Item = mailItem
                GetSafeSenderName = .SenderName
            End With

            DisposeObject(safeMailItem)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetMessageTitle)
            Return ("")
        End Try
    End Function
#End Region

#Region "Get Recipient names"
    Public Function GetSafeToName(ByRef mailItem As Microsoft.Office.Interop.Outlook.MailItem) As String
        Try
            Dim safeMailItem As New Redemption.SafeMailItem

            If safeMailItem Is Nothing Then Return ("")

            With (safeMailItem)
                ' Same pattern as GetSafeSenderName, reading the item's To text through the
                ' SafeMailItem wrapper.
                .Item = mailItem
                GetSafeToName = .To
            End With

            DisposeObject(safeMailItem)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetMessageTitle)
            Return ("")
        End Try
    End Function
#End Region

#Region "Get Message Title External Function"

    ''' <summary>
    ''' Cached product title; an empty value means not yet loaded, so a GetText result of "" is
    ''' fetched again on every call.
    ''' </summary>
    Private App_Text As String
    Public Function GetMessageTitle() As String
        If App_Text = "" Then App_Text = Tordezo.Accounting.Foundation.Application.AppObject.GetText(LanguageConstant.TordezoName)
        GetMessageTitle = App_Text
    End Function

#End Region

#End Region

#Region "Criterias function"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''  Get Criterias for a section
    ''' </summary>
    ''' <param name="DataObjectId">
    '''  Company Id
    ''' </param>
    ''' <param name="Section">
    '''  Companies Section
    ''' </param>
    ''' <param name="Criterias">
    '''  Criterias for the section
    ''' </param>
    ''' -----------------------------------------------------------------------------
    Friend Function GetCriterias(ByVal DataObjectId As String, ByVal Section As EvmeVio.ISection, ByRef Criterias As String) As Boolean
        Dim SearchUtils As DynaSearchLib.CSearchUtils

        SearchUtils = New DynaSearchLib.CSearchUtils
        Dim tmpAdditionalCriterias As String = ""
        Try
            ' Search mode is a per-object database parameter named "SearchMode_" plus
            ' DataObjectId, "0" when unset.
            Dim tmpSearchMode As String = Tordezo.Foundation.Instances.Application.Database.GetParam("SearchMode_" & DataObjectId, "0")

            Select Case tmpSearchMode
                Case "3"
                    ' In mode "3", default criteria written into Criterias are used when found;
                    ' otherwise the search dialog runs and its Boolean result becomes the return
                    ' value.
                    If SearchUtils.GetDefaultCriterias(DataObjectId, Section, Criterias) Then
                        GetCriterias = True
                    Else
                        GetCriterias = SearchUtils.ShowSearch(DataObjectId, DataObjectId, Section, tmpAdditionalCriterias)
                    End If
                Case Else
                    ' Any other mode selects every record of a detail section by requiring its ID
                    ' column to be above zero; other section types keep Criterias as passed in.
                    If TypeOf (Section) Is RalleRix.CDetail Then
                        Criterias = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDName(Section) & " > 0"
                    End If

                    GetCriterias = True
            End Select

            ' Text collected by ShowSearch in tmpAdditionalCriterias is ANDed on; e.g. Criterias
            ' "A=1" and extra "B=2" give "(A=1) AND B=2", and empty Criterias becomes just the
            ' extra text.
            If tmpAdditionalCriterias <> "" Then
                If Criterias = "" Then
                    Criterias = tmpAdditionalCriterias
                Else
                    Criterias = "(" & Criterias & ") AND " & tmpAdditionalCriterias
                End If
            End If
        Catch ex As Exception
            ' After an error the function returns False, the Boolean default, and Criterias may
            ' already have been changed.
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, GetMessageTitle)
        End Try
    End Function
#End Region

End Module
