' Builds and drives the Outlook command bar controls shown on a contact window, and derives a
' unique code for a contact. Two pairs of controls are made: an action button with an action
' popup, and an associate button with an associate popup. The Set...State methods show one control
' of each pair and hide the other, depending on whether the add-in is connected. Each action
' sub-button stores its action number in Tag and its open mode and contact type in Parameter,
' joined by "#". HandleActionButtonClick reads these fields back and runs the action for the
' record linked to the contact. Each method catches its own exceptions and shows them in a message
' box rather than rethrowing.
#Region "Imports"

Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports EvmeVio
Imports DynaTypes
Imports Tordezo.Accounting.Addins.Outlook.Constants


#End Region

Partial Friend NotInheritable Class ContactCommon

#Region " Methods "

#Region "Private Methods"


    ''' <summary>
    ''' Returns an upper-case code that ValidateDuplicate no longer reports as taken in
    ''' dataSet.Section. In emEdit mode the code comes from the contact's name fields. In any other
    ''' mode it comes from NickName, then CustomerID, and stays empty if neither is set. Example in
    ''' edit mode for a person with LastName "Martin" and FirstName "Alexandra": "Mart" + "Alex"
    ''' gives "MARTALEX".
    ''' </summary>
    Private Shared Function GenerateCode(ByVal type As ContactType, ByVal editMode As EditModeEnum, _
                                     ByVal contact As Microsoft.Office.Interop.Outlook.ContactItem, _
                                     ByVal dataSet As IDataSet) As String

        Dim code As String = ""

        If editMode = EditModeEnum.emEdit Then
            If (type = ContactType.Customer) Or (type = ContactType.Supplier) Then
                ' Customers and suppliers prefer the company name. Left keeps at most 8
                ' characters, and a shorter name is kept whole.
                If Not contact.CompanyName Is Nothing AndAlso _
                contact.CompanyName <> String.Empty Then
                    code = Left(contact.CompanyName, 8)
                Else
                    ' The 1/0 flags are combined with a bitwise And below: 1 And 1 is 1, which
                    ' converts to True. Any 0 gives False, which falls through to the single-name
                    ' branches.
                    Dim lastNameExist As Integer = If(Not contact.LastName Is Nothing AndAlso contact.LastName <> String.Empty, 1, 0)
                    Dim firstNameExist As Integer = If(Not contact.FirstName Is Nothing AndAlso contact.FirstName <> String.Empty, 1, 0)
                    If lastNameExist And firstNameExist Then
                        code = Left(contact.LastName, 4) + Left(contact.FirstName, 4)
                    ElseIf Not contact.LastName Is Nothing AndAlso contact.LastName <> String.Empty Then
                        code = Left(contact.LastName, 4)
                    ElseIf Not contact.FirstName Is Nothing AndAlso contact.FirstName <> String.Empty Then
                        code = Left(contact.FirstName, 4)
                    Else
                        code = String.Empty
                    End If
                End If
            Else
                ' Contact types other than Customer and Supplier ignore the company name and go
                ' straight to the last-name/first-name rule.
                Dim lastNameExist As Integer = If(Not contact.LastName Is Nothing AndAlso contact.LastName <> String.Empty, 1, 0)
                Dim firstNameExist As Integer = If(Not contact.FirstName Is Nothing AndAlso contact.FirstName <> String.Empty, 1, 0)
                If lastNameExist And firstNameExist Then
                    code = Left(contact.LastName, 4) + Left(contact.FirstName, 4)
                ElseIf Not contact.LastName Is Nothing AndAlso contact.LastName <> String.Empty Then
                    code = Left(contact.LastName, 4)
                ElseIf Not contact.FirstName Is Nothing AndAlso contact.FirstName <> String.Empty Then
                    code = Left(contact.FirstName, 4)
                Else
                    code = String.Empty
                End If
            End If
        Else
            ' An empty nickname is treated like a missing one, so the customer ID is consulted
            ' instead.
            If Not contact.NickName Is Nothing AndAlso contact.NickName <> String.Empty Then
                code = contact.NickName
            ElseIf Not contact.CustomerID Is Nothing Then
                code = contact.CustomerID
            End If
        End If

        ' ind starts at 1 and grows by one on each clash. Example: "MartAlex" taken gives
        ' "MartAlex1"; that taken too gives "MartAlex2", because a trailing digit is replaced
        ' rather than appended to. A code that already ends in a digit, such as "ABC7", becomes
        ' "ABC1" on its first clash. An empty code becomes "1".
        Dim ind As Integer = 1
        While ValidateDuplicate(dataSet.Section, dataSet, code)
            If IsNumeric(Right(code, 1)) Then
                code = code.Remove(code.Length - 1, 1) + ind.ToString
            Else
                code = code + ind.ToString
            End If
            ind += 1

        End While

        ' Upper-casing happens only after the loop, so ValidateDuplicate is given the code in its
        ' original casing.
        code = code.ToUpper()
        Return code
    End Function

#Region " Other Classes Functions"
    ''' <summary>
    ''' Asks the AlmeVan country helper to create the named country and returns the value
    ''' CreateCountry gives back. If an exception is shown, nothing is assigned, so the function
    ''' returns 0.
    ''' </summary>
    Private Shared Function GetCountryId(ByVal CountryName As String) As Long
        Try
            Dim country As AlmeVan.CCountryHelper
            country = New AlmeVan.CCountryHelperClass
            GetCountryId = country.CreateCountry(CountryName)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
        End Try

    End Function
