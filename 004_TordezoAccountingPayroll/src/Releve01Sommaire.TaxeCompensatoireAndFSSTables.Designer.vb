Option Strict Off
Option Explicit On

Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TaxeCompensatoireDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTaxeCompensatoireRow(ByVal L20_SalaireAssujetti As Decimal, ByVal L21_SommeAPayer As Decimal, ByVal parentSommaireRowBySommaire_TaxeCompensatoire As SommaireRow) As TaxeCompensatoireRow
            Dim rowTaxeCompensatoireRow As TaxeCompensatoireRow = CType(Me.NewRow,TaxeCompensatoireRow)
            Dim columnValuesArray() As Object = New Object() {L20_SalaireAssujetti, L21_SommeAPayer, parentSommaireRowBySommaire_TaxeCompensatoire(11)}
            rowTaxeCompensatoireRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTaxeCompensatoireRow)
            Return rowTaxeCompensatoireRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TaxeCompensatoireDataTable = CType(MyBase.Clone,TaxeCompensatoireDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TaxeCompensatoireDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnL20_SalaireAssujetti = Me.Columns("L20_SalaireAssujetti")
            Me.columnL21_SommeAPayer = Me.Columns("L21_SommeAPayer")
            Me.columnSommaire_Id = Me.Columns("Sommaire_Id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnL20_SalaireAssujetti = New Global.System.Data.DataColumn("L20_SalaireAssujetti", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnL20_SalaireAssujetti)
            Me.columnL21_SommeAPayer = New Global.System.Data.DataColumn("L21_SommeAPayer", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnL21_SommeAPayer)
            Me.columnSommaire_Id = New Global.System.Data.DataColumn("Sommaire_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            Me.Columns.Add(Me.columnSommaire_Id)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTaxeCompensatoireRow() As TaxeCompensatoireRow
            Return CType(Me.NewRow,TaxeCompensatoireRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TaxeCompensatoireRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TaxeCompensatoireRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TaxeCompensatoireRowChangedEvent) Is Nothing) Then
                RaiseEvent TaxeCompensatoireRowChanged(Me, New TaxeCompensatoireRowChangeEvent(CType(e.Row,TaxeCompensatoireRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TaxeCompensatoireRowChangingEvent) Is Nothing) Then
                RaiseEvent TaxeCompensatoireRowChanging(Me, New TaxeCompensatoireRowChangeEvent(CType(e.Row,TaxeCompensatoireRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TaxeCompensatoireRowDeletedEvent) Is Nothing) Then
                RaiseEvent TaxeCompensatoireRowDeleted(Me, New TaxeCompensatoireRowChangeEvent(CType(e.Row,TaxeCompensatoireRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TaxeCompensatoireRowDeletingEvent) Is Nothing) Then
                RaiseEvent TaxeCompensatoireRowDeleting(Me, New TaxeCompensatoireRowChangeEvent(CType(e.Row,TaxeCompensatoireRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTaxeCompensatoireRow(ByVal row As TaxeCompensatoireRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Releve01Sommaire = New Releve01Sommaire
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TaxeCompensatoireDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class FSSDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnL28_MasseSalariale As Global.System.Data.DataColumn
        
        Private columnL30_SalaireAssujetti As Global.System.Data.DataColumn
        
        Private columnL32_SalaireExempte As Global.System.Data.DataColumn
        
        Private columnL31_CodeSalaireExempte As Global.System.Data.DataColumn
        
        Private columnL36_Taux As Global.System.Data.DataColumn
        
        Private columnL37_Cotisation As Global.System.Data.DataColumn
        
        Private columnL38_Paiement As Global.System.Data.DataColumn
        
        Private columnSommaire_Id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FSS"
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
        Public ReadOnly Property L28_MasseSalarialeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL28_MasseSalariale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L30_SalaireAssujettiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL30_SalaireAssujetti
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L32_SalaireExempteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL32_SalaireExempte
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L31_CodeSalaireExempteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL31_CodeSalaireExempte
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L36_TauxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL36_Taux
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L37_CotisationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL37_Cotisation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L38_PaiementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL38_Paiement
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FSSRow
            Get
                Return CType(Me.Rows(index),FSSRow)
            End Get
        End Property
        
        Public Event FSSRowChanging As FSSRowChangeEventHandler
        
        Public Event FSSRowChanged As FSSRowChangeEventHandler
        
        Public Event FSSRowDeleting As FSSRowChangeEventHandler
        
        Public Event FSSRowDeleted As FSSRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFSSRow(ByVal row As FSSRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFSSRow(ByVal L28_MasseSalariale As Decimal, ByVal L30_SalaireAssujetti As Decimal, ByVal L32_SalaireExempte As Decimal, ByVal L31_CodeSalaireExempte As String, ByVal L36_Taux As Decimal, ByVal L37_Cotisation As Decimal, ByVal L38_Paiement As Decimal, ByVal parentSommaireRowBySommaire_FSS As SommaireRow) As FSSRow
            Dim rowFSSRow As FSSRow = CType(Me.NewRow,FSSRow)
            Dim columnValuesArray() As Object = New Object() {L28_MasseSalariale, L30_SalaireAssujetti, L32_SalaireExempte, L31_CodeSalaireExempte, L36_Taux, L37_Cotisation, L38_Paiement, parentSommaireRowBySommaire_FSS(11)}
            rowFSSRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFSSRow)
            Return rowFSSRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FSSDataTable = CType(MyBase.Clone,FSSDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FSSDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnL28_MasseSalariale = MyBase.Columns("L28_MasseSalariale")
            Me.columnL30_SalaireAssujetti = MyBase.Columns("L30_SalaireAssujetti")
            Me.columnL32_SalaireExempte = MyBase.Columns("L32_SalaireExempte")
            Me.columnL31_CodeSalaireExempte = MyBase.Columns("L31_CodeSalaireExempte")
            Me.columnL36_Taux = MyBase.Columns("L36_Taux")
            Me.columnL37_Cotisation = MyBase.Columns("L37_Cotisation")
            Me.columnL38_Paiement = MyBase.Columns("L38_Paiement")
            Me.columnSommaire_Id = MyBase.Columns("Sommaire_Id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnL28_MasseSalariale = New Global.System.Data.DataColumn("L28_MasseSalariale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL28_MasseSalariale)
            Me.columnL30_SalaireAssujetti = New Global.System.Data.DataColumn("L30_SalaireAssujetti", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL30_SalaireAssujetti)
            Me.columnL32_SalaireExempte = New Global.System.Data.DataColumn("L32_SalaireExempte", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL32_SalaireExempte)
            Me.columnL31_CodeSalaireExempte = New Global.System.Data.DataColumn("L31_CodeSalaireExempte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL31_CodeSalaireExempte)
            Me.columnL36_Taux = New Global.System.Data.DataColumn("L36_Taux", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL36_Taux)
            Me.columnL37_Cotisation = New Global.System.Data.DataColumn("L37_Cotisation", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL37_Cotisation)
            Me.columnL38_Paiement = New Global.System.Data.DataColumn("L38_Paiement", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL38_Paiement)
            Me.columnSommaire_Id = New Global.System.Data.DataColumn("Sommaire_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnSommaire_Id)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFSSRow() As FSSRow
            Return CType(Me.NewRow,FSSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FSSRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FSSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FSSRowChangedEvent) Is Nothing) Then
                RaiseEvent FSSRowChanged(Me, New FSSRowChangeEvent(CType(e.Row,FSSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FSSRowChangingEvent) Is Nothing) Then
                RaiseEvent FSSRowChanging(Me, New FSSRowChangeEvent(CType(e.Row,FSSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FSSRowDeletedEvent) Is Nothing) Then
                RaiseEvent FSSRowDeleted(Me, New FSSRowChangeEvent(CType(e.Row,FSSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FSSRowDeletingEvent) Is Nothing) Then
                RaiseEvent FSSRowDeleting(Me, New FSSRowChangeEvent(CType(e.Row,FSSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFSSRow(ByVal row As FSSRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Releve01Sommaire = New Releve01Sommaire
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "FSSDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class CNTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnL40_RemunerationAssujetti As Global.System.Data.DataColumn
        
        Private columnL41_Cotisation As Global.System.Data.DataColumn
        
        Private columnSommaire_Id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "CNT"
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
        Public ReadOnly Property L40_RemunerationAssujettiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL40_RemunerationAssujetti
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L41_CotisationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL41_Cotisation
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CNTRow
            Get
                Return CType(Me.Rows(index),CNTRow)
            End Get
        End Property
        
        Public Event CNTRowChanging As CNTRowChangeEventHandler
        
        Public Event CNTRowChanged As CNTRowChangeEventHandler
        
        Public Event CNTRowDeleting As CNTRowChangeEventHandler
        
        Public Event CNTRowDeleted As CNTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddCNTRow(ByVal row As CNTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddCNTRow(ByVal L40_RemunerationAssujetti As Decimal, ByVal L41_Cotisation As Decimal, ByVal parentSommaireRowBySommaire_CNT As SommaireRow) As CNTRow
            Dim rowCNTRow As CNTRow = CType(Me.NewRow,CNTRow)
            Dim columnValuesArray() As Object = New Object() {L40_RemunerationAssujetti, L41_Cotisation, parentSommaireRowBySommaire_CNT(11)}
            rowCNTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCNTRow)
            Return rowCNTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
    End Class
    
End Class
