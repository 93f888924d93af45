' Defines two parts of a RecevoirDocument request, both in the ReceptionDocExternes namespace.
' PieceJointe carries one attachment as raw bytes plus a name, and ClesReperage carries the two
' CleReperage strings. Reception_IN holds an array of the first and a single instance of the
' second.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/ReceptionDocExternes")>  _
    Partial Public Class PieceJointe
        
        ''' <summary>
        ''' Written as one base64 text element, so the whole byte array sits in memory and grows by
        ''' about a third on the wire; for example, 3 bytes become 4 characters.
        ''' </summary>
        Private contenuField() As Byte
        
        ''' <summary>
        ''' Written as an XML attribute of the attachment; a Nothing name leaves the attribute out.
        ''' </summary>
        Private nomField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Contenu() As Byte()
            Get
                Return Me.contenuField
            End Get
            Set
                Me.contenuField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Nom() As String
            Get
                Return Me.nomField
            End Get
            Set
                Me.nomField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/ReceptionDocExternes")>  _
    Partial Public Class ClesReperage
        
        ''' <summary>
        ''' Both keys travel as attributes of the ClesReperage element, and a Nothing value leaves
        ''' its attribute out rather than sending it empty.
        ''' </summary>
        Private cleReperageEmetteurField As String
        
        Private cleReperageRecepteurField As String
        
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property CleReperageRecepteur() As String
            Get
                Return Me.cleReperageRecepteurField
            End Get
            Set
                Me.cleReperageRecepteurField = value
            End Set
        End Property
    End Class
    
End Namespace