#End Region

#End Region

#Region "Public Functions"

#Region "Action Subbuttons"


    ''' <summary>
    ''' Creates the action button and action popup, then fills the popup with per-type sub-buttons
    ''' and returns them in a new ArrayList. Returns Nothing if controls is Nothing or if anything
    ''' throws. contactButtonAction and contactPopupAction are ByRef so the caller keeps the
    ''' controls for later calls to SetActionButtonsState.
    ''' </summary>
    Public Shared Function CreateActionsButton(ByVal controls As Microsoft.Office.Core.CommandBarControls, ByVal types As Collection, ByRef contactButtonAction As Microsoft.Office.Core.CommandBarButton, ByRef contactPopupAction As Microsoft.Office.Core.CommandBarPopup, ByVal rereateButtons As Boolean, ByVal contactButtonActionClick As Microsoft.Office.Core._CommandBarButtonEvents_ClickEventHandler, ByVal ActionButtonClick As Microsoft.Office.Core._CommandBarButtonEvents_ClickEventHandler) As ArrayList
        Try
            If controls Is Nothing Then Return Nothing

            ' A control is replaced only when it does not exist yet or rereateButtons is True. The
            ' last argument of Controls.Add marks the control as temporary, so Office does not
            ' keep it after the application closes.
            If contactButtonAction Is Nothing Or rereateButtons Then
                contactButtonAction = CType(controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True), Microsoft.Office.Core.CommandBarButton)
                With contactButtonAction

                        .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(7267, Nothing)
                        ' Both controls start hidden. SetActionButtonsState decides later which
                        ' one is shown.
                        .Visible = False
                        .BeginGroup = True
                        .Tag = Guid.NewGuid().ToString

                End With
                ' The click handler is wired only to the plain button. The popup has no click
                ' handler; its sub-buttons get theirs in CreateActionButton.
                If Not contactButtonAction Is Nothing Then AddHandler contactButtonAction.Click, contactButtonActionClick
            End If
            If contactPopupAction Is Nothing Or rereateButtons Then
                contactPopupAction = CType(controls.Add(Microsoft.Office.Core.MsoControlType.msoControlPopup, , , , True), Microsoft.Office.Core.CommandBarPopup)
                With contactPopupAction
                        .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(7267, Nothing)
                        .Visible = False
                        .BeginGroup = True
                End With
            End If
            Dim actionBttons As New ArrayList

            ' The Collection is 1-based, so Item(1) is the only entry. With a single type, its
            ' buttons go straight into the action popup. With several types, each gets its own
            ' sub-popup captioned from GetTextFromType.
            If types.Count = 1 Then
                CreateActionsButtonByType(CType(types.Item(1), ContactType), contactPopupAction, actionBttons, ActionButtonClick)
            Else
                For Each itemType As ContactType In types
                    ' CustContact and SuppContact get no sub-popup in the multi-type case.
                    ' CreateActionsButtonByType adds no buttons for them either.
                    If itemType <> ContactType.CustContact And itemType <> ContactType.SuppContact Then
                        Dim contactPopup As Microsoft.Office.Core.CommandBarPopup
                        contactPopup = CType(contactPopupAction.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlPopup, , , , True), Microsoft.Office.Core.CommandBarPopup)
                        With contactPopup
                            .Caption = GetTextFromType(itemType, True, False)
                            .Visible = True
                            .Tag = Guid.NewGuid().ToString
                        End With
                        ' CreateActionsButtonByType adds to and returns the same list, so buttons
                        ' from every type collect in actionBttons.
                        actionBttons = CreateActionsButtonByType(itemType, contactPopup, actionBttons, ActionButtonClick)
                    End If
                Next

            End If


            Return actionBttons
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Adds the fixed set of buttons for one contact type to popupTypeButton and appends them to
    ''' actionsButton. Customer gets 10 buttons, Supplier 9, Employee 1, and the two contact-person
    ''' types none. Buttons that show or zoom an existing record use fomRecordLocator; buttons that
    ''' create a document use fomRecordCreator.
    ''' </summary>
    Private Shared Function CreateActionsButtonByType(ByVal itemType As ContactType, ByRef popupTypeButton As Microsoft.Office.Core.CommandBarPopup, ByVal actionsButton As ArrayList, ByVal ActionButtonClick As Microsoft.Office.Core._CommandBarButtonEvents_ClickEventHandler) As ArrayList

        ' One GUID is shared by every button made in this call, so the buttons of one type carry
        ' the same Tag prefix before "#".
        Dim groupTag As String = Guid.NewGuid().ToString
        Try
            If itemType = ContactType.Customer Then
                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7268, Nothing), TordezoHandler.AddInAction.ShowForm, groupTag, FormOpenModeEnum.fomRecordLocator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7269, Nothing), TordezoHandler.AddInAction.ZoomTransactions, groupTag, FormOpenModeEnum.fomRecordLocator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7270, Nothing), TordezoHandler.AddInAction.ReceivePayment, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)


                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7271, Nothing), TordezoHandler.AddInAction.CreateCheck, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)


                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7272, Nothing), TordezoHandler.AddInAction.CreateInvoice, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)


                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7273, Nothing), TordezoHandler.AddInAction.CreateOrder, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7274, Nothing), TordezoHandler.AddInAction.CreateQuotation, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7275, Nothing), TordezoHandler.AddInAction.CreateCreditNote, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7531, Nothing), TordezoHandler.AddInAction.CreateCashSale, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7532, Nothing), TordezoHandler.AddInAction.CreateAdminChange, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)


            ElseIf itemType = ContactType.Supplier Then
                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7276, Nothing), TordezoHandler.AddInAction.ShowForm, groupTag, FormOpenModeEnum.fomRecordLocator, actionsButton, ActionButtonClick)
                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7277, Nothing), TordezoHandler.AddInAction.ZoomTransactions, groupTag, FormOpenModeEnum.fomRecordLocator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7278, Nothing), TordezoHandler.AddInAction.CreatePayment, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

                ' The supplier check button reuses the same text number as the customer check
                ' button, so both show the same caption.
                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7271, Nothing), TordezoHandler.AddInAction.CreateCheck, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7279, Nothing), TordezoHandler.AddInAction.CreatePurchaseOrder, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7281, Nothing), TordezoHandler.AddInAction.CreateReceptionWOBill, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)
                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7280, Nothing), TordezoHandler.AddInAction.CreateReceptionWBill, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)
                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7530, Nothing), TordezoHandler.AddInAction.CreateReceiveBill, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7282, Nothing), TordezoHandler.AddInAction.CreateExpense, groupTag, FormOpenModeEnum.fomRecordCreator, actionsButton, ActionButtonClick)

            ElseIf itemType = ContactType.Employee Then
                CreateActionButton(itemType, popupTypeButton, Tordezo.Accounting.Foundation.Application.AppObject.GetText(7283, Nothing), TordezoHandler.AddInAction.ShowForm, groupTag, FormOpenModeEnum.fomRecordLocator, actionsButton, ActionButtonClick)

            ElseIf itemType = ContactType.CustContact Then
            ElseIf itemType = ContactType.SuppContact Then
            End If

            Return actionsButton
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Adds one visible button to contactPopupAction, encodes its action and context in Tag and
    ''' Parameter, wires ActionButtonClick, and appends it to ActionBttons. With illustrative
    ''' values, open mode 1 and type 2 give Parameter "1#2". If anything throws, the button is not
    ''' added to the list, but the caller goes on with the next button.
    ''' </summary>
    Private Shared Sub CreateActionButton(ByVal type As ContactType, ByRef contactPopupAction As Microsoft.Office.Core.CommandBarPopup, ByVal caption As String, ByVal action As TordezoHandler.AddInAction, ByVal tag As String, ByVal openMode As FormOpenModeEnum, ByRef ActionBttons As ArrayList, ByVal ActionButtonClick As Microsoft.Office.Core._CommandBarButtonEvents_ClickEventHandler)

        Try

            Dim ActionButton As Microsoft.Office.Core.CommandBarButton
            ActionButton = CType(contactPopupAction.Controls.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True), Microsoft.Office.Core.CommandBarButton)
            With ActionButton
                .Caption = caption
                .Visible = True
                ' Tag is "group GUID#action number". HandleActionButtonClick reads the action from
                ' the part after "#".
                .Tag = tag + "#" + CType(action, Integer).ToString
                ' Parameter is "open mode#contact type". HandleActionButtonClick reads the type
                ' with the flag False and the open mode with the flag True.
                .Parameter = CType(openMode, Integer).ToString + "#" + CType(type, Integer).ToString
            End With
            AddHandler ActionButton.Click, ActionButtonClick
            ActionBttons.Add(ActionButton)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
        End Try

    End Sub

