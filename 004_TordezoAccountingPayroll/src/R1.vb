Imports Tordezo.Accounting.Payroll.WSObtainInfo
Imports Tordezo.Accounting.Payroll.WSRights
Imports Tordezo.Accounting.Payroll.WSSendR1
Imports RalleRix
Imports SolmelioUIFoundation
Imports Tordezo.Foundation.Resources
Imports Tordezo.Foundation.Instances

''' <summary>
''' Exposed to COM under a fixed ProgId and class GUID, so COM clients that create the object by
''' either of them depend on these values staying unchanged.
''' </summary>
<System.Runtime.InteropServices.ProgId("Tordezo.Accounting.Payroll.R1.11")>
<Microsoft.VisualBasic.ComClass("AD8B89CE-62D6-4BC1-A7BA-10BFD416467F")> Public Class R1

#Region "Global"
    ''' <summary>
    ''' When DebugMode is set to this key, the subscription check is bypassed and every session
    ''' context sends the serial number "001" instead of the licensed customer number.
    ''' </summary>
    Private Const SolmelioDebugMode As String = "<debug-mode-key>"
    Private Const SoftwareID As String = "<software-id>"
    Private Const PartnerID As String = "<partner-id>"
    ''' <summary>
    ''' Service codes and version numbers placed in each web service session context; the directory
    ''' lookup (SW1000) resolves the URL for any of the other codes.
    ''' </summary>
    Private Const UrlServiceCode As String = "SW1000"
    Private Const UrlServiceVersionNo As String = "4.11.19.0"
    Private Const TransRightsServiceCode As String = "SW1002"
    Private Const TransRightsServiceVersionNo As String = "4.11.19.0"
    Private Const SendDocServiceCode As String = "SW1003"
    Private Const SendPaymentServiceCode As String = "SW1001"
    Private Const SendDocServiceVersionNo As String = "6.10.6.0"
    Private Const SendPaymentServiceVersionNo As String = "4.11.19.0"
    ''' <summary>
    ''' Form code attached to the session only when sending a SlipOneAndSummary document.
    ''' </summary>
    Private Const SendDocServiceFormCode As String = "250"
    ''' <summary>
    ''' Name of the XML element whose text is replaced with the transmission code before a
    ''' SlipOneAndSummary document is validated and sent.
    ''' </summary>
    Private Const TransmissionCodeElementName As String = "CodeTransmission"
    ''' <summary>
    ''' Target namespaces passed to XmlSchemaSet.Add along with the embedded schema resources; they
    ''' must match the namespace of the documents being validated.
    ''' </summary>
    Private Const R1DocumentShema As String = "http://www.mrq.gouv.qc.ca/A4W/04111900/SommaireReleves1"
    Private Const R1DocumentPaymentShema As String = "http://www.mrq.gouv.qc.ca/T1A/04111900/PaiementDPA"

#End Region

#Region "Input or output parameters"
    'Input parameters
    Private _debugId As String = ""
    ''' <summary>
    ''' Directory endpoint; when left empty, GetWebServiceEndPoint falls back to the application
    ''' setting.
    ''' </summary>
    Private _baseUrl As String = ""
    Private _year As Integer
    Private _employerFileNumber As String = ""
    Private _userName As String = ""
    Private _userPassword As String = ""
    ''' <summary>
    ''' Mapped to a two-letter code by GetTypeSdu and sent as TypeSdu in the rights and send
    ''' sessions.
    ''' </summary>
    Private _sduType As FiscalRefType
    Private _seqNumber As String = ""
    ''' <summary>
    ''' Transmission code written into the document; it is filled from the rights service on first
    ''' need and then reused for later sends.
    ''' </summary>
    Private _strTransCode As String = ""
    ''' <summary>
    ''' Service URLs cached after the first directory lookup that reports the service as available,
    ''' so later calls skip the directory.
    ''' </summary>
    Private _ContRightsUrl As String = ""
    Private _SendUrl As String = ""
    ''' <summary>
    ''' Credentials obtained once by GetSecurityCredentials and reused for every web service call on
    ''' this instance.
    ''' </summary>
    Private _security As Net.ICredentials
    Private _result As ResultRights
    ''' <summary>
    ''' Set by validation errors or missing data; CheckTransmission returns its negation, so it must
    ''' be reset before each validation.
    ''' </summary>
    Private _stopSending As Boolean

    'Output informations
    Private _contributionRights As Retour
    ''' <summary>
    ''' Reference number and date from the last acknowledgement that carried a Reference; they are
    ''' not cleared between sends.
    ''' </summary>
    Private _SendRefNo As String = ""
    Private _SendDate As Date
    ''' <summary>
    ''' Chooses the service code, version, form code and schema used for a send; None makes
    ''' SendXMLDocument return False without doing anything.
    ''' </summary>
    Private _sendType As SendDocumentType

#End Region

#Region "public member variable"
    ''' <summary>
    ''' Each non-None value maps to a code in GetTypeSdu; None sends an empty TypeSdu.
    ''' </summary>
    Public Enum FiscalRefType
        None
        CorpTax
        SourceDeductions
        Taxes
    End Enum

    ''' <summary>
    ''' Sent as "V" or "T"; None is silently turned into VentilatedByPeriod on first use.
    ''' </summary>
    Public Enum ResultRights
        None
        VentilatedByPeriod
        Total
    End Enum

    Public Enum SendDocumentType
        None
        SlipOneAndSummary
        SlipOneSummaryPayment
    End Enum
#End Region

#Region "public properties"
    ''' <summary>
    ''' An empty value means the endpoint stored in application settings is used.
    ''' </summary>
    Public WriteOnly Property WebServiceEndPoint() As String
        Set(ByVal Value As String)
            _baseUrl = Value
        End Set
    End Property

    Public Property FiscalYear() As Integer
        Get
            Return _year
        End Get
        Set(ByVal Value As Integer)
            _year = Value
        End Set
    End Property

    Public WriteOnly Property RightsInformationResult() As ResultRights
        Set(ByVal Value As ResultRights)
            _result = Value
        End Set
    End Property

    ''' <summary>
    ''' If either the name or the password is non-empty, credentials are built from these two values
    ''' and the login dialog is never shown.
    ''' </summary>
    Public WriteOnly Property AuthName() As String
        Set(Value As String)
            _userName = Value
        End Set
    End Property

    Public WriteOnly Property AuthPassword() As String
        Set(Value As String)
            _userPassword = Value
        End Set
    End Property

    Public WriteOnly Property CompanyFileNumber() As String
        Set(Value As String)
            _employerFileNumber = Value
        End Set
    End Property

    Public WriteOnly Property FiscalReferenceType() As FiscalRefType
        Set(Value As FiscalRefType)
            _sduType = Value
        End Set
    End Property

    Public WriteOnly Property SequenceNumber() As String
        Set(Value As String)
            _seqNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty code is used as is, and no rights lookup is made to obtain one.
    ''' </summary>
    Public WriteOnly Property DefaultTransmissionCode() As String
        Set(Value As String)
            _strTransCode = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty URL is used directly, and no directory lookup is made for the send service.
    ''' </summary>
    Public WriteOnly Property DefaultSendDocumentURL() As String
        Set(Value As String)
            _SendUrl = Value
        End Set
    End Property

    Public WriteOnly Property DefaultContributionRightsURL() As String
        Set(Value As String)
            _ContRightsUrl = Value
        End Set
    End Property

    Public Property DocumentTypeToSend() As SendDocumentType
        Get
            Return _sendType
        End Get
        Set(Value As SendDocumentType)
            _sendType = Value
        End Set
    End Property

    Public ReadOnly Property ReturnedRefNo() As String
        Get
            Return _SendRefNo
        End Get
    End Property

    Public ReadOnly Property ReturnedRefDate() As Date
        Get
            Return _SendDate
        End Get
    End Property

    Public WriteOnly Property DebugMode() As String
        Set(ByVal Value As String)
            _debugId = Value
        End Set
    End Property
