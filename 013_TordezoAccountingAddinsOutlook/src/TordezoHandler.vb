' Opens accounting forms for Outlook contacts. DoTordezoAction first checks that the contact's
' stored link still points to an existing record, then resolves a form id from the action and
' contact type, builds a record key and a set of prefilled properties, and asks the application
' utilities to show the form. Form ids are read from the application's declares object, and the
' invoicing actions can all resolve to one shared form when an application setting is on. Most
' methods catch exceptions, show them in a message box and return an empty string or Nothing so
' that callers stop. OpenTordezoAccounting separately launches the system manager, with or without
' auto-connect depending on whether a database connection exists.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Outlook
Imports Tordezo.Foundation
Imports Tordezo.Accounting.Foundation

Friend Class TordezoHandler

    ''' <summary>
    ''' GetFormIdFromAction maps each action to a form id, and BuildPropertiesFromAction decides
    ''' which values are prefilled for it.
    ''' </summary>
    Public Enum AddInAction
        ShowForm = 1
        ZoomTransactions = 2
        ReceivePayment = 3
        CreateCheck = 4

        CreateInvoice = 5
        CreateOrder = 6
        CreateQuotation = 7
        CreateCreditNote = 8
        CreatePayment = 9
        CreatePurchaseOrder = 10
        CreateReceptionWBill = 11
        CreateReceptionWOBill = 12
        CreateReceiveBill = 13
        CreateExpense = 14
        CreateAdminChange = 15
        CreateCashSale = 16
        ShowWizardEmploymentRecord = 17
    End Enum

    <DllImport("user32", EntryPoint:="SendMessageA", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessageA(ByVal hwnd As IntPtr, ByVal wMsg As IntPtr, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

#Region "Methods"

    Public Sub ShowActionWizard()
        Try
            ' The custom wizard form opens in default mode with an empty key, so it is not tied to
            ' any contact record.
            Dim formId As String = CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_OUTLOOK_CUSTOM_WIZARD
            Tordezo.Foundation.Instances.Application.Utils.ShowObjectInSystemManager(formId, EvmeVio.FormOpenModeEnum.fomDefault, "")
        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try

    End Sub

    Public Sub DoTordezoAction(ByVal idValue As Integer, ByVal type As ContactCommon.ContactType, _
                                ByVal action As AddInAction, ByVal openMode As EvmeVio.FormOpenModeEnum, _
                                ByVal contact As ContactItem)

        Dim objectId As String
        Dim ObjectKey As String = String.Empty

        Try
            ' Stops silently when the contact has no stored link; a link to a record that no
            ' longer exists is warned about and removed inside the check.
            If Not VerifyAssociationBeforeAction(contact, type) Then Exit Sub

            ' An empty form id means the action does not apply to this contact type, e.g.
            ' ZoomTransactions for an Employee, so the user gets a warning text from the
            ' application instead of an error.
            If GetFormIdFromAction(action, type) = "" Then
                MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(7295, Nothing), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle())
                Exit Sub
            End If

            objectId = GetFormIdFromAction(action, type)

            ' The key is built for every mode but insert, which passes an empty key and takes
            ' its values from the properties. Example: idValue 42 gives "<id field of the type>=42".
            If (openMode <> EvmeVio.FormOpenModeEnum.fomRecordCreator) Then
                ObjectKey = ContactCommon.GetIdByType(type) & "=" & idValue
            End If

            ' The properties argument is Nothing when the action prefills nothing, as with
            ' ShowForm or ZoomTransactions.
            Tordezo.Foundation.Instances.Application.Utils.ShowObjectInSystemManager(objectId, openMode, ObjectKey, BuildPropertiesFromAction(action, idValue, type))

        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Sub

    ''' <summary>
    ''' Open Tordezo Accounting On Configuration Mode
    ''' </summary>
    Public Sub OpenTordezoAccounting()
        Try
            Dim communicationDoc As MSXML2.IXMLDOMDocument2

            ' Without a database connection the system manager receives a hand-built XML document
            ' whose Root element carries the configuration path and this application's main window
            ' handle, and it launches with no auto-start action.
            If Tordezo.Foundation.Instances.Application.Database.Connection Is Nothing Then  ' no connection
                communicationDoc = Tordezo.Foundation.Instances.Application.Utils.CreateXMLDocument()

                Dim root As MSXML2.IXMLDOMElement = communicationDoc.createElement("Root")

                root.setAttribute("Config", Tordezo.Foundation.Instances.Application.Path)
                root.setAttribute("SenderhWnd", Tordezo.Foundation.Instances.Application.MainFormhWnd)

                communicationDoc.appendChild(root)

                Tordezo.Foundation.Instances.Application.Utils.LaunchSystemManager(RalleRix.AutoStartActionEnum.asaNone, communicationDoc, True)
            Else    ' connected
                ' With a connection the prepared communication document is passed and the system
                ' manager is asked to auto-connect.
                communicationDoc = Tordezo.Foundation.Instances.Application.Utils.CreateCommunicationDocument()

                Tordezo.Foundation.Instances.Application.Utils.LaunchSystemManager(RalleRix.AutoStartActionEnum.asaAutoConnect, communicationDoc)
            End If
        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Sub

#End Region

#Region "Helper methods"

    ''' <summary>
    ''' Returns the values a form should be prefilled with, keyed by field name, or Nothing when the
    ''' action needs none.
    ''' </summary>
    Private Function BuildPropertiesFromAction(ByVal action As AddInAction, ByVal idValue As Integer, _
                                               ByVal type As ContactCommon.ContactType) As LormeVio.CProperties

        Dim prop As LormeVio.CProperties = New LormeVio.CProperties

        Try
            Select Case action
                ' All customer-side actions name the customer. CashSale and ReceivePayment get
                ' only that id, while the other five also get an invoice type, because some of
                ' them resolve to the same form; CreateInvoice and CreateAdminChange, for example,
                ' both use FORM_INVOICE.
                Case AddInAction.CreateCashSale, AddInAction.CreateAdminChange, AddInAction.CreateInvoice, AddInAction.CreateOrder, AddInAction.CreateQuotation, AddInAction.CreateCreditNote, AddInAction.ReceivePayment
                    prop.Add("ExCustID", idValue)

                    Select Case action
                        Case AddInAction.CreateAdminChange
                            prop.Add("InvoiType", SyraLia.InvoiceTypeEnum.itAdministrativeCharge)

                        Case AddInAction.CreateInvoice
                            prop.Add("InvoiType", SyraLia.InvoiceTypeEnum.itRegular)

                        Case AddInAction.CreateOrder
                            prop.Add("InvoiType", SyraLia.InvoiceTypeEnum.itOrder)

                        Case AddInAction.CreateCreditNote
                            prop.Add("InvoiType", SyraLia.InvoiceTypeEnum.itCreditNotice)

                        Case AddInAction.CreateQuotation
                            prop.Add("InvoiType", SyraLia.InvoiceTypeEnum.itQuote)

                    End Select

                ' A check is made out to whoever the contact is, so the prefilled key depends on
                ' the contact type; any type outside these five adds nothing.
                Case AddInAction.CreateCheck
                    Select Case type
                        Case ContactCommon.ContactType.Customer
                            prop.Add("ExCustId", idValue)
                        Case ContactCommon.ContactType.Supplier
                            prop.Add("ExSuppId", idValue)
                        Case ContactCommon.ContactType.Employee
                            prop.Add("ExEmplId", idValue)
                        Case ContactCommon.ContactType.CustContact, ContactCommon.ContactType.SuppContact
                            ' For a contact person the generic ID field is passed instead of a
                            ' customer, supplier or employee id.
                            prop.Add("ID", idValue)
                    End Select

                Case AddInAction.CreatePayment, AddInAction.CreatePurchaseOrder, AddInAction.CreateReceptionWBill, AddInAction.CreateReceptionWOBill, AddInAction.CreateReceiveBill, AddInAction.CreateExpense
                    prop.Add("ExSuppId", idValue)
                Case AddInAction.ShowWizardEmploymentRecord
                    ' The employee id is looked up rather than taken from idValue: the record of
                    ' the given type is opened by its id field and its EmplId member is read. For
                    ' example, idValue 7 opens the record whose id field equals 7.
                    prop.Add("EmplId", GetMemberValueFromType(idValue, type, "EmplId"))

            End Select

            ' An empty set is returned as Nothing, e.g. for ShowForm, ZoomTransactions, or
            ' CreateCheck with an unlisted contact type.
            If prop.Count > 0 Then
                Return prop
            Else
                Return Nothing
            End If

        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps each of the five contact types to its information form; any other type yields an empty
    ''' string, which makes ShowForm unavailable for it.
    ''' </summary>
    Private Function GetFormIdByContactType(ByVal type As ContactCommon.ContactType) As String
        Try
            Select Case type
                Case ContactCommon.ContactType.Customer
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_CUST_INFO
                Case ContactCommon.ContactType.Supplier
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_SUPP_INFO
                Case ContactCommon.ContactType.Employee
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_EMPL_INFO
                Case ContactCommon.ContactType.CustContact
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_CUST_CONTACT
                Case ContactCommon.ContactType.SuppContact
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_SUPP_CONTACT
                Case Else ' other
                    Return ""
            End Select
        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' An empty result means the action is not available. DoTordezoAction relies on this to warn
    ''' the user.
    ''' </summary>
    Private Function GetFormIdFromAction(ByVal action As AddInAction, ByVal type As ContactCommon.ContactType) As String
        Try
            Select Case action
                Case AddInAction.ShowForm
                    Return GetFormIdByContactType(type)
                ' Transaction zoom exists only for customers and suppliers; every other contact
                ' type gets an empty id.
                Case AddInAction.ZoomTransactions
                    Select Case type
                        Case ContactCommon.ContactType.Customer
                            Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_ZOOM_CUST
                        Case ContactCommon.ContactType.Supplier
                            Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_ZOOM_SUPP

                        Case Else ' other
                            Return ""
                    End Select

                Case AddInAction.ReceivePayment
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_PAYMENT

                Case AddInAction.CreateCheck
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_CHQ

                Case AddInAction.CreateExpense
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_EXP_ENTRIES

                ' GetInvoicingFormId has no handler of its own, so an exception raised while it
                ' reads settings or declares is caught and reported here.
                Case AddInAction.CreateInvoice, AddInAction.CreateOrder, AddInAction.CreateQuotation, AddInAction.CreateCreditNote, AddInAction.CreateAdminChange, AddInAction.CreateCashSale
                    Return GetInvoicingFormId(action)

                Case AddInAction.CreatePurchaseOrder
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_PURCHASE

                Case AddInAction.CreatePayment
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_SUPP_PAYMENT

                Case AddInAction.CreateReceptionWBill
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_PURCHASE_RECEIVEITEMS_WITHBILL

                Case AddInAction.CreateReceptionWOBill
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_PURCHASE_RECEIVEITEMS

                Case AddInAction.CreateReceiveBill
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_PURCHASE_RECEIVEBILL

                Case AddInAction.ShowWizardEmploymentRecord
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_ROE_WIZARD

                Case Else

                    Return ""
            End Select
        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
            Return ""
        End Try
    End Function

    Private Function GetInvoicingFormId(ByVal action As AddInAction) As String
        ' When this setting is on, every invoicing action opens the single invoicing form, and the
        ' invoice type added by BuildPropertiesFromAction tells that form which document to
        ' create.
        If CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Settings, ValraTro._CSettings).GetSetting(ValraTro.DynaPhoenixAppSettings.pasOpenInvoicingModeFromDrill) Then
            Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_INVOICING
        Else
            Select Case action
                Case AddInAction.CreateCreditNote
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_INVOICE_CREDITS
                Case AddInAction.CreateInvoice
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_INVOICE
                Case AddInAction.CreateOrder
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_INVOICE_ORDERS
                Case AddInAction.CreateQuotation
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_INVOICE_QUOTES
                Case AddInAction.CreateAdminChange
                    ' Administrative charges share the regular invoice form; the InvoiType value
                    ' itAdministrativeCharge set in BuildPropertiesFromAction is what tells them
                    ' apart.
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_INVOICE
                Case AddInAction.CreateCashSale
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_INVOICE_CASH_SALES
                Case AddInAction.CreatePurchaseOrder
                    Return CType(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).Declares, ValraTro._CDeclares).FORM_PURCHASE
                Case Else
                    Return ""
            End Select
        End If

    End Function

    ''' <summary>
    ''' Translates customer, supplier and employee to three-letter codes; every other type gives an
    ''' empty string.
    ''' </summary>
    Private Function GetPayToType(ByVal type As ContactCommon.ContactType) As String
        Select Case type
            Case ContactCommon.ContactType.Customer
                Return "CUS"
            Case ContactCommon.ContactType.Supplier
                Return "SUP"
            Case ContactCommon.ContactType.Employee
                Return "EMP"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Reads one member of the header record of the given contact type, or returns Nothing if that
    ''' record cannot be found or any step fails.
    ''' </summary>
    Private Function GetMemberValueFromType(ByVal idValue As Integer, _
                                            ByVal type As ContactCommon.ContactType, _
                                            ByVal memberName As String) As Object

        Dim dataObject As RalleRix.CDataObject
        Dim value As Object = Nothing

        Try
            ' The data object is chosen by contact type, so the same id can mean different records
            ' for different types.
            dataObject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(ContactCommon.GetDataIdFromType(type))
            With dataObject
                ' Opens read-only with a filter such as "<id field of the type>=42" for idValue
                ' 42; a False result or an empty data set leaves value as Nothing.
                If .Sections.Header.DataSet.OpenObject(EvmeVio.OpenModeEnum.omReadOnly, ContactCommon.GetIdByType(type) & "=" & idValue) Then
                    If Not .Sections.Header.DataSet.EOF Then
                        value = .Sections.Header.Members.Item(memberName).Value.CurrentValue
                    End If
                End If

                ' The data set is closed whether or not a row was read, so each lookup leaves
                ' nothing open on the normal path.
                .Sections.Header.DataSet.CloseObject()
            End With
        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try

        Return value
    End Function

    ''' <summary>
    ''' Returns True only when the contact carries a link property for this type and the linked
    ''' record still exists. Every other path ends without a Return, which gives the Boolean default
    ''' False.
    ''' </summary>
    Private Function VerifyAssociationBeforeAction(ByVal contact As ContactItem, ByVal type As ContactCommon.ContactType) As Boolean
        Dim contactProperty As UserProperty
        Try

            contactProperty = ContactCommon.GetUserPropertyFromType(contact.UserProperties, type)
            If contactProperty IsNot Nothing Then

                ' Passing the id field itself as the member turns the lookup into an existence
                ' check. CInt throws on a value that is not numeric, and the catch below reports
                ' that.
                If GetMemberValueFromType(CInt(contactProperty.Value), type, ContactCommon.GetIdByType(type)) IsNot Nothing Then
                    Return True
                Else

                    MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(7369, Nothing), _
                        MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle())

                    ' Deleting the stale link unlinks the contact, so the next call finds no
                    ' property and stops without a warning.
                    contactProperty.Delete()

                End If
            End If
        Catch ex As System.Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, AddInCommon.GetMessageTitle())
        End Try
    End Function

#End Region

End Class