#Region "SET Action buttons state"
    ''' <summary>
    ''' When connected, the action popup is shown and the plain action button hidden; when
    ''' disconnected, the reverse. Each control is checked for Nothing on its own, so either may be
    ''' missing.
    ''' </summary>
    Public Shared Sub SetActionButtonsState(ByVal connected As Boolean, ByVal contactButtonAction As Microsoft.Office.Core.CommandBarButton, ByVal contactPopupAction As Microsoft.Office.Core.CommandBarPopup)

        Try


            If connected Then
                If Not contactPopupAction Is Nothing Then contactPopupAction.Visible = True
                If Not contactButtonAction Is Nothing Then contactButtonAction.Visible = False
            Else
                If Not contactPopupAction Is Nothing Then contactPopupAction.Visible = False
                If Not contactButtonAction Is Nothing Then contactButtonAction.Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
        End Try

    End Sub

#End Region
#Region "Handle Actions Button Click"
    ''' <summary>
    ''' Runs the action encoded in a clicked sub-button against the record linked to contactItem.
    ''' The chain is: decode the contact type from Parameter, require GetParameterByType to give a
    ''' non-Nothing result, require the contact's stored database id to match the open database,
    ''' then read the linked record number from the type's user property. If any step fails, the
    ''' method does nothing, and a Nothing contactItem is ignored.
    ''' </summary>
    Public Shared Sub HandleActionButtonClick(ByVal ctrl As Microsoft.Office.Core.CommandBarButton, ByVal contactItem As Microsoft.Office.Interop.Outlook.ContactItem)
        Dim HandlerObject As New TordezoHandler

        Try

            If Not contactItem Is Nothing Then
                Dim itemType As ContactType
                itemType = CType(AddInCommon.ParameterValueFromButtonTag(ctrl.Parameter, False), ContactType)
                If Not GetParameterByType(itemType) Is Nothing Then
                    ' Only DatabaseCompare.Same goes on, so a contact linked from another database
                    ' never triggers an action here.
                    Dim dbCompare As DatabaseCompare = VerifyDifferentDatabaseId(itemType, contactItem.UserProperties, Tordezo.Foundation.Instances.Application.Database.DatabaseID, True)
                    If dbCompare = DatabaseCompare.Same Then
                        Dim userProperty As Microsoft.Office.Interop.Outlook.UserProperty = GetUserPropertyFromType(contactItem.UserProperties, itemType)
                        ' The user property value is converted to Integer and passed as the record
                        ' id. The action and open mode are decoded from Tag and Parameter in the
                        ' same call.
                        If Not userProperty Is Nothing Then _
                            HandlerObject.DoTordezoAction(CType(userProperty.Value, Integer), _
                                                      itemType, _
                                                      CType(AddInCommon.ParameterValueFromButtonTag(ctrl.Tag, False), TordezoHandler.AddInAction), CType(AddInCommon.ParameterValueFromButtonTag(ctrl.Parameter, True), FormOpenModeEnum), contactItem)
                        ' DisposeObject is called whether or not a user property was found.
                        AddInCommon.DisposeObject(userProperty)
                    End If
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
        End Try

    End Sub

