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
    ''' The contribution rights service of Revenu Québec (SW1002): ConsulterDroitsCotises returns
    ''' the transmission code and the rights of a year, with the session context sent as the SOAP
    ''' header. Its address is given by the directory service.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DroitTransmissionSoap", [Namespace]:="http://www.mrq.gouv.qc.ca/A4W/04111900/DroitTransmission")>  _
    Partial Public Class DroitTransmission
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Backing field for the header. It holds Nothing until the caller sets
        ''' ContexteSessionValue, and whatever it holds when ConsulterDroitsCotises runs is what
        ''' gets serialized into the outgoing envelope.
        ''' </summary>
        Private contexteSessionValueField As ContexteSession

        ''' <summary>
        ''' SoapHeaderAttribute on ConsulterDroitsCotises refers to this property by its name as a
        ''' string, so renaming the property without updating that string breaks the header binding
        ''' at runtime.
        ''' </summary>
        Public Property ContexteSessionValue() As ContexteSession
            Get
                Return Me.contexteSessionValueField
            End Get
            Set
                Me.contexteSessionValueField = value
            End Set
        End Property

        ''' <summary>
        ''' With document/literal and wrapped parameters, Annee and TypeResultat become child
        ''' elements of a ConsulterDroitsCotises element in the request namespace. The action string
        ''' identifies the operation to the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.mrq.gouv.qc.ca/A4W/04111900/DroitTransmission/ConsulterDroitsCotises", RequestNamespace:="http://www.mrq.gouv.qc.ca/A4W/04111900/DroitTransmission", ResponseNamespace:="http://www.mrq.gouv.qc.ca/A4W/04111900/DroitTransmission", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ContexteSessionValue")>  _
        Public Function ConsulterDroitsCotises(ByVal Annee As Integer, ByVal TypeResultat As String) As Retour
            ' Invoke finds the method's SOAP settings through the attributes above, using the name
            ' given here. The argument array must follow the parameter order, Annee then
            ' TypeResultat. A SOAP fault from the server is raised as a SoapException.
            Dim results() As Object = Me.Invoke("ConsulterDroitsCotises", New Object() {Annee, TypeResultat})
            ' The wrapped response gives one result element, which is deserialized and returned as
            ' Retour.
            Return CType(results(0),Retour)
        End Function
    End Class

    ''' <summary>
    ''' The session context of a call, sent as the SOAP header, as for the directory service.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/Communs", IsNullable:=false)>  _
    Partial Public Class ContexteSession
        Inherits System.Web.Services.Protocols.SoapHeader

        ''' <summary>
        ''' Each of these fields is written as an XML attribute of the header element rather than as
        ''' a child element. A field left as Nothing is left out of the header.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> Public CodeUtilisateur As String
        <System.Xml.Serialization.XmlAttributeAttribute()> Public NoUsager As String
        <System.Xml.Serialization.XmlAttributeAttribute()> Public TypeSdu As String
        <System.Xml.Serialization.XmlAttributeAttribute()> Public SeqSdu As String
        <System.Xml.Serialization.XmlAttributeAttribute()> Public CodeService As String
        <System.Xml.Serialization.XmlAttributeAttribute()> Public NoVersionService As String
        <System.Xml.Serialization.XmlAttributeAttribute()> Public IdPartenaire As String
        <System.Xml.Serialization.XmlAttributeAttribute()> Public IdLogiciel As String
        <System.Xml.Serialization.XmlAttributeAttribute()> Public NoSerieLogiciel As String
    End Class

    ''' <summary>
    ''' One declaration produced for the year, in the list of contribution rights.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/A4W/04111900/ListeDroitCotise")>  _
    Partial Public Class DeclProd
    End Class
End Namespace
