Option Strict Off
Option Explicit On

Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FSSRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L30_SalaireAssujetti() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFSS.L30_SalaireAssujettiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L30_SalaireAssujetti' in table 'FSS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFSS.L30_SalaireAssujettiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L32_SalaireExempte() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFSS.L32_SalaireExempteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L32_SalaireExempte' in table 'FSS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFSS.L32_SalaireExempteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L31_CodeSalaireExempte() As String
            Get
                Try 
                    Return CType(Me(Me.tableFSS.L31_CodeSalaireExempteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L31_CodeSalaireExempte' in table 'FSS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFSS.L31_CodeSalaireExempteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L36_Taux() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFSS.L36_TauxColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L36_Taux' in table 'FSS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFSS.L36_TauxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L37_Cotisation() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFSS.L37_CotisationColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L37_Cotisation' in table 'FSS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFSS.L37_CotisationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L38_Paiement() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFSS.L38_PaiementColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L38_Paiement' in table 'FSS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFSS.L38_PaiementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sommaire_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFSS.Sommaire_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sommaire_Id' in table 'FSS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFSS.Sommaire_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SommaireRow() As SommaireRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Sommaire_FSS")),SommaireRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Sommaire_FSS"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL28_MasseSalarialeNull() As Boolean
            Return Me.IsNull(Me.tableFSS.L28_MasseSalarialeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL28_MasseSalarialeNull()
            Me(Me.tableFSS.L28_MasseSalarialeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL30_SalaireAssujettiNull() As Boolean
            Return Me.IsNull(Me.tableFSS.L30_SalaireAssujettiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL30_SalaireAssujettiNull()
            Me(Me.tableFSS.L30_SalaireAssujettiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL32_SalaireExempteNull() As Boolean
            Return Me.IsNull(Me.tableFSS.L32_SalaireExempteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL32_SalaireExempteNull()
            Me(Me.tableFSS.L32_SalaireExempteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL31_CodeSalaireExempteNull() As Boolean
            Return Me.IsNull(Me.tableFSS.L31_CodeSalaireExempteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL31_CodeSalaireExempteNull()
            Me(Me.tableFSS.L31_CodeSalaireExempteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL36_TauxNull() As Boolean
            Return Me.IsNull(Me.tableFSS.L36_TauxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL36_TauxNull()
            Me(Me.tableFSS.L36_TauxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL37_CotisationNull() As Boolean
            Return Me.IsNull(Me.tableFSS.L37_CotisationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL37_CotisationNull()
            Me(Me.tableFSS.L37_CotisationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL38_PaiementNull() As Boolean
            Return Me.IsNull(Me.tableFSS.L38_PaiementColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL38_PaiementNull()
            Me(Me.tableFSS.L38_PaiementColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSommaire_IdNull() As Boolean
            Return Me.IsNull(Me.tableFSS.Sommaire_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSommaire_IdNull()
            Me(Me.tableFSS.Sommaire_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class CNTRow
        Inherits Global.System.Data.DataRow
        
        Private tableCNT As CNTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCNT = CType(Me.Table,CNTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L40_RemunerationAssujetti() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCNT.L40_RemunerationAssujettiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L40_RemunerationAssujetti' in table 'CNT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCNT.L40_RemunerationAssujettiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L41_Cotisation() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCNT.L41_CotisationColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L41_Cotisation' in table 'CNT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCNT.L41_CotisationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sommaire_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCNT.Sommaire_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sommaire_Id' in table 'CNT' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCNT.Sommaire_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SommaireRow() As SommaireRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Sommaire_CNT")),SommaireRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Sommaire_CNT"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL40_RemunerationAssujettiNull() As Boolean
            Return Me.IsNull(Me.tableCNT.L40_RemunerationAssujettiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL40_RemunerationAssujettiNull()
            Me(Me.tableCNT.L40_RemunerationAssujettiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL41_CotisationNull() As Boolean
            Return Me.IsNull(Me.tableCNT.L41_CotisationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL41_CotisationNull()
            Me(Me.tableCNT.L41_CotisationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSommaire_IdNull() As Boolean
            Return Me.IsNull(Me.tableCNT.Sommaire_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSommaire_IdNull()
            Me(Me.tableCNT.Sommaire_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class FNFMORow
        Inherits Global.System.Data.DataRow
        
        Private tableFNFMO As FNFMODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFNFMO = CType(Me.Table,FNFMODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L50_MasseSalariale() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFNFMO.L50_MasseSalarialeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L50_MasseSalariale' in table 'FNFMO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFNFMO.L50_MasseSalarialeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L52_Depense() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFNFMO.L52_DepenseColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L52_Depense' in table 'FNFMO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFNFMO.L52_DepenseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L53_Cotisation() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFNFMO.L53_CotisationColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L53_Cotisation' in table 'FNFMO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFNFMO.L53_CotisationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sommaire_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFNFMO.Sommaire_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sommaire_Id' in table 'FNFMO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFNFMO.Sommaire_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SommaireRow() As SommaireRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Sommaire_FNFMO")),SommaireRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Sommaire_FNFMO"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL50_MasseSalarialeNull() As Boolean
            Return Me.IsNull(Me.tableFNFMO.L50_MasseSalarialeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL50_MasseSalarialeNull()
            Me(Me.tableFNFMO.L50_MasseSalarialeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL52_DepenseNull() As Boolean
            Return Me.IsNull(Me.tableFNFMO.L52_DepenseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL52_DepenseNull()
            Me(Me.tableFNFMO.L52_DepenseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL53_CotisationNull() As Boolean
            Return Me.IsNull(Me.tableFNFMO.L53_CotisationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL53_CotisationNull()
            Me(Me.tableFNFMO.L53_CotisationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSommaire_IdNull() As Boolean
            Return Me.IsNull(Me.tableFNFMO.Sommaire_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSommaire_IdNull()
            Me(Me.tableFNFMO.Sommaire_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class EnteteRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As EnteteRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As EnteteRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As EnteteRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Releves01RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As Releves01Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As Releves01Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As Releves01Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Releve01RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As Releve01Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As Releve01Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As Releve01Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class EmployeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As EmployeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As EmployeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As EmployeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AdresseRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As AdresseRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As AdresseRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As AdresseRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class MontantsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As MontantsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As MontantsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As MontantsRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SommaireRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SommaireRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SommaireRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SommaireRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TaxeCompensatoireRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TaxeCompensatoireRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TaxeCompensatoireRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TaxeCompensatoireRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class FSSRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FSSRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As FSSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As FSSRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CNTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As CNTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As CNTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As CNTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class FNFMORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FNFMORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As FNFMORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As FNFMORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub EnteteRowChangeEventHandler(ByVal sender As Object, ByVal e As EnteteRowChangeEvent)
    
    Public Delegate Sub Releves01RowChangeEventHandler(ByVal sender As Object, ByVal e As Releves01RowChangeEvent)
    
    Public Delegate Sub Releve01RowChangeEventHandler(ByVal sender As Object, ByVal e As Releve01RowChangeEvent)
    
    Public Delegate Sub EmployeRowChangeEventHandler(ByVal sender As Object, ByVal e As EmployeRowChangeEvent)
    
    Public Delegate Sub AdresseRowChangeEventHandler(ByVal sender As Object, ByVal e As AdresseRowChangeEvent)
    
    Public Delegate Sub MontantsRowChangeEventHandler(ByVal sender As Object, ByVal e As MontantsRowChangeEvent)
    
    Public Delegate Sub SommaireRowChangeEventHandler(ByVal sender As Object, ByVal e As SommaireRowChangeEvent)
    
    Public Delegate Sub TaxeCompensatoireRowChangeEventHandler(ByVal sender As Object, ByVal e As TaxeCompensatoireRowChangeEvent)
    
    Public Delegate Sub FSSRowChangeEventHandler(ByVal sender As Object, ByVal e As FSSRowChangeEvent)
    
    Public Delegate Sub CNTRowChangeEventHandler(ByVal sender As Object, ByVal e As CNTRowChangeEvent)
    
    Public Delegate Sub FNFMORowChangeEventHandler(ByVal sender As Object, ByVal e As FNFMORowChangeEvent)
    
End Class
