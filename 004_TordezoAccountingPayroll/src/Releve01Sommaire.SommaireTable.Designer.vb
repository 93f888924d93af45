Option Strict Off
Option Explicit On

Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MontantsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MontantsRowChangedEvent) Is Nothing) Then
                RaiseEvent MontantsRowChanged(Me, New MontantsRowChangeEvent(CType(e.Row,MontantsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MontantsRowChangingEvent) Is Nothing) Then
                RaiseEvent MontantsRowChanging(Me, New MontantsRowChangeEvent(CType(e.Row,MontantsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MontantsRowDeletedEvent) Is Nothing) Then
                RaiseEvent MontantsRowDeleted(Me, New MontantsRowChangeEvent(CType(e.Row,MontantsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MontantsRowDeletingEvent) Is Nothing) Then
                RaiseEvent MontantsRowDeleting(Me, New MontantsRowChangeEvent(CType(e.Row,MontantsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveMontantsRow(ByVal row As MontantsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Releve01Sommaire = New Releve01Sommaire()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MontantsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SommaireDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnNbRelevePapier As Global.System.Data.DataColumn
        
        Private columnNbReleveSupportTechno As Global.System.Data.DataColumn
        
        Private columnNoPreparateur As Global.System.Data.DataColumn
        
        Private columnL1_CotisRRQEmploye As Global.System.Data.DataColumn
        
        Private columnL7_CotisRQAPEmploye As Global.System.Data.DataColumn
        
        Private columnL8_CotisRQAPEmployeur As Global.System.Data.DataColumn
        
        Private columnL10_ImpotQueR1R25 As Global.System.Data.DataColumn
        
        Private columnL11_ImpotQueR2 As Global.System.Data.DataColumn
        
        Private columnL26_MontantPayeRRQRQAPImpotTaxe As Global.System.Data.DataColumn
        
        Private columnL72_SoldeAPayer As Global.System.Data.DataColumn
        
        Private columnL71_Remboursement As Global.System.Data.DataColumn
        
        Private columnSommaire_Id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Sommaire"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NbRelevePapierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNbRelevePapier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NbReleveSupportTechnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNbReleveSupportTechno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NoPreparateurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNoPreparateur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L1_CotisRRQEmployeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL1_CotisRRQEmploye
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L7_CotisRQAPEmployeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL7_CotisRQAPEmploye
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L8_CotisRQAPEmployeurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL8_CotisRQAPEmployeur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L10_ImpotQueR1R25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnL10_ImpotQueR1R25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L11_ImpotQueR2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnL11_ImpotQueR2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L26_MontantPayeRRQRQAPImpotTaxeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL26_MontantPayeRRQRQAPImpotTaxe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L72_SoldeAPayerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL72_SoldeAPayer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L71_RemboursementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL71_Remboursement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sommaire_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSommaire_Id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SommaireRow
            Get
                Return CType(Me.Rows(index),SommaireRow)
            End Get
        End Property
        
        Public Event SommaireRowChanging As SommaireRowChangeEventHandler
        
        Public Event SommaireRowChanged As SommaireRowChangeEventHandler
        
        Public Event SommaireRowDeleting As SommaireRowChangeEventHandler
        
        Public Event SommaireRowDeleted As SommaireRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSommaireRow(ByVal row As SommaireRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSommaireRow(ByVal NbRelevePapier As String, ByVal NbReleveSupportTechno As String, ByVal NoPreparateur As String, ByVal L1_CotisRRQEmploye As Decimal, ByVal L7_CotisRQAPEmploye As Decimal, ByVal L8_CotisRQAPEmployeur As Decimal, ByVal L10_ImpotQueR1R25 As Decimal, ByVal L11_ImpotQueR2 As Decimal, ByVal L26_MontantPayeRRQRQAPImpotTaxe As Decimal, ByVal L72_SoldeAPayer As Decimal, ByVal L71_Remboursement As Decimal) As SommaireRow
            Dim rowSommaireRow As SommaireRow = CType(Me.NewRow,SommaireRow)
            Dim columnValuesArray() As Object = New Object() {NbRelevePapier, NbReleveSupportTechno, NoPreparateur, L1_CotisRRQEmploye, L7_CotisRQAPEmploye, L8_CotisRQAPEmployeur, L10_ImpotQueR1R25, L11_ImpotQueR2, L26_MontantPayeRRQRQAPImpotTaxe, L72_SoldeAPayer, L71_Remboursement, Nothing}
            rowSommaireRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSommaireRow)
            Return rowSommaireRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SommaireDataTable = CType(MyBase.Clone,SommaireDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SommaireDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNbRelevePapier = MyBase.Columns("NbRelevePapier")
            Me.columnNbReleveSupportTechno = MyBase.Columns("NbReleveSupportTechno")
            Me.columnNoPreparateur = MyBase.Columns("NoPreparateur")
            Me.columnL1_CotisRRQEmploye = MyBase.Columns("L1_CotisRRQEmploye")
            Me.columnL7_CotisRQAPEmploye = MyBase.Columns("L7_CotisRQAPEmploye")
            Me.columnL8_CotisRQAPEmployeur = MyBase.Columns("L8_CotisRQAPEmployeur")
            Me.columnL10_ImpotQueR1R25 = MyBase.Columns("L10_ImpotQueR1R25")
            Me.columnL11_ImpotQueR2 = MyBase.Columns("L11_ImpotQueR2")
            Me.columnL26_MontantPayeRRQRQAPImpotTaxe = MyBase.Columns("L26_MontantPayeRRQRQAPImpotTaxe")
            Me.columnL72_SoldeAPayer = MyBase.Columns("L72_SoldeAPayer")
            Me.columnL71_Remboursement = MyBase.Columns("L71_Remboursement")
            Me.columnSommaire_Id = MyBase.Columns("Sommaire_Id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNbRelevePapier = New Global.System.Data.DataColumn("NbRelevePapier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNbRelevePapier)
            Me.columnNbReleveSupportTechno = New Global.System.Data.DataColumn("NbReleveSupportTechno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNbReleveSupportTechno)
            Me.columnNoPreparateur = New Global.System.Data.DataColumn("NoPreparateur", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNoPreparateur)
            Me.columnL1_CotisRRQEmploye = New Global.System.Data.DataColumn("L1_CotisRRQEmploye", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL1_CotisRRQEmploye)
            Me.columnL7_CotisRQAPEmploye = New Global.System.Data.DataColumn("L7_CotisRQAPEmploye", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL7_CotisRQAPEmploye)
            Me.columnL8_CotisRQAPEmployeur = New Global.System.Data.DataColumn("L8_CotisRQAPEmployeur", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL8_CotisRQAPEmployeur)
            Me.columnL10_ImpotQueR1R25 = New Global.System.Data.DataColumn("L10_ImpotQueR1R25", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL10_ImpotQueR1R25)
            Me.columnL11_ImpotQueR2 = New Global.System.Data.DataColumn("L11_ImpotQueR2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL11_ImpotQueR2)
            Me.columnL26_MontantPayeRRQRQAPImpotTaxe = New Global.System.Data.DataColumn("L26_MontantPayeRRQRQAPImpotTaxe", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL26_MontantPayeRRQRQAPImpotTaxe)
            Me.columnL72_SoldeAPayer = New Global.System.Data.DataColumn("L72_SoldeAPayer", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL72_SoldeAPayer)
            Me.columnL71_Remboursement = New Global.System.Data.DataColumn("L71_Remboursement", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL71_Remboursement)
            Me.columnSommaire_Id = New Global.System.Data.DataColumn("Sommaire_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnSommaire_Id)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnSommaire_Id}, true))
            Me.columnSommaire_Id.AutoIncrement = true
            Me.columnSommaire_Id.AllowDBNull = false
            Me.columnSommaire_Id.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSommaireRow() As SommaireRow
            Return CType(Me.NewRow,SommaireRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SommaireRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SommaireRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SommaireRowChangedEvent) Is Nothing) Then
                RaiseEvent SommaireRowChanged(Me, New SommaireRowChangeEvent(CType(e.Row,SommaireRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SommaireRowChangingEvent) Is Nothing) Then
                RaiseEvent SommaireRowChanging(Me, New SommaireRowChangeEvent(CType(e.Row,SommaireRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SommaireRowDeletedEvent) Is Nothing) Then
                RaiseEvent SommaireRowDeleted(Me, New SommaireRowChangeEvent(CType(e.Row,SommaireRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SommaireRowDeletingEvent) Is Nothing) Then
                RaiseEvent SommaireRowDeleting(Me, New SommaireRowChangeEvent(CType(e.Row,SommaireRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSommaireRow(ByVal row As SommaireRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Releve01Sommaire = New Releve01Sommaire()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "SommaireDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TaxeCompensatoireDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnL20_SalaireAssujetti As Global.System.Data.DataColumn
        
        Private columnL21_SommeAPayer As Global.System.Data.DataColumn
        
        Private columnSommaire_Id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TaxeCompensatoire"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L20_SalaireAssujettiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL20_SalaireAssujetti
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L21_SommeAPayerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL21_SommeAPayer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sommaire_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSommaire_Id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TaxeCompensatoireRow
            Get
                Return CType(Me.Rows(index),TaxeCompensatoireRow)
            End Get
        End Property
        
        Public Event TaxeCompensatoireRowChanging As TaxeCompensatoireRowChangeEventHandler
        
        Public Event TaxeCompensatoireRowChanged As TaxeCompensatoireRowChangeEventHandler
        
        Public Event TaxeCompensatoireRowDeleting As TaxeCompensatoireRowChangeEventHandler
        
        Public Event TaxeCompensatoireRowDeleted As TaxeCompensatoireRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTaxeCompensatoireRow(ByVal row As TaxeCompensatoireRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
