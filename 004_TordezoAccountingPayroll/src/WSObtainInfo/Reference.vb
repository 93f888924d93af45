' Implements a SOAP client over the .NET SoapHttpClientProtocol for the single operation
' ObtenirUrlsServices, which takes an array of ObtenirUrlService_IN and returns an array of
' ObtenirUrlService_OUT. Annuaire makes the call either synchronously through Invoke or
' asynchronously through InvokeAsync. Asynchronous completion flows through
' OnObtenirUrlsServicesOperationCompleted into the ObtenirUrlsServicesCompleted event, carried by
' ObtenirUrlsServicesCompletedEventArgs. The ContexteSession held in ContexteSessionValue is sent
' as a SOAP header on the call, so it should be filled in before calling. Url and
' UseDefaultCredentials are shadowed so that default credentials switched on for a localhost
' endpoint are switched off again when the endpoint moves elsewhere, unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSObtainInfo
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AnnuaireSoap", [Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/Annuaire")>  _
    Public Class Annuaire
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the SOAP header; the SoapHeaderAttribute on ObtenirUrlsServices names
        ''' the ContexteSessionValue property, so whatever this field holds at call time is what
        ''' gets serialized into the request header.
        ''' </summary>
        Private contexteSessionValueField As ContexteSession
        
        ''' <summary>
        ''' Completion callback handed to InvokeAsync; it is created on the first asynchronous call
        ''' and then reused for every later one.
        ''' </summary>
        Private ObtenirUrlsServicesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the credential choice came from the caller; the Url setter only switches
        ''' default credentials off while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from the application settings and is assigned through the
            ' shadowed Url setter below, not directly to the base property.
            Me.Url = Global.Tordezo.Accounting.Payroll.My.MySettings.Default.Tordezo_Accounting_Payroll_WSObtainInfo_Annuaire
            ' A localhost endpoint on a port of 1024 or above gets default credentials
            ' automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The shadowed UseDefaultCredentials setter on the line above has just set the
                ' flag to True, so it must be reset here, after that call. Otherwise a later move
                ' to a remote Url would keep the credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint the choice is treated as explicit, so later Url changes
                ' never alter the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Property ContexteSessionValue() As ContexteSession
            Get
                Return Me.contexteSessionValueField
            End Get
            Set
                Me.contexteSessionValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows only takes effect when the object is used through an Annuaire reference; through
        ''' a base-type reference the base Url runs and the credential check is skipped.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: built with a localhost endpoint on port 8080, credentials are on and
                ' not explicit; setting Url to a remote host then turns them off. Setting Url from
                ' one localhost port to another, or after the caller set UseDefaultCredentials,
                ' leaves them unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even to the current value, marks the choice as explicit and stops the
        ''' Url setter from changing it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event ObtenirUrlsServicesCompleted As ObtenirUrlsServicesCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.mrq.gouv.qc.ca/T1A/04111900/Annuaire/ObtenirUrlsServices", RequestNamespace:="http://www.mrq.gouv.qc.ca/T1A/04111900/Annuaire", ResponseNamespace:="http://www.mrq.gouv.qc.ca/T1A/04111900/Annuaire", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ContexteSessionValue")>  _
        Public Function ObtenirUrlsServices(ByVal Intrants() As ObtenirUrlService_IN) As ObtenirUrlService_OUT()
            ' The input array is passed as the single wrapped parameter, and the header travels
            ' with it. The first element of the returned array is the operation's return value; a
            ' SOAP fault surfaces from Invoke as an exception instead.
            Dim results() As Object = Me.Invoke("ObtenirUrlsServices", New Object() {Intrants})
            Return CType(results(0),ObtenirUrlService_OUT())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ObtenirUrlsServicesAsync(ByVal Intrants() As ObtenirUrlService_IN)
            ' Passes Nothing as the user state, so completion handlers cannot tell calls made
            ' through this overload apart by state.
            Me.ObtenirUrlsServicesAsync(Intrants, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ObtenirUrlsServicesAsync(ByVal Intrants() As ObtenirUrlService_IN, ByVal userState As Object)
            ' Creates the callback lazily; later calls reuse the same delegate.
            If (Me.ObtenirUrlsServicesOperationCompleted Is Nothing) Then
                Me.ObtenirUrlsServicesOperationCompleted = AddressOf Me.OnObtenirUrlsServicesOperationCompleted
            End If
            ' The base class runs the request and later posts the callback with an
            ' InvokeCompletedEventArgs as its argument.
            Me.InvokeAsync("ObtenirUrlsServices", New Object() {Intrants}, Me.ObtenirUrlsServicesOperationCompleted, userState)
        End Sub
        
        Private Sub OnObtenirUrlsServicesOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the outcome, including any error, is dropped without
            ' being reported.
            If (Not (Me.ObtenirUrlsServicesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the raw results, error, cancellation flag and user state so that
                ' handlers get a typed Result.
                RaiseEvent ObtenirUrlsServicesCompleted(Me, New ObtenirUrlsServicesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call started with this same userState object.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/Communs", IsNullable:=false)>  _
    Public Class ContexteSession
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' Every property in this header is mapped to an XML attribute, so the whole context goes
        ''' out as one header element with attributes. That element uses its own root namespace,
        ''' separate from the operation's namespace.
        ''' </summary>
        Private codeUtilisateurField As String
        
        Private noUsagerField As String
        
        Private typeSduField As String
        
        Private seqSduField As String
        
        Private codeServiceField As String
        
        Private noVersionServiceField As String
        
        Private codeFormulaireField As String
        
        Private idPartenaireField As String
        
        Private idLogicielField As String
        
        Private noSerieLogicielField As String
        
        Private modeSimulationField As String
        
        ''' <summary>
        ''' Held as text but declared as an XML Schema integer; this class does no conversion or
        ''' checking of the value.
        ''' </summary>
        Private noGropPaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CodeUtilisateur() As String
            Get
                Return Me.codeUtilisateurField
            End Get
            Set
                Me.codeUtilisateurField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property NoUsager() As String
            Get
                Return Me.noUsagerField
            End Get
            Set
                Me.noUsagerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property TypeSdu() As String
            Get
                Return Me.typeSduField
            End Get
            Set
                Me.typeSduField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property SeqSdu() As String
            Get
                Return Me.seqSduField
            End Get
            Set
                Me.seqSduField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CodeService() As String
            Get
                Return Me.codeServiceField
            End Get
            Set
                Me.codeServiceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property NoVersionService() As String
            Get
                Return Me.noVersionServiceField
            End Get
            Set
                Me.noVersionServiceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CodeFormulaire() As String
            Get
                Return Me.codeFormulaireField
            End Get
            Set
                Me.codeFormulaireField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property IdPartenaire() As String
            Get
                Return Me.idPartenaireField
            End Get
            Set
                Me.idPartenaireField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property IdLogiciel() As String
            Get
                Return Me.idLogicielField
            End Get
            Set
                Me.idLogicielField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property NoSerieLogiciel() As String
            Get
                Return Me.noSerieLogicielField
            End Get
            Set
                Me.noSerieLogicielField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property ModeSimulation() As String
            Get
                Return Me.modeSimulationField
            End Get
            Set
                ' Like every other value in this header, ModeSimulation is sent exactly as stored;
                ' no default is supplied, so an unset property is Nothing.
                Me.modeSimulationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property NoGropPa() As String
            Get
                Return Me.noGropPaField
            End Get
            Set
                Me.noGropPaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/Annuaire")>  _
    Public Class ObtenirUrlService_OUT
        
        ''' <summary>
        ''' Fields of one entry in the response array; each entry carries its own CodeService
        ''' alongside the URL found for it.
        ''' </summary>
        Private codeServiceField As String
        
        Private urlServiceField As String
        
        ''' <summary>
        ''' When the response omits either language attribute, the Boolean keeps its default of
        ''' False after deserialization.
        ''' </summary>
        Private estDisponibleEnFrancaisField As Boolean
        
        Private estDisponibleEnAnglaisField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CodeService() As String
            Get
                Return Me.codeServiceField
            End Get
            Set
                Me.codeServiceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="anyURI")>  _
        Public Property UrlService() As String
            Get
                ' Declared as an XML anyURI but kept as a plain String; no URI parsing happens in
                ' this class.
                Return Me.urlServiceField
            End Get
            Set
                Me.urlServiceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property EstDisponibleEnFrancais() As Boolean
            Get
                Return Me.estDisponibleEnFrancaisField
            End Get
            Set
                Me.estDisponibleEnFrancaisField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property EstDisponibleEnAnglais() As Boolean
            Get
                Return Me.estDisponibleEnAnglaisField
            End Get
            Set
                Me.estDisponibleEnAnglaisField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/Annuaire")>  _
    Public Class ObtenirUrlService_IN
        
        ''' <summary>
        ''' The only value in a request entry, sent as an attribute; the request array may hold
        ''' several entries in one call.
        ''' </summary>
        Private codeServiceField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CodeService() As String
            Get
                Return Me.codeServiceField
            End Get
            Set
                Me.codeServiceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ObtenirUrlsServicesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results from the asynchronous call; element 0 holds the returned
        ''' ObtenirUrlService_OUT array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as passed and is read only through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ObtenirUrlService_OUT()
            Get
                ' Before any result is returned, this throws if the call failed or was cancelled.
                ' The error arrives wrapped in a TargetInvocationException, and a cancelled call
                ' gives an InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                ' Casts the first raw result back to the typed response array; it is reached only
                ' after the check above passes.
                Return CType(Me.results(0),ObtenirUrlService_OUT())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub ObtenirUrlsServicesCompletedEventHandler(ByVal sender As Object, ByVal e As ObtenirUrlsServicesCompletedEventArgs)
    
End Namespace
