' Client proxy for the RecevoirDocument SOAP operation, plus the Reference type and the async
' completion plumbing its results pass through. Reception starts from the configured endpoint URL;
' RecevoirDocument blocks and returns a Reception_OUT, while RecevoirDocumentAsync hands the
' request to InvokeAsync and later routes the outcome through OnRecevoirDocumentOperationCompleted
' into the RecevoirDocumentCompleted event and its event args. The shadowed Url and
' UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly flag. With it,
' default credentials turned on automatically for a localhost endpoint are turned off again when
' the URL moves elsewhere, but a caller's own choice is never overridden.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace WSSendR1
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ReceptionSoap", [Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/Reception")>  _
    Partial Public Class Reception
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first async call and reused for every later one.
        ''' </summary>
        Private RecevoirDocumentOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller sets UseDefaultCredentials, or when the constructor saw a non-local
        ''' URL; the Url setter only resets credentials while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter below, not straight to the base class.
            Me.Url = My.MySettings.Default.Tordezo_Accounting_Payroll_WSSendR1_Reception
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which sets the flag to True,
                ' so the next line must run after it to mark the choice as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote URL leaves default credentials untouched, and the True flag stops later
                ' Url changes from resetting them.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: built against localhost on port 8080, credentials are on and the flag
                ' is False; pointing Url at any other host passes all three tests and turns them
                ' off. Had the caller set UseDefaultCredentials, the flag would be True and
                ' nothing would change.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any explicit set, True or False, marks the choice as the caller's, so later Url
                ' changes no longer alter it.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event RecevoirDocumentCompleted As RecevoirDocumentCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.mrq.gouv.qc.ca/T1A/04111900/Reception/RecevoirDocument", RequestNamespace:="http://www.mrq.gouv.qc.ca/T1A/04111900/Reception", ResponseNamespace:="http://www.mrq.gouv.qc.ca/T1A/04111900/Reception", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecevoirDocument(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/ReceptionDocExternes")> ByVal oRecpt_IN As Reception_IN) As <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/ReceptionDocExternes")> Reception_OUT
            ' Invoke serializes oRecpt_IN as a wrapped literal SOAP body, sends it, and returns
            ' the deserialized reply parts; a SOAP fault surfaces as a SoapException instead of a
            ' return value.
            Dim results() As Object = Me.Invoke("RecevoirDocument", New Object() {oRecpt_IN})
            Return CType(results(0),Reception_OUT)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecevoirDocumentAsync(ByVal oRecpt_IN As Reception_IN)
            ' Forwards with Nothing as userState.
            Me.RecevoirDocumentAsync(oRecpt_IN, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecevoirDocumentAsync(ByVal oRecpt_IN As Reception_IN, ByVal userState As Object)
            If (Me.RecevoirDocumentOperationCompleted Is Nothing) Then
                Me.RecevoirDocumentOperationCompleted = AddressOf Me.OnRecevoirDocumentOperationCompleted
            End If
            ' Returns at once, and the outcome arrives later through the callback; userState is
            ' how the base class tells outstanding calls apart, and it is what CancelAsync matches
            ' on.
            Me.InvokeAsync("RecevoirDocument", New Object() {oRecpt_IN}, Me.RecevoirDocumentOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecevoirDocumentOperationCompleted(ByVal arg As Object)
            ' RecevoirDocumentCompletedEvent is the hidden field VB creates for the event; when no
            ' handler is attached, the results are dropped without building event args.
            If (Not (Me.RecevoirDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RecevoirDocumentCompleted(Me, New RecevoirDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the outstanding call started with this userState; its completion event then
            ' reports Cancelled as True, and Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL throws UriFormatException here instead of returning
            ' False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/ReceptionDocExternes")>  _
    Partial Public Class Reference
        
        Private noReferenceField As String
        
        ''' <summary>
        ''' Written only while DateHeureReferenceSpecified is True.
        ''' </summary>
        Private dateHeureReferenceField As Date
        
        ''' <summary>
        ''' The serializer reads this flag to decide whether to write DateHeureReference, and on
        ''' reading it sets the flag True only when the attribute is present, so check it before
        ''' trusting the date.
        ''' </summary>
        Private dateHeureReferenceFieldSpecified As Boolean
        
        ''' <summary>
        ''' Declared as xs:positiveInteger but held as String; no range check happens here.
        ''' </summary>
        Private iDTransactionField As String
        
        Private hashMessageRecuField As String
        
        Private cleReperageEmetteurField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property NoReference() As String
            Get
                Return Me.noReferenceField
            End Get
            Set
                Me.noReferenceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property DateHeureReference() As Date
            Get
                Return Me.dateHeureReferenceField
            End Get
            Set
                Me.dateHeureReferenceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DateHeureReferenceSpecified() As Boolean
            Get
                Return Me.dateHeureReferenceFieldSpecified
            End Get
            Set
                Me.dateHeureReferenceFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property IDTransaction() As String
            Get
                Return Me.iDTransactionField
            End Get
            Set
                Me.iDTransactionField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property HashMessageRecu() As String
            Get
                Return Me.hashMessageRecuField
            End Get
            Set
                Me.hashMessageRecuField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CleReperageEmetteur() As String
            Get
                Return Me.cleReperageEmetteurField
            End Get
            Set
                Me.cleReperageEmetteurField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers receive the proxy as sender; read e.Error and e.Cancelled before e.Result, because
    ''' Result rethrows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub RecevoirDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As RecevoirDocumentCompletedEventArgs)
    
    '''<comments/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class RecevoirDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only this assembly builds these; OnRecevoirDocumentOperationCompleted passes
        ''' in the Results array and the error, cancel and state values of the finished call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<comments/>
        Public ReadOnly Property Result() As Reception_OUT
            Get
                ' Throws a TargetInvocationException wrapping Error on failure, or an
                ' InvalidOperationException on cancel, so the cast below runs only after a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is the Reception_OUT; CType turns a Nothing slot into Nothing.
                Return CType(Me.results(0),Reception_OUT)
            End Get
        End Property
    End Class
End Namespace