#End Region

#Region "public operations"
    ''' <summary>
    ''' Parses the XML, checks the subscription, sets and validates the transmission code, then
    ''' sends; each step must succeed for the next to run. LoadXml is outside any Try, so malformed
    ''' XML raises to the caller.
    ''' </summary>
    Public Function SendXMLDocument(ByVal xmlDocument As String) As Boolean
        Dim doc As Xml.XmlDocument
        Dim sent As Boolean
        If _sendType = SendDocumentType.None Then
        Else
            doc = New Xml.XmlDocument
            ' Clearing the resolver keeps the parser from fetching external DTDs or entities
            ' referenced by the incoming XML.
            doc.XmlResolver = Nothing
            doc.LoadXml(xmlDocument)

            If CanContinueWithR1() Then
                If CheckTransmission(doc) Then
                    sent = SendDocument(doc)
                End If
            End If
        End If
        Return sent
    End Function

    ''' <summary>
    ''' Returns the cached rights when present; otherwise it queries the rights service and caches a
    ''' non-Nothing result. Returns Nothing when the subscription check fails or the lookup fails.
    ''' </summary>
    Public Function GetContributionRights() As Retour
        Dim rights As Retour = Nothing
        Try
            If CanContinueWithR1() Then
                If _contributionRights Is Nothing Then
                    _contributionRights = ObtainCodTrans()
                End If
                rights = _contributionRights
            End If
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        End Try
        Return rights
    End Function

    ''' <summary>
    ''' Returns the URL the directory reports for the given service code, or an empty string when
    ''' the subscription check fails or no matching entry comes back.
    ''' </summary>
    Public Function GetWebServiceURL(ByVal codeService As String) As String
        Dim retour As String = ""
        If CanContinueWithR1() Then
            Dim url As ObtenirUrlService_OUT = GetUrl(codeService)
            If url Is Nothing Then
                retour = ""
            Else
                retour = url.UrlService
            End If
        End If
        Return retour
    End Function

#End Region

#Region "private operations"
    ''' <summary>
    ''' Debug mode always passes. Otherwise access is refused when there is no software assurance,
    ''' or when there is assurance but the plan has expired. An exception is reported and leaves the
    ''' default False.
    ''' </summary>
    Private Function CanContinueWithR1() As Boolean
        Dim canContinue As Boolean
        Try
            If _debugId = SolmelioDebugMode Then
                canContinue = True
            ElseIf CType(CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).ServiceSubscription, ValraTro._CServSubscription).CustomerInformations.HasSoftwareAssurance = False _
                 Or (CType(CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).ServiceSubscription, ValraTro._CServSubscription).CustomerInformations.HasSoftwareAssurance = True _
                     And CType(CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).ServiceSubscription, ValraTro._CServSubscription).CustomerInformations.SoftAssPlanExpired = True) Then
                MsgBox(CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).GetText(8817),
                       MsgBoxStyle.Information,
                       Application.Title)
                canContinue = False
            Else
                canContinue = True
            End If
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        End Try
        Return canContinue
    End Function

    ''' <summary>
    ''' Only SlipOneAndSummary documents get a transmission code inserted; other types go straight
    ''' to validation. When the code cannot be found, or when the element count is not exactly one,
    ''' the jump to ExitFunc skips validation.
    ''' </summary>
    Private Function CheckTransmission(ByRef r1Document As Xml.XmlDocument) As Boolean
        Try
            If _sendType <> SendDocumentType.SlipOneAndSummary Then
            Else
                ' Code source order: the explicit or earlier value, then the cached rights, then a
                ' new rights lookup. A rights result fetched here is not stored in
                ' _contributionRights.
                If _strTransCode = "" Then
                    If _contributionRights Is Nothing Then
                        Dim rights As Retour = ObtainCodTrans()
                        If rights Is Nothing Then
                            _stopSending = True
                            GoTo ExitFunc
                        Else
                            _strTransCode = rights.CodTrans
                        End If
                    Else
                        _strTransCode = _contributionRights.CodTrans
                    End If
                End If

                If _strTransCode = "" Then
                    _stopSending = True
                    GoTo ExitFunc
                End If

                Dim nodes As Xml.XmlNodeList = r1Document.GetElementsByTagName(TransmissionCodeElementName)
                If nodes Is Nothing Then
                Else
                    ' The code is written only when exactly one element exists. With zero or
                    ' several, the result is whatever _stopSending held before (False on a new
                    ' instance).
                    If nodes.Count = 1 Then
                        nodes.Item(0).InnerText = _strTransCode
                    Else
                        GoTo ExitFunc
                    End If
                End If
            End If

            ' The flag is reset before validation so that any error the handler reports during
            ' Validate still sets it, and the Finally block turns that into False.
            _stopSending = False
            ValidXMLDocument(r1Document)

ExitFunc:
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        Finally
            ' Assigning the result in Finally means it is set even after an exception. In that
            ' case it reflects the flag as last set.
            CheckTransmission = Not _stopSending
        End Try
    End Function

    ''' <summary>
    ''' Obtains credentials first; if none are available (for example, the login dialog was
    ''' cancelled), it returns Nothing without calling the directory. Otherwise it asks the
    ''' directory for one service code and returns the entry whose code matches.
    ''' </summary>
    Private Function GetUrl(ByVal codeService As String) As ObtenirUrlService_OUT
        Dim url As ObtenirUrlService_OUT = Nothing
        Try
            Dim security As Net.ICredentials = GetSecurityCredentials()
            If security Is Nothing Then
                url = Nothing
            Else
                ' A one-element request array: only the requested service code is looked up.
                Dim servInfos As ObtenirUrlService_IN() = New ObtenirUrlService_IN(0) {}
                servInfos(0) = New ObtenirUrlService_IN
                servInfos(0).CodeService = codeService

                Dim urlService As Annuaire = New Annuaire
                urlService.Url = GetWebServiceEndPoint()
                ' This second call returns the credentials already cached by the first call
                ' instead of prompting again.
                urlService.Credentials = GetSecurityCredentials()
                urlService.PreAuthenticate = True

                urlService.ContexteSessionValue = New WSObtainInfo.ContexteSession
                urlService.ContexteSessionValue.CodeService = UrlServiceCode
                urlService.ContexteSessionValue.CodeUtilisateur = GetUserCode()
                urlService.ContexteSessionValue.IdLogiciel = SoftwareID
                urlService.ContexteSessionValue.IdPartenaire = PartnerID
                If _debugId = SolmelioDebugMode Then
                    urlService.ContexteSessionValue.NoSerieLogiciel = "001"
                Else
                    urlService.ContexteSessionValue.NoSerieLogiciel = Application.Licensing.ProductInfo.Customer
                End If
                urlService.ContexteSessionValue.NoUsager = _employerFileNumber
                urlService.ContexteSessionValue.NoVersionService = UrlServiceVersionNo

                Dim boucleI As Integer
                ' The returned array is scanned for an exact code match rather than trusting its
                ' first entry.
                Dim tableauUrlServices As ObtenirUrlService_OUT() = urlService.ObtenirUrlsServices(servInfos)
                For boucleI = 0 To tableauUrlServices.Length - 1
                    Dim urlI As ObtenirUrlService_OUT = tableauUrlServices(boucleI)
                    If (urlI.CodeService = codeService) Then
                        url = urlI
                        Exit For
                    End If
                Next
            End If
        Catch ex As System.Web.Services.Protocols.SoapException
            ProcessSOAPErrorMessages(ex)
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return url
    End Function

    ''' <summary>
    ''' Resolves and caches the rights service URL if needed, then queries the contributed rights
    ''' for _year. Returns Nothing when no URL can be used, when a call fails, or when the service
    ''' replies with any messages.
    ''' </summary>
    Private Function ObtainCodTrans() As Retour
        Dim cod As Retour = Nothing
        Try

            Dim url As ObtenirUrlService_OUT = Nothing
            If _ContRightsUrl = "" Then
                url = GetUrl(TransRightsServiceCode)
                If url Is Nothing Then
                Else
                    ' The URL is kept only if the directory marks the service as available in
                    ' French or English. Otherwise the user is told it is unavailable.
                    If url.EstDisponibleEnFrancais Or url.EstDisponibleEnAnglais Then
                        _ContRightsUrl = url.UrlService
                    Else
                        Common.DisplayErrorMessage(CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).GetText(8996, Nothing),
                                                 MsgBoxStyle.Information)
                    End If
                End If
            End If

            If _ContRightsUrl <> "" Then
                Dim codTrans As DroitTransmission = New DroitTransmission
                codTrans.Url = _ContRightsUrl
                codTrans.Credentials = GetSecurityCredentials()
                codTrans.PreAuthenticate = True

                codTrans.ContexteSessionValue = New WSRights.ContexteSession
                codTrans.ContexteSessionValue.CodeService = TransRightsServiceCode
                codTrans.ContexteSessionValue.NoVersionService = TransRightsServiceVersionNo
                codTrans.ContexteSessionValue.CodeUtilisateur = GetUserCode()
                codTrans.ContexteSessionValue.IdLogiciel = SoftwareID
                codTrans.ContexteSessionValue.IdPartenaire = PartnerID
                If _debugId = SolmelioDebugMode Then
                    codTrans.ContexteSessionValue.NoSerieLogiciel = "001"
                Else
                    codTrans.ContexteSessionValue.NoSerieLogiciel = Application.Licensing.ProductInfo.Customer
                End If
                codTrans.ContexteSessionValue.NoUsager = _employerFileNumber
                codTrans.ContexteSessionValue.TypeSdu = GetTypeSdu()
                codTrans.ContexteSessionValue.SeqSdu = _seqNumber

                ' The second argument is "V" or "T" from GetRightsInformationsResult, which
                ' defaults to "V".
                cod = codTrans.ConsulterDroitsCotises(_year, GetRightsInformationsResult())
                ' A reply that carries messages is treated as a failure: the messages are shown
                ' and the rights are discarded.
                If ProcessReturnMessagesCod(cod) Then
                    cod = Nothing
                End If
            Else
                Common.DisplayErrorMessage(CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).GetText(8996, Nothing),
                                                 MsgBoxStyle.Information)
            End If

        Catch ex As System.Web.Services.Protocols.SoapException
            ProcessSOAPErrorMessages(ex)
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return cod

    End Function

    ''' <summary>
    ''' Resolves and caches the send service URL like ObtainCodTrans, builds the session context for
    ''' the current document type, and posts the document root. Returns True only when
    ''' DisplayReturnMessages judges the acknowledgement a success.
    ''' </summary>
    Private Function SendDocument(ByVal r1Document As Xml.XmlDocument) As Boolean
        Dim ack As Reception_OUT
        Dim doc As Reception_IN
        Dim bSent As Boolean
        Try
            If _SendUrl = "" Then
                Dim url As ObtenirUrlService_OUT = GetUrl(SendDocServiceCode)
                If url Is Nothing Then
                Else
                    If url.EstDisponibleEnFrancais Or url.EstDisponibleEnAnglais Then
                        _SendUrl = url.UrlService
                    Else
                        Common.DisplayErrorMessage(CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).GetText(8996, Nothing),
                                                 MsgBoxStyle.Information)
                    End If
                End If
            End If

            If _SendUrl <> "" Then
                Dim addDoc As Reception = New Reception
                addDoc.Url = _SendUrl
                addDoc.Credentials = GetSecurityCredentials()
                addDoc.PreAuthenticate = True
                doc = New Reception_IN

                doc.ContexteSession = New WSSendR1.ContexteSession
                doc.ContexteSession.CodeService = GetSendDocServiceCode()
                doc.ContexteSession.CodeUtilisateur = GetUserCode()
                doc.ContexteSession.IdLogiciel = SoftwareID
                If _debugId = SolmelioDebugMode Then
                    doc.ContexteSession.NoSerieLogiciel = "001"
                Else
                    doc.ContexteSession.NoSerieLogiciel = Application.Licensing.ProductInfo.Customer
                End If
                doc.ContexteSession.IdPartenaire = PartnerID
                doc.ContexteSession.NoUsager = _employerFileNumber
                doc.ContexteSession.NoVersionService = GetSendDocServiceVersionNo()
                doc.ContexteSession.TypeSdu = GetTypeSdu()
                doc.ContexteSession.SeqSdu = _seqNumber

                ' The sender tracking key is sent empty.
                doc.ClesReperage = New ClesReperage
                doc.ClesReperage.CleReperageEmetteur = ""

                Select Case _sendType
                    Case SendDocumentType.SlipOneAndSummary
                        doc.ContexteSession.CodeFormulaire = SendDocServiceFormCode
                    Case Else
                End Select
                ' The root element is sent, not the XmlDocument itself, so the XML declaration is
                ' not part of the payload.
                doc.Document = r1Document.DocumentElement

                ack = addDoc.RecevoirDocument(doc)
                bSent = DisplayReturnMessages(ack)
            End If

        Catch ex As System.Web.Services.Protocols.SoapException
            ProcessSOAPErrorMessages(ex)
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return bSent
    End Function

    ''' <summary>
    ''' Called once for each schema validation error or warning. It marks the send as stopped and
    ''' shows the validator's message, so several errors produce several message boxes.
    ''' </summary>
    Public Sub ValidationEventHandler(ByVal sender As Object, ByVal e As Xml.Schema.ValidationEventArgs)
        _stopSending = True
        MsgBox(e.Message, MsgBoxStyle.Exclamation, Application.Title)
    End Sub

    ''' <summary>
    ''' Loads the embedded schema that matches the document type and validates the document in place
    ''' against it. Results reach the caller only through _stopSending, which the handler sets.
    ''' </summary>
    Private Sub ValidXMLDocument(ByRef r1Document As Xml.XmlDocument)
        Dim reader As Xml.XmlTextReader
        Dim schema As New Xml.Schema.XmlSchemaSet
        Dim schemaURI As String
        Dim VTeventh As Xml.Schema.ValidationEventHandler = _
                            New Xml.Schema.ValidationEventHandler(AddressOf ValidationEventHandler)
        Try
            Select Case (_sendType)
                Case SendDocumentType.SlipOneAndSummary
                    reader = New Xml.XmlTextReader(New IO.StringReader(My.Resources.A4W_SommaireReleves1))
                    schemaURI = R1DocumentShema
                Case SendDocumentType.SlipOneSummaryPayment
                    reader = New Xml.XmlTextReader(New IO.StringReader(My.Resources.SW1001Spec))
                    schemaURI = R1DocumentPaymentShema
                ' With no schema for the type, sending is stopped and validation is skipped.
                Case Else
                    reader = Nothing
                    _stopSending = True
                    schemaURI = ""
            End Select

            If reader Is Nothing Then
            Else
                schema.Add(schemaURI, reader)
                r1Document.Schemas = schema
                r1Document.Validate(VTeventh)
            End If
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Builds credentials once and caches them. With no name and no password it shows the login
    ''' dialog: a dialog result without authentication falls back to the current Windows default
    ''' credentials, and a cancelled dialog leaves _security as Nothing.
    ''' </summary>
    Private Function GetSecurityCredentials() As Net.ICredentials
        Dim loginDialog As Login = New Login
        Try
            If _security Is Nothing Then
                If _userName = "" And _userPassword = "" Then
                    If loginDialog.Display(_userName) = True Then
                        If loginDialog.Authentification Is Nothing Then
                            _security = System.Net.CredentialCache.DefaultCredentials
                        Else
                            _security = loginDialog.Authentification
                            ' The user name from the dialog is stored upper-cased so GetUserCode
                            ' can send it later.
                            _userName = loginDialog.Authentification.UserName.ToUpper
                        End If
                    End If

                Else
                    ' The user name is upper-cased; the password is passed unchanged.
                    _security = New System.Net.NetworkCredential(_userName.ToUpper, _userPassword)
                End If
            End If
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        Finally
            GetSecurityCredentials = _security
        End Try

    End Function

    ''' <summary>
    ''' When no user name is known yet, credentials are requested first because the login dialog may
    ''' fill in _userName. With default credentials or a cancelled dialog, the code stays empty.
    ''' </summary>
    Private Function GetUserCode() As String
        If _userName <> "" Then
            Return _userName.ToUpper
        Else
            GetUserCode = ""
            GetSecurityCredentials()
            GetUserCode = _userName.ToUpper
        End If
    End Function

    Private Function GetTypeSdu() As String
        Select Case _sduType
            Case FiscalRefType.CorpTax
                Return "IC"
            Case FiscalRefType.SourceDeductions
                Return "RS"
            Case FiscalRefType.Taxes
                Return "TQ"
            Case Else
                Return ""
        End Select
    End Function

    Private Function GetWebServiceEndPoint() As String
        If _baseUrl = "" Then
            Return My.Settings.Tordezo_Accounting_Payroll_WSObtainInfo_Annuaire
        Else
            Return _baseUrl
        End If
    End Function

    ''' <summary>
    ''' A None setting is permanently replaced by VentilatedByPeriod, and the method calls itself
    ''' once, so it returns "V".
    ''' </summary>
    Private Function GetRightsInformationsResult() As String
        Select Case _result
            Case ResultRights.VentilatedByPeriod
                Return "V"
            Case ResultRights.Total
                Return "T"
            Case Else
                _result = ResultRights.VentilatedByPeriod
                Return GetRightsInformationsResult()
        End Select
    End Function

    ''' <summary>
    ''' The two send types use separate service codes and versions. None yields empty strings, but
    ''' SendXMLDocument never sends that type.
    ''' </summary>
    Private Function GetSendDocServiceCode() As String
        Select Case (_sendType)
            Case SendDocumentType.SlipOneAndSummary
                Return SendDocServiceCode
            Case SendDocumentType.SlipOneSummaryPayment
                Return SendPaymentServiceCode
            Case Else
                Return ""
        End Select
    End Function

    Private Function GetSendDocServiceVersionNo() As String
        Select Case (_sendType)
            Case SendDocumentType.SlipOneAndSummary
                Return SendDocServiceVersionNo
            Case SendDocumentType.SlipOneSummaryPayment
                Return SendPaymentServiceVersionNo
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Success means either no messages came back, or a SlipOneAndSummary reply with messages still
    ''' carries a reference number. Payment replies with messages always fail. Any exception,
    ''' including a missing Reference on a message-free reply, is swallowed and yields False.
    ''' </summary>
    Private Function DisplayReturnMessages(ByVal acknowledge As Reception_OUT) As Boolean
        Dim msg As String
        Try
            msg = ""
            ' The reference number and date are stored before the messages are examined, so
            ' ReturnedRefNo is set even when the send is reported as a failure.
            If Not acknowledge.Reference Is Nothing Then
                _SendRefNo = acknowledge.Reference.NoReference
                _SendDate = acknowledge.Reference.DateHeureReference
            End If
            If acknowledge.Messages Is Nothing Then
                msg = CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).GetText(55) & " (ID #" & acknowledge.Reference.IDTransaction & ")" & vbCrLf
                msg &= CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).GetText(1585) & ": " & _SendRefNo & vbCrLf
                msg &= CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).GetText(1973) & ": " & _SendDate & vbCrLf
                MsgBox(msg, MsgBoxStyle.Information, Application.Title)
                DisplayReturnMessages = True
            Else
                Select Case (_sendType)
                    Case SendDocumentType.SlipOneAndSummary
                        ' A SlipOneAndSummary reply with messages but no reference number leaves
                        ' the result at its default False.
                        If _SendRefNo <> "" Then
                            msg = CType(Core.PhoenixApplication, ValraTro._CPhoenixApp).GetText(1585) & ": " & _SendRefNo & vbCrLf
                            DisplayReturnMessages = True
                        End If
                    Case Else
                        DisplayReturnMessages = False
                End Select
                msg &= ProcessReturnMessages(acknowledge)
                MsgBox(msg, MsgBoxStyle.Exclamation, Application.Title)
                ' Warnings are logged as errors even when the send still counts as successful.
                Core.Application.LogEvent(msg, EventTypeEnum.etError)
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Joins each message's description in the display language, French or otherwise English, one
    ''' per line. An empty string means no descriptions were collected.
    ''' </summary>
    Private Function ProcessReturnMessages(ByVal acknowledge As Reception_OUT) As String
        Dim str As String = ""
        Dim msg As WSSendR1.Message
        Try
            For Each msg In acknowledge.Messages
                If Application.Languages.DisplayCulture.GetBaseCulture() = LormeVio.BaseCultureEnum.bcFrench Then
                    str &= (msg.DescriptionFr() & vbCrLf)
                Else
                    str &= (msg.DescriptionAn() & vbCrLf)
                End If
            Next
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        End Try
        ProcessReturnMessages = str
    End Function

    ''' <summary>
    ''' Returns True whenever Messages is present, even as an empty array, after showing and logging
    ''' the joined descriptions. ObtainCodTrans then discards the rights.
    ''' </summary>
    Private Function ProcessReturnMessagesCod(ByVal acknowledge As Retour) As Boolean
        Dim msg As WSRights.Message
        Dim str As String
        Dim error_msg As Boolean = False
        Try

            If Not acknowledge.Messages Is Nothing Then
                str = ""
                error_msg = True
                For Each msg In acknowledge.Messages
                    If Application.Languages.DisplayCulture.GetBaseCulture() = LormeVio.BaseCultureEnum.bcFrench Then
                        str &= (msg.DescriptionFr() & vbCrLf)
                    Else
                        str &= (msg.DescriptionAn() & vbCrLf)
                    End If
                Next
                MsgBox(str, MsgBoxStyle.Exclamation, Application.Title)
                Core.Application.LogEvent(str, EventTypeEnum.etError)
            End If
        Catch ex As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        End Try
        Return error_msg
    End Function

    ''' <summary>
    ''' Parses the fault detail XML, keeps a copy in the temp folder, and collects the descriptions
    ''' from the children of every Messages element. The message box is shown even when none are
    ''' found.
    ''' </summary>
    Private Sub ProcessSOAPErrorMessages(ByVal ex As System.Web.Services.Protocols.SoapException)
        Dim err As Xml.XmlDocument = New Xml.XmlDocument()
        Dim messageElement As Xml.XmlElement
        Dim docMsgs As Xml.XmlNodeList
        Dim str As String
        Try

            err.XmlResolver = Nothing
            err.LoadXml(ex.Detail.InnerXml)
            ' The file name is fixed, so each fault overwrites the copy from the previous one.
            err.Save(IO.Path.GetTempPath & "SolmelioSoapExeption.xml")
            docMsgs = err.GetElementsByTagName("Messages")

            If Not docMsgs Is Nothing Then
                str = ""

                If docMsgs.Count > 0 Then
                    For Each messageNode As Xml.XmlElement In docMsgs
                        For Each messageElement In messageNode.ChildNodes
                            ' Only the English attribute is checked for presence. In French the
                            ' French attribute is read, and if it is missing the resulting error
                            ' falls into the Catch below.
                            If Not messageElement.Attributes.GetNamedItem("DescriptionAn") Is Nothing Then
                                If str <> "" Then
                                    str &= vbCrLf
                                End If

                                If Application.Languages.DisplayCulture.GetBaseCulture() = LormeVio.BaseCultureEnum.bcFrench Then
                                    str &= messageElement.Attributes.GetNamedItem("DescriptionFr").Value
                                Else
                                    str &= messageElement.Attributes.GetNamedItem("DescriptionAn").Value
                                End If
                            End If
                        Next
                    Next
                End If

                MsgBox(str, MsgBoxStyle.Exclamation, Application.Title)
                Core.Application.LogEvent(str, EventTypeEnum.etError)
            End If
        Catch ex2 As Exception
            Common.DisplayErrorMessage(ex.ToString(), MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

End Class
