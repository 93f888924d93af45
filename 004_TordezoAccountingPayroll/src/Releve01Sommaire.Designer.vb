'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Releve01Sommaire"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet
    
    Private tableEntete As EnteteDataTable
    
    Private tableReleves01 As Releves01DataTable
    
    Private tableReleve01 As Releve01DataTable
    
    Private tableEmploye As EmployeDataTable
    
    Private tableAdresse As AdresseDataTable
    
    Private tableMontants As MontantsDataTable
    
    Private tableSommaire As SommaireDataTable
    
    Private tableTaxeCompensatoire As TaxeCompensatoireDataTable
    
    Private tableFSS As FSSDataTable
    
    Private tableCNT As CNTDataTable
    
    Private tableFNFMO As FNFMODataTable
    
    Private relationReleves01_Releve01 As Global.System.Data.DataRelation
    
    Private relationReleve01_Employe As Global.System.Data.DataRelation
    
    Private relationEmploye_Adresse As Global.System.Data.DataRelation
    
    Private relationReleve01_Montants As Global.System.Data.DataRelation
    
    Private relationSommaire_TaxeCompensatoire As Global.System.Data.DataRelation
    
    Private relationSommaire_FSS As Global.System.Data.DataRelation
    
    Private relationSommaire_CNT As Global.System.Data.DataRelation
    
    Private relationSommaire_FNFMO As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Entete")) Is Nothing) Then
                MyBase.Tables.Add(New EnteteDataTable(ds.Tables("Entete")))
            End If
            If (Not (ds.Tables("Releves01")) Is Nothing) Then
                MyBase.Tables.Add(New Releves01DataTable(ds.Tables("Releves01")))
            End If
            If (Not (ds.Tables("Releve01")) Is Nothing) Then
                MyBase.Tables.Add(New Releve01DataTable(ds.Tables("Releve01")))
            End If
            If (Not (ds.Tables("Employe")) Is Nothing) Then
                MyBase.Tables.Add(New EmployeDataTable(ds.Tables("Employe")))
            End If
            If (Not (ds.Tables("Adresse")) Is Nothing) Then
                MyBase.Tables.Add(New AdresseDataTable(ds.Tables("Adresse")))
            End If
            If (Not (ds.Tables("Montants")) Is Nothing) Then
                MyBase.Tables.Add(New MontantsDataTable(ds.Tables("Montants")))
            End If
            If (Not (ds.Tables("Sommaire")) Is Nothing) Then
                MyBase.Tables.Add(New SommaireDataTable(ds.Tables("Sommaire")))
            End If
            If (Not (ds.Tables("TaxeCompensatoire")) Is Nothing) Then
                MyBase.Tables.Add(New TaxeCompensatoireDataTable(ds.Tables("TaxeCompensatoire")))
            End If
            If (Not (ds.Tables("FSS")) Is Nothing) Then
                MyBase.Tables.Add(New FSSDataTable(ds.Tables("FSS")))
            End If
            If (Not (ds.Tables("CNT")) Is Nothing) Then
                MyBase.Tables.Add(New CNTDataTable(ds.Tables("CNT")))
            End If
            If (Not (ds.Tables("FNFMO")) Is Nothing) Then
                MyBase.Tables.Add(New FNFMODataTable(ds.Tables("FNFMO")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Entete() As EnteteDataTable
        Get
            Return Me.tableEntete
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Releves01() As Releves01DataTable
        Get
            Return Me.tableReleves01
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Releve01() As Releve01DataTable
        Get
            Return Me.tableReleve01
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Employe() As EmployeDataTable
        Get
            Return Me.tableEmploye
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Adresse() As AdresseDataTable
        Get
            Return Me.tableAdresse
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Montants() As MontantsDataTable
        Get
            Return Me.tableMontants
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Sommaire() As SommaireDataTable
        Get
            Return Me.tableSommaire
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TaxeCompensatoire() As TaxeCompensatoireDataTable
        Get
            Return Me.tableTaxeCompensatoire
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FSS() As FSSDataTable
        Get
            Return Me.tableFSS
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CNT() As CNTDataTable
        Get
            Return Me.tableCNT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FNFMO() As FNFMODataTable
        Get
            Return Me.tableFNFMO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Releve01Sommaire = CType(MyBase.Clone,Releve01Sommaire)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Entete")) Is Nothing) Then
                MyBase.Tables.Add(New EnteteDataTable(ds.Tables("Entete")))
            End If
            If (Not (ds.Tables("Releves01")) Is Nothing) Then
                MyBase.Tables.Add(New Releves01DataTable(ds.Tables("Releves01")))
            End If
            If (Not (ds.Tables("Releve01")) Is Nothing) Then
                MyBase.Tables.Add(New Releve01DataTable(ds.Tables("Releve01")))
            End If
            If (Not (ds.Tables("Employe")) Is Nothing) Then
                MyBase.Tables.Add(New EmployeDataTable(ds.Tables("Employe")))
            End If
            If (Not (ds.Tables("Adresse")) Is Nothing) Then
                MyBase.Tables.Add(New AdresseDataTable(ds.Tables("Adresse")))
            End If
            If (Not (ds.Tables("Montants")) Is Nothing) Then
                MyBase.Tables.Add(New MontantsDataTable(ds.Tables("Montants")))
            End If
            If (Not (ds.Tables("Sommaire")) Is Nothing) Then
                MyBase.Tables.Add(New SommaireDataTable(ds.Tables("Sommaire")))
            End If
            If (Not (ds.Tables("TaxeCompensatoire")) Is Nothing) Then
                MyBase.Tables.Add(New TaxeCompensatoireDataTable(ds.Tables("TaxeCompensatoire")))
            End If
            If (Not (ds.Tables("FSS")) Is Nothing) Then
                MyBase.Tables.Add(New FSSDataTable(ds.Tables("FSS")))
            End If
            If (Not (ds.Tables("CNT")) Is Nothing) Then
                MyBase.Tables.Add(New CNTDataTable(ds.Tables("CNT")))
            End If
            If (Not (ds.Tables("FNFMO")) Is Nothing) Then
                MyBase.Tables.Add(New FNFMODataTable(ds.Tables("FNFMO")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableEntete = CType(MyBase.Tables("Entete"),EnteteDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEntete) Is Nothing) Then
                Me.tableEntete.InitVars
            End If
        End If
        Me.tableReleves01 = CType(MyBase.Tables("Releves01"),Releves01DataTable)
        If (initTable = true) Then
            If (Not (Me.tableReleves01) Is Nothing) Then
                Me.tableReleves01.InitVars
            End If
        End If
        Me.tableReleve01 = CType(MyBase.Tables("Releve01"),Releve01DataTable)
        If (initTable = true) Then
            If (Not (Me.tableReleve01) Is Nothing) Then
                Me.tableReleve01.InitVars
            End If
        End If
        Me.tableEmploye = CType(MyBase.Tables("Employe"),EmployeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmploye) Is Nothing) Then
                Me.tableEmploye.InitVars
            End If
        End If
        Me.tableAdresse = CType(MyBase.Tables("Adresse"),AdresseDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAdresse) Is Nothing) Then
                Me.tableAdresse.InitVars
            End If
        End If
        Me.tableMontants = CType(MyBase.Tables("Montants"),MontantsDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMontants) Is Nothing) Then
                Me.tableMontants.InitVars
            End If
        End If
        Me.tableSommaire = CType(MyBase.Tables("Sommaire"),SommaireDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSommaire) Is Nothing) Then
                Me.tableSommaire.InitVars
            End If
        End If
        Me.tableTaxeCompensatoire = CType(MyBase.Tables("TaxeCompensatoire"),TaxeCompensatoireDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTaxeCompensatoire) Is Nothing) Then
                Me.tableTaxeCompensatoire.InitVars
            End If
        End If
        Me.tableFSS = CType(MyBase.Tables("FSS"),FSSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFSS) Is Nothing) Then
                Me.tableFSS.InitVars
            End If
        End If
        Me.tableCNT = CType(MyBase.Tables("CNT"),CNTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCNT) Is Nothing) Then
                Me.tableCNT.InitVars
            End If
        End If
        Me.tableFNFMO = CType(MyBase.Tables("FNFMO"),FNFMODataTable)
        If (initTable = true) Then
            If (Not (Me.tableFNFMO) Is Nothing) Then
                Me.tableFNFMO.InitVars
            End If
        End If
        Me.relationReleves01_Releve01 = Me.Relations("Releves01_Releve01")
        Me.relationReleve01_Employe = Me.Relations("Releve01_Employe")
        Me.relationEmploye_Adresse = Me.Relations("Employe_Adresse")
        Me.relationReleve01_Montants = Me.Relations("Releve01_Montants")
        Me.relationSommaire_TaxeCompensatoire = Me.Relations("Sommaire_TaxeCompensatoire")
        Me.relationSommaire_FSS = Me.Relations("Sommaire_FSS")
        Me.relationSommaire_CNT = Me.Relations("Sommaire_CNT")
        Me.relationSommaire_FNFMO = Me.Relations("Sommaire_FNFMO")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "Releve01Sommaire"
        Me.Prefix = ""
        Me.Namespace = "http://www.mrq.gouv.qc.ca/A4W/04111900/SommaireReleves1"
        Me.Locale = New Global.System.Globalization.CultureInfo("fr-CA")
        Me.EnforceConstraints = false
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableEntete = New EnteteDataTable()
        MyBase.Tables.Add(Me.tableEntete)
        Me.tableReleves01 = New Releves01DataTable()
        MyBase.Tables.Add(Me.tableReleves01)
        Me.tableReleve01 = New Releve01DataTable()
        MyBase.Tables.Add(Me.tableReleve01)
        Me.tableEmploye = New EmployeDataTable()
        MyBase.Tables.Add(Me.tableEmploye)
        Me.tableAdresse = New AdresseDataTable()
        MyBase.Tables.Add(Me.tableAdresse)
        Me.tableMontants = New MontantsDataTable()
        MyBase.Tables.Add(Me.tableMontants)
        Me.tableSommaire = New SommaireDataTable()
        MyBase.Tables.Add(Me.tableSommaire)
        Me.tableTaxeCompensatoire = New TaxeCompensatoireDataTable()
        MyBase.Tables.Add(Me.tableTaxeCompensatoire)
        Me.tableFSS = New FSSDataTable()
        MyBase.Tables.Add(Me.tableFSS)
        Me.tableCNT = New CNTDataTable()
        MyBase.Tables.Add(Me.tableCNT)
        Me.tableFNFMO = New FNFMODataTable()
        MyBase.Tables.Add(Me.tableFNFMO)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("Releves01_Releve01", New Global.System.Data.DataColumn() {Me.tableReleves01.Releves01_IdColumn}, New Global.System.Data.DataColumn() {Me.tableReleve01.Releves01_IdColumn})
        Me.tableReleve01.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Releve01_Employe", New Global.System.Data.DataColumn() {Me.tableReleve01.Releve01_IdColumn}, New Global.System.Data.DataColumn() {Me.tableEmploye.Releve01_IdColumn})
        Me.tableEmploye.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Employe_Adresse", New Global.System.Data.DataColumn() {Me.tableEmploye.Employe_IdColumn}, New Global.System.Data.DataColumn() {Me.tableAdresse.Employe_IdColumn})
        Me.tableAdresse.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Releve01_Montants", New Global.System.Data.DataColumn() {Me.tableReleve01.Releve01_IdColumn}, New Global.System.Data.DataColumn() {Me.tableMontants.Releve01_IdColumn})
        Me.tableMontants.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Sommaire_TaxeCompensatoire", New Global.System.Data.DataColumn() {Me.tableSommaire.Sommaire_IdColumn}, New Global.System.Data.DataColumn() {Me.tableTaxeCompensatoire.Sommaire_IdColumn})
        Me.tableTaxeCompensatoire.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Sommaire_FSS", New Global.System.Data.DataColumn() {Me.tableSommaire.Sommaire_IdColumn}, New Global.System.Data.DataColumn() {Me.tableFSS.Sommaire_IdColumn})
        Me.tableFSS.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Sommaire_CNT", New Global.System.Data.DataColumn() {Me.tableSommaire.Sommaire_IdColumn}, New Global.System.Data.DataColumn() {Me.tableCNT.Sommaire_IdColumn})
        Me.tableCNT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Sommaire_FNFMO", New Global.System.Data.DataColumn() {Me.tableSommaire.Sommaire_IdColumn}, New Global.System.Data.DataColumn() {Me.tableFNFMO.Sommaire_IdColumn})
        Me.tableFNFMO.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationReleves01_Releve01 = New Global.System.Data.DataRelation("Releves01_Releve01", New Global.System.Data.DataColumn() {Me.tableReleves01.Releves01_IdColumn}, New Global.System.Data.DataColumn() {Me.tableReleve01.Releves01_IdColumn}, false)
        Me.relationReleves01_Releve01.Nested = true
        Me.Relations.Add(Me.relationReleves01_Releve01)
        Me.relationReleve01_Employe = New Global.System.Data.DataRelation("Releve01_Employe", New Global.System.Data.DataColumn() {Me.tableReleve01.Releve01_IdColumn}, New Global.System.Data.DataColumn() {Me.tableEmploye.Releve01_IdColumn}, false)
        Me.relationReleve01_Employe.Nested = true
        Me.Relations.Add(Me.relationReleve01_Employe)
        Me.relationEmploye_Adresse = New Global.System.Data.DataRelation("Employe_Adresse", New Global.System.Data.DataColumn() {Me.tableEmploye.Employe_IdColumn}, New Global.System.Data.DataColumn() {Me.tableAdresse.Employe_IdColumn}, false)
        Me.relationEmploye_Adresse.Nested = true
        Me.Relations.Add(Me.relationEmploye_Adresse)
        Me.relationReleve01_Montants = New Global.System.Data.DataRelation("Releve01_Montants", New Global.System.Data.DataColumn() {Me.tableReleve01.Releve01_IdColumn}, New Global.System.Data.DataColumn() {Me.tableMontants.Releve01_IdColumn}, false)
        Me.relationReleve01_Montants.Nested = true
        Me.Relations.Add(Me.relationReleve01_Montants)
        Me.relationSommaire_TaxeCompensatoire = New Global.System.Data.DataRelation("Sommaire_TaxeCompensatoire", New Global.System.Data.DataColumn() {Me.tableSommaire.Sommaire_IdColumn}, New Global.System.Data.DataColumn() {Me.tableTaxeCompensatoire.Sommaire_IdColumn}, false)
        Me.relationSommaire_TaxeCompensatoire.Nested = true
        Me.Relations.Add(Me.relationSommaire_TaxeCompensatoire)
        Me.relationSommaire_FSS = New Global.System.Data.DataRelation("Sommaire_FSS", New Global.System.Data.DataColumn() {Me.tableSommaire.Sommaire_IdColumn}, New Global.System.Data.DataColumn() {Me.tableFSS.Sommaire_IdColumn}, false)
        Me.relationSommaire_FSS.Nested = true
        Me.Relations.Add(Me.relationSommaire_FSS)
        Me.relationSommaire_CNT = New Global.System.Data.DataRelation("Sommaire_CNT", New Global.System.Data.DataColumn() {Me.tableSommaire.Sommaire_IdColumn}, New Global.System.Data.DataColumn() {Me.tableCNT.Sommaire_IdColumn}, false)
        Me.relationSommaire_CNT.Nested = true
        Me.Relations.Add(Me.relationSommaire_CNT)
        Me.relationSommaire_FNFMO = New Global.System.Data.DataRelation("Sommaire_FNFMO", New Global.System.Data.DataColumn() {Me.tableSommaire.Sommaire_IdColumn}, New Global.System.Data.DataColumn() {Me.tableFNFMO.Sommaire_IdColumn}, false)
        Me.relationSommaire_FNFMO.Nested = true
        Me.Relations.Add(Me.relationSommaire_FNFMO)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEntete() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeReleves01() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeReleve01() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEmploye() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeAdresse() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeMontants() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSommaire() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTaxeCompensatoire() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFSS() As Boolean
        Return false
    End Function
    
End Class
