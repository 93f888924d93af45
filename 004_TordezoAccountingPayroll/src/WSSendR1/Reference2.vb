' Defines the request body of RecevoirDocument and the types it shares with the reply, all in the
' ReceptionDocExternes namespace. Reception_IN groups a ContexteSession, a ClesReperage, the
' document itself as an XmlElement, and an optional array of PieceJointe attachments.
' ContexteSession is the same class that Reception_OUT carries back. Message is this namespace's
' own message shape, separate from the WSRights Message although its four members match. Every
' scalar here is an XML attribute held as String, so no value is converted to a number on the
' client side.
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
    Partial Public Class Reception_IN
        
        ''' <summary>
        ''' The request and the reply use the same ContexteSession class, so the same members are
        ''' sent and read back.
        ''' </summary>
        Private contexteSessionField As ContexteSession
        
        ''' <summary>
        ''' Carries the CleReperageEmetteur and CleReperageRecepteur strings; the reply's Reference
        ''' has a CleReperageEmetteur attribute of its own.
        ''' </summary>
        Private clesReperageField As ClesReperage
        
        ''' <summary>
        ''' The payload travels as a ready-built DOM element rather than a typed class, so its
        ''' elements and namespace are exactly what the caller assembled, and no schema class here
        ''' constrains its content.
        ''' </summary>
        Private documentField As System.Xml.XmlElement
        
        ''' <summary>
        ''' With IsNullable false on the items, Nothing entries are skipped when writing; leaving
        ''' the whole array Nothing sends no attachment list.
        ''' </summary>
        Private piecesJointesField() As PieceJointe
        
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
        Public Property ClesReperage() As ClesReperage
            Get
                Return Me.clesReperageField
            End Get
            Set
                Me.clesReperageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Document() As System.Xml.XmlElement
            Get
                Return Me.documentField
            End Get
            Set
                Me.documentField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PiecesJointes() As PieceJointe()
            Get
                Return Me.piecesJointesField
            End Get
            Set
                Me.piecesJointesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.42"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/ReceptionDocExternes")>  _
    Partial Public Class ContexteSession
        
        ''' <summary>
        ''' Each of the twelve fields maps to one XML attribute of the ContexteSession element; a
        ''' field left Nothing drops its attribute rather than sending an empty one.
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
        
        ''' <summary>
        ''' A String, not a Boolean, so whatever text the caller puts here is sent unchanged.
        ''' </summary>
        Private modeSimulationField As String
        
        ''' <summary>
        ''' NoGropPa is the only member of this class declared as xs:integer, yet it is still held
        ''' as a String, so no numeric conversion happens on the client.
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
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.mrq.gouv.qc.ca/T1A/04111900/ReceptionDocExternes")>  _
    Partial Public Class Message
        
        ''' <summary>
        ''' Like the other members of this Message, Id is an XML attribute; it is declared as
        ''' xs:integer but kept as String.
        ''' </summary>
        Private idField As String
        
        Private typeField As String
        
        ''' <summary>
        ''' Declared before DescriptionFr, the reverse of the WSRights Message; attribute order
        ''' carries no meaning in XML, so this changes nothing on the wire.
        ''' </summary>
        Private descriptionAnField As String
        
        Private descriptionFrField As String
        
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
        Public Property DescriptionAn() As String
            Get
                Return Me.descriptionAnField
            End Get
            Set
                Me.descriptionAnField = value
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
    End Class
End Namespace
