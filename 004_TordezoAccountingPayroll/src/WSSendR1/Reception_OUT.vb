' Holds the reply of a RecevoirDocument call, read from the ReceptionDocExternes namespace. It
' bundles the session context, a Reference block, a list of Message entries, and CodeRetour, which
' is written as an XML attribute rather than an element.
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
    Partial Public Class Reception_OUT
        
        Private contexteSessionField As ContexteSession
        
        Private referenceField As Reference
        
        ''' <summary>
        ''' With IsNullable false on the items, Nothing entries are left out when writing instead of
        ''' appearing as nil elements; the array itself can be Nothing when the reply has no
        ''' messages.
        ''' </summary>
        Private messagesField() As Message
        
        ''' <summary>
        ''' Declared as xs:integer but kept as String, so checks against a code compare text, and
        ''' "0" and "00" do not match.
        ''' </summary>
        Private codeRetourField As String
        
        '''<remarks/>
        Public Property ContexteSession() As ContexteSession
            Get
                Return Me.contexteSessionField
            End Get
            Set
                Me.contexteSessionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Reference() As Reference
            Get
                Return Me.referenceField
            End Get
            Set
                Me.referenceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Messages() As Message()
            Get
                Return Me.messagesField
            End Get
            Set
                Me.messagesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property CodeRetour() As String
            Get
                Return Me.codeRetourField
            End Get
            Set
                Me.codeRetourField = value
            End Set
        End Property
    End Class
    
End Namespace
