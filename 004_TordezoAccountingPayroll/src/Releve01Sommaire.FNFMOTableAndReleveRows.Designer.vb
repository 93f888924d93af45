Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CNTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CNTDataTable = CType(MyBase.Clone,CNTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return CType(New CNTDataTable,Global.System.Data.DataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnL40_RemunerationAssujetti = MyBase.Columns("L40_RemunerationAssujetti")
            Me.columnL41_Cotisation = MyBase.Columns("L41_Cotisation")
            Me.columnSommaire_Id = MyBase.Columns("Sommaire_Id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnL40_RemunerationAssujetti = New Global.System.Data.DataColumn("L40_RemunerationAssujetti", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL40_RemunerationAssujetti)
            Me.columnL41_Cotisation = New Global.System.Data.DataColumn("L41_Cotisation", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL41_Cotisation)
            Me.columnSommaire_Id = New Global.System.Data.DataColumn("Sommaire_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnSommaire_Id)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewCNTRow() As CNTRow
            Return CType(Me.NewRow,CNTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CNTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CNTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CNTRowChangedEvent) Is Nothing) Then
                RaiseEvent CNTRowChanged(Me, New CNTRowChangeEvent(CType(e.Row,CNTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CNTRowChangingEvent) Is Nothing) Then
                RaiseEvent CNTRowChanging(Me, New CNTRowChangeEvent(CType(e.Row,CNTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CNTRowDeletedEvent) Is Nothing) Then
                RaiseEvent CNTRowDeleted(Me, New CNTRowChangeEvent(CType(e.Row,CNTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CNTRowDeletingEvent) Is Nothing) Then
                RaiseEvent CNTRowDeleting(Me, New CNTRowChangeEvent(CType(e.Row,CNTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveCNTRow(ByVal row As CNTRow)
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
            attribute2.FixedValue = "CNTDataTable"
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
    Public Class FNFMODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnL50_MasseSalariale As Global.System.Data.DataColumn
        
        Private columnL52_Depense As Global.System.Data.DataColumn
        
        Private columnL53_Cotisation As Global.System.Data.DataColumn
        
        Private columnSommaire_Id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FNFMO"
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
        Public ReadOnly Property L50_MasseSalarialeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL50_MasseSalariale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L52_DepenseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL52_Depense
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L53_CotisationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL53_Cotisation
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FNFMORow
            Get
                Return CType(Me.Rows(index),FNFMORow)
            End Get
        End Property
        
        Public Event FNFMORowChanging As FNFMORowChangeEventHandler
        
        Public Event FNFMORowChanged As FNFMORowChangeEventHandler
        
        Public Event FNFMORowDeleting As FNFMORowChangeEventHandler
        
        Public Event FNFMORowDeleted As FNFMORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFNFMORow(ByVal row As FNFMORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFNFMORow(ByVal L50_MasseSalariale As Decimal, ByVal L52_Depense As Decimal, ByVal L53_Cotisation As Decimal, ByVal parentSommaireRowBySommaire_FNFMO As SommaireRow) As FNFMORow
            Dim rowFNFMORow As FNFMORow = CType(Me.NewRow,FNFMORow)
            Dim columnValuesArray() As Object = New Object() {L50_MasseSalariale, L52_Depense, L53_Cotisation, parentSommaireRowBySommaire_FNFMO(11)}
            rowFNFMORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFNFMORow)
            Return rowFNFMORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FNFMODataTable = CType(MyBase.Clone,FNFMODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return CType(New FNFMODataTable,Global.System.Data.DataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnL50_MasseSalariale = MyBase.Columns("L50_MasseSalariale")
            Me.columnL52_Depense = MyBase.Columns("L52_Depense")
            Me.columnL53_Cotisation = MyBase.Columns("L53_Cotisation")
            Me.columnSommaire_Id = MyBase.Columns("Sommaire_Id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnL50_MasseSalariale = New Global.System.Data.DataColumn("L50_MasseSalariale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL50_MasseSalariale)
            Me.columnL52_Depense = New Global.System.Data.DataColumn("L52_Depense", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL52_Depense)
            Me.columnL53_Cotisation = New Global.System.Data.DataColumn("L53_Cotisation", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL53_Cotisation)
            Me.columnSommaire_Id = New Global.System.Data.DataColumn("Sommaire_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnSommaire_Id)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFNFMORow() As FNFMORow
            Return CType(Me.NewRow,FNFMORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FNFMORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FNFMORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FNFMORowChangedEvent) Is Nothing) Then
                RaiseEvent FNFMORowChanged(Me, New FNFMORowChangeEvent(CType(e.Row,FNFMORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FNFMORowChangingEvent) Is Nothing) Then
                RaiseEvent FNFMORowChanging(Me, New FNFMORowChangeEvent(CType(e.Row,FNFMORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FNFMORowDeletedEvent) Is Nothing) Then
                RaiseEvent FNFMORowDeleted(Me, New FNFMORowChangeEvent(CType(e.Row,FNFMORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FNFMORowDeletingEvent) Is Nothing) Then
                RaiseEvent FNFMORowDeleting(Me, New FNFMORowChangeEvent(CType(e.Row,FNFMORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFNFMORow(ByVal row As FNFMORow)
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
            attribute2.FixedValue = "FNFMODataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class EnteteRow
        Inherits Global.System.Data.DataRow
        
        Private tableEntete As EnteteDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEntete = CType(Me.Table,EnteteDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodeTransmission() As String
            Get
                Return CType(Me(Me.tableEntete.CodeTransmissionColumn),String)
            End Get
            Set
                Me(Me.tableEntete.CodeTransmissionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Annee() As String
            Get
                Return CType(Me(Me.tableEntete.AnneeColumn),String)
            End Get
            Set
                Me(Me.tableEntete.AnneeColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Releves01Row
        Inherits Global.System.Data.DataRow
        
        Private tableReleves01 As Releves01DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableReleves01 = CType(Me.Table,Releves01DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Releves01_Id() As Integer
            Get
                Return CType(Me(Me.tableReleves01.Releves01_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableReleves01.Releves01_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetReleve01Rows() As Releve01Row()
            Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Releves01_Releve01")),Releve01Row())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Releve01Row
        Inherits Global.System.Data.DataRow
        
        Private tableReleve01 As Releve01DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableReleve01 = CType(Me.Table,Releve01DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NoReleve() As String
            Get
                Return CType(Me(Me.tableReleve01.NoReleveColumn),String)
            End Get
            Set
                Me(Me.tableReleve01.NoReleveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Releve01_Id() As Integer
            Get
                Return CType(Me(Me.tableReleve01.Releve01_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableReleve01.Releve01_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Releves01_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableReleve01.Releves01_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Releves01_Id' in table 'Releve01' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableReleve01.Releves01_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Releves01Row() As Releves01Row
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Releves01_Releve01")),Releves01Row)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Releves01_Releve01"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReleves01_IdNull() As Boolean
            Return Me.IsNull(Me.tableReleve01.Releves01_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReleves01_IdNull()
            Me(Me.tableReleve01.Releves01_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetEmployeRows() As EmployeRow()
            Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Releve01_Employe")),EmployeRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetMontantsRows() As MontantsRow()
            Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Releve01_Montants")),MontantsRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class EmployeRow
        Inherits Global.System.Data.DataRow
        
        Private tableEmploye As EmployeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEmploye = CType(Me.Table,EmployeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NAS() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmploye.NASColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NAS' in table 'Employe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmploye.NASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property No() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmploye.NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'No' in table 'Employe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmploye.NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomFamille() As String
            Get
                Return CType(Me(Me.tableEmploye.NomFamilleColumn),String)
            End Get
            Set
                Me(Me.tableEmploye.NomFamilleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prenom() As String
            Get
                Return CType(Me(Me.tableEmploye.PrenomColumn),String)
            End Get
            Set
                Me(Me.tableEmploye.PrenomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Initiale() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmploye.InitialeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Initiale' in table 'Employe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmploye.InitialeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employe_Id() As Integer
            Get
                Return CType(Me(Me.tableEmploye.Employe_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableEmploye.Employe_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Releve01_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableEmploye.Releve01_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Releve01_Id' in table 'Employe' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmploye.Releve01_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Releve01Row() As Releve01Row
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Releve01_Employe")),Releve01Row)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Releve01_Employe"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNASNull() As Boolean
            Return Me.IsNull(Me.tableEmploye.NASColumn)
        End Function
        
    End Class
    
End Class
