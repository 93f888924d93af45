' Holds the XML-serializable reply types and the completion-event plumbing for an asynchronous
' ConsulterDroitsCotises call. The reply type Retour sits at the bottom of an inheritance chain:
' ListeMessage supplies the Messages array, ListeDroitCotise adds the LstDeclProd list, and Retour
' adds its own three fields, so one Retour object carries all three levels. Each level maps to its
' own XML namespace through XmlType. The XmlInclude attributes on the base classes let the
' serializer recognize the derived types when an element is declared by its base type. A finished
' call reaches ConsulterDroitsCotisesCompletedEventHandler with event args whose Result unwraps
' the Retour.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Namespace WSRights
    
    ''' <summary>
    ''' Handlers get the proxy as sender; reading e.Result rethrows any failure, so check e.Error
    ''' and e.Cancelled first if a failure must not throw inside the handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub ConsulterDroitsCotisesCompletedEventHandler(ByVal sender As Object, ByVal e As ConsulterDroitsCotisesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/A4W/04111900/Retour")>  _
    Partial Public Class Retour
        Inherits ListeDroitCotise
        
        ''' <summary>
        ''' Kept as text; no parsing or validation happens in this class.
        ''' </summary>
        Private codTransField As String
        
        ''' <summary>
        ''' Also text, so any numeric use needs parsing by the caller, who must also cope with
        ''' Nothing when the element is absent.
        ''' </summary>
        Private totDroitCotisRasField As String
        
        ''' <summary>
        ''' A plain Date with no matching Specified flag, so the serializer always writes it, and a
        ''' reply lacking it leaves the default 1/1/0001 00:00:00.
        ''' </summary>
        Private expirCodTransField As Date
        
        '''<remarks/>
        Public Property CodTrans() As String
            Get
                Return Me.codTransField
            End Get
            Set
                Me.codTransField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TotDroitCotisRas() As String
            Get
                Return Me.totDroitCotisRasField
            End Get
            Set
                Me.totDroitCotisRasField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpirCodTrans() As Date
            Get
                Return Me.expirCodTransField
            End Get
            Set
                Me.expirCodTransField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/XPU/04111900/Messages"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ListeDroitCotise)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Retour))>  _
    Partial Public MustInherit Class ListeMessage
        
        ''' <summary>
        ''' ListeMessage is MustInherit, so this array only ever lives inside a ListeDroitCotise or
        ''' a Retour; it can be Nothing, so check it before looping.
        ''' </summary>
        Private messagesField() As Message
        
        '''<remarks/>
        Public Property Messages() As Message()
            Get
                Return Me.messagesField
            End Get
            Set
                Me.messagesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/A4W/04111900/ListeDroitCotise"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Retour))>  _
    Partial Public Class ListeDroitCotise
        Inherits ListeMessage
        
        ''' <summary>
        ''' Like Messages, this can be Nothing when the reply has no such list, so callers check it
        ''' before looping.
        ''' </summary>
        Private lstDeclProdField() As DeclProd
        
        '''<remarks/>
        Public Property LstDeclProd() As DeclProd()
            Get
                Return Me.lstDeclProdField
            End Get
            Set
                Me.lstDeclProdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/XPU/04111900/Messages")>  _
    Partial Public Class Message
        
        ''' <summary>
        ''' All four members of Message travel as XML attributes, not child elements; Id is declared
        ''' as xs:integer on the wire but held as String, so values of any length pass through with
        ''' no numeric conversion here.
        ''' </summary>
        Private idField As String
        
        Private typeField As String
        
        Private descriptionFrField As String
        
        Private descriptionAnField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property DescriptionFr() As String
            Get
                Return Me.descriptionFrField
            End Get
            Set
                Me.descriptionFrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property DescriptionAn() As String
            Get
                Return Me.descriptionAnField
            End Get
            Set
                Me.descriptionAnField = value
            End Set
        End Property
    End Class
    
    '''<comments/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ConsulterDroitsCotisesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw output of the finished call; slot 0 holds the deserialized Retour.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these args; exception, cancelled and
        ''' userState go to the base class, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<comments/>
        Public ReadOnly Property Result() As Retour
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or an
                ' InvalidOperationException when it was cancelled, before the array is touched.
                Me.RaiseExceptionIfNecessary
                ' With Option Strict Off, CType turns a Nothing slot into Nothing and raises
                ' InvalidCastException for an object of any other type.
                Return CType(Me.results(0),Retour)
            End Get
        End Property
    End Class
End Namespace