#End Region
#End Region

#Region "Associate Button"

    ''' <summary>
    ''' Unlike CreateActionsButton, this always adds a new button and popup without checking for
    ''' existing ones. Both start visible until SetAssociateButtonsState is called. A Nothing
    ''' controls throws at the first Add, is shown in a message box, and Nothing is returned.
    ''' </summary>
    Public Shared Function CreateAssociateButtons(ByVal controls As Microsoft.Office.Core.CommandBarControls, ByRef associateButton As Microsoft.Office.Core.CommandBarButton, _
                                      ByRef associatePopup As Microsoft.Office.Core.CommandBarPopup, _
                                      ByVal associateMainButtonClick As Microsoft.Office.Core._CommandBarButtonEvents_ClickEventHandler, _
                                      ByVal AssociateButtonClick As Microsoft.Office.Core._CommandBarButtonEvents_ClickEventHandler) As ArrayList
        Try

            With controls
                associateButton = CType(.Add(Microsoft.Office.Core.MsoControlType.msoControlButton, , , , True), Microsoft.Office.Core.CommandBarButton)

                With associateButton
                    .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(7304, Nothing)
                    .Tag = Guid.NewGuid().ToString
                    .Visible = True
                    .BeginGroup = True
                End With
                If Not associateButton Is Nothing Then AddHandler associateButton.Click, associateMainButtonClick
                associatePopup = CType(.Add(Microsoft.Office.Core.MsoControlType.msoControlPopup, , , , True), Microsoft.Office.Core.CommandBarPopup)
                With associatePopup
                    .Caption = Tordezo.Accounting.Foundation.Application.AppObject.GetText(7305, Nothing)
                    .Visible = True
                    .BeginGroup = True
                End With


                ' The popup's items come from CreateSubButtons, and the list it returns is passed
                ' back to the caller as is.
                Return CreateSubButtons(associatePopup, ContactWindowType.None, AssociateButtonClick, True)
            End With
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Follows the same pattern as SetActionButtonsState. When connected, the associate popup is
    ''' shown and the single associate button hidden; when disconnected, the reverse. Nothing
    ''' controls are skipped.
    ''' </summary>
    Public Shared Sub SetAssociateButtonsState(ByVal connected As Boolean, _
                                               ByVal associateButton As Microsoft.Office.Core.CommandBarButton, _
                                               ByVal associatePopup As Microsoft.Office.Core.CommandBarPopup)
        Try

            If connected Then
                If Not associateButton Is Nothing Then associateButton.Visible = False
                If Not associatePopup Is Nothing Then associatePopup.Visible = True
            Else
                If Not associateButton Is Nothing Then associateButton.Visible = True
                If Not associatePopup Is Nothing Then associatePopup.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, AddInCommon.GetMessageTitle)
        End Try


    End Sub
#End Region

#End Region

#End Region

End Class
