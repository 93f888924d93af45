Option Strict Off
Option Explicit On

Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MontantsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJ_RegimeAssMaladieNull() As Boolean
            Return Me.IsNull(Me.tableMontants.J_RegimeAssMaladieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJ_RegimeAssMaladieNull()
            Me(Me.tableMontants.J_RegimeAssMaladieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsK_VoyageNull() As Boolean
            Return Me.IsNull(Me.tableMontants.K_VoyageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetK_VoyageNull()
            Me(Me.tableMontants.K_VoyageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL_AutreAvantageNull() As Boolean
            Return Me.IsNull(Me.tableMontants.L_AutreAvantageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL_AutreAvantageNull()
            Me(Me.tableMontants.L_AutreAvantageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsM_CommissionNull() As Boolean
            Return Me.IsNull(Me.tableMontants.M_CommissionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetM_CommissionNull()
            Me(Me.tableMontants.M_CommissionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsN_DonBienfaisanceNull() As Boolean
            Return Me.IsNull(Me.tableMontants.N_DonBienfaisanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetN_DonBienfaisanceNull()
            Me(Me.tableMontants.N_DonBienfaisanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsO_AutreRevenuNull() As Boolean
            Return Me.IsNull(Me.tableMontants.O_AutreRevenuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetO_AutreRevenuNull()
            Me(Me.tableMontants.O_AutreRevenuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSourceCaseONull() As Boolean
            Return Me.IsNull(Me.tableMontants.SourceCaseOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSourceCaseONull()
            Me(Me.tableMontants.SourceCaseOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsP_RegimeAssInterEntrNull() As Boolean
            Return Me.IsNull(Me.tableMontants.P_RegimeAssInterEntrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetP_RegimeAssInterEntrNull()
            Me(Me.tableMontants.P_RegimeAssInterEntrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQ_SalaireDiffereNull() As Boolean
            Return Me.IsNull(Me.tableMontants.Q_SalaireDiffereColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQ_SalaireDiffereNull()
            Me(Me.tableMontants.Q_SalaireDiffereColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR_RevenuIndienNull() As Boolean
            Return Me.IsNull(Me.tableMontants.R_RevenuIndienColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR_RevenuIndienNull()
            Me(Me.tableMontants.R_RevenuIndienColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsS_PourboireRecuNull() As Boolean
            Return Me.IsNull(Me.tableMontants.S_PourboireRecuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetS_PourboireRecuNull()
            Me(Me.tableMontants.S_PourboireRecuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsT_PourboireAttribueNull() As Boolean
            Return Me.IsNull(Me.tableMontants.T_PourboireAttribueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetT_PourboireAttribueNull()
            Me(Me.tableMontants.T_PourboireAttribueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsU_RetraiteProgressiveNull() As Boolean
            Return Me.IsNull(Me.tableMontants.U_RetraiteProgressiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetU_RetraiteProgressiveNull()
            Me(Me.tableMontants.U_RetraiteProgressiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsV_NourritureLogementNull() As Boolean
            Return Me.IsNull(Me.tableMontants.V_NourritureLogementColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetV_NourritureLogementNull()
            Me(Me.tableMontants.V_NourritureLogementColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsW_VehiculeNull() As Boolean
            Return Me.IsNull(Me.tableMontants.W_VehiculeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetW_VehiculeNull()
            Me(Me.tableMontants.W_VehiculeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCotisationRPCNull() As Boolean
            Return Me.IsNull(Me.tableMontants.CotisationRPCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCotisationRPCNull()
            Me(Me.tableMontants.CotisationRPCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReleve01_IdNull() As Boolean
            Return Me.IsNull(Me.tableMontants.Releve01_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReleve01_IdNull()
            Me(Me.tableMontants.Releve01_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SommaireRow
        Inherits Global.System.Data.DataRow
        
        Private tableSommaire As SommaireDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSommaire = CType(Me.Table,SommaireDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NbRelevePapier() As String
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.NbRelevePapierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NbRelevePapier' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.NbRelevePapierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NbReleveSupportTechno() As String
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.NbReleveSupportTechnoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NbReleveSupportTechno' in table 'Sommaire' is DBNull.",e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.NbReleveSupportTechnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NoPreparateur() As String
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.NoPreparateurColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NoPreparateur' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.NoPreparateurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L1_CotisRRQEmploye() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.L1_CotisRRQEmployeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L1_CotisRRQEmploye' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.L1_CotisRRQEmployeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L7_CotisRQAPEmploye() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.L7_CotisRQAPEmployeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L7_CotisRQAPEmploye' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.L7_CotisRQAPEmployeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L8_CotisRQAPEmployeur() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.L8_CotisRQAPEmployeurColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L8_CotisRQAPEmployeur' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.L8_CotisRQAPEmployeurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L10_ImpotQueR1R25() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.L10_ImpotQueR1R25Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L10_ImpotQueR1R25' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.L10_ImpotQueR1R25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L11_ImpotQueR2() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.L11_ImpotQueR2Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L11_ImpotQueR2' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.L11_ImpotQueR2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L26_MontantPayeRRQRQAPImpotTaxe() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.L26_MontantPayeRRQRQAPImpotTaxeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L26_MontantPayeRRQRQAPImpotTaxe' in table 'Sommaire' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.L26_MontantPayeRRQRQAPImpotTaxeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L72_SoldeAPayer() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.L72_SoldeAPayerColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L72_SoldeAPayer' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.L72_SoldeAPayerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L71_Remboursement() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSommaire.L71_RemboursementColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L71_Remboursement' in table 'Sommaire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSommaire.L71_RemboursementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sommaire_Id() As Integer
            Get
                Return CType(Me(Me.tableSommaire.Sommaire_IdColumn),Integer)
            End Get
            Set
                Me(Me.tableSommaire.Sommaire_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNbRelevePapierNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.NbRelevePapierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNbRelevePapierNull()
            Me(Me.tableSommaire.NbRelevePapierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNbReleveSupportTechnoNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.NbReleveSupportTechnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNbReleveSupportTechnoNull()
            Me(Me.tableSommaire.NbReleveSupportTechnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoPreparateurNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.NoPreparateurColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoPreparateurNull()
            Me(Me.tableSommaire.NoPreparateurColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL1_CotisRRQEmployeNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.L1_CotisRRQEmployeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL1_CotisRRQEmployeNull()
            Me(Me.tableSommaire.L1_CotisRRQEmployeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL7_CotisRQAPEmployeNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.L7_CotisRQAPEmployeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL7_CotisRQAPEmployeNull()
            Me(Me.tableSommaire.L7_CotisRQAPEmployeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL8_CotisRQAPEmployeurNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.L8_CotisRQAPEmployeurColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL8_CotisRQAPEmployeurNull()
            Me(Me.tableSommaire.L8_CotisRQAPEmployeurColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL10_ImpotQueR1R25Null() As Boolean
            Return Me.IsNull(Me.tableSommaire.L10_ImpotQueR1R25Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL10_ImpotQueR1R25Null()
            Me(Me.tableSommaire.L10_ImpotQueR1R25Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL11_ImpotQueR2Null() As Boolean
            Return Me.IsNull(Me.tableSommaire.L11_ImpotQueR2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL11_ImpotQueR2Null()
            Me(Me.tableSommaire.L11_ImpotQueR2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL26_MontantPayeRRQRQAPImpotTaxeNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.L26_MontantPayeRRQRQAPImpotTaxeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL26_MontantPayeRRQRQAPImpotTaxeNull()
            Me(Me.tableSommaire.L26_MontantPayeRRQRQAPImpotTaxeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL72_SoldeAPayerNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.L72_SoldeAPayerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL72_SoldeAPayerNull()
            Me(Me.tableSommaire.L72_SoldeAPayerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL71_RemboursementNull() As Boolean
            Return Me.IsNull(Me.tableSommaire.L71_RemboursementColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL71_RemboursementNull()
            Me(Me.tableSommaire.L71_RemboursementColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetTaxeCompensatoireRows() As TaxeCompensatoireRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Sommaire_TaxeCompensatoire")),TaxeCompensatoireRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetFSSRows() As FSSRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Sommaire_FSS")),FSSRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetCNTRows() As CNTRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Sommaire_CNT")),CNTRow())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetFNFMORows() As FNFMORow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Sommaire_FNFMO")),FNFMORow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TaxeCompensatoireRow
        Inherits Global.System.Data.DataRow
        
        Private tableTaxeCompensatoire As TaxeCompensatoireDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTaxeCompensatoire = CType(Me.Table,TaxeCompensatoireDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L20_SalaireAssujetti() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTaxeCompensatoire.L20_SalaireAssujettiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L20_SalaireAssujetti' in table 'TaxeCompensatoire' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTaxeCompensatoire.L20_SalaireAssujettiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L21_SommeAPayer() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTaxeCompensatoire.L21_SommeAPayerColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L21_SommeAPayer' in table 'TaxeCompensatoire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTaxeCompensatoire.L21_SommeAPayerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sommaire_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTaxeCompensatoire.Sommaire_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sommaire_Id' in table 'TaxeCompensatoire' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTaxeCompensatoire.Sommaire_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SommaireRow() As SommaireRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Sommaire_TaxeCompensatoire")),SommaireRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Sommaire_TaxeCompensatoire"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL20_SalaireAssujettiNull() As Boolean
            Return Me.IsNull(Me.tableTaxeCompensatoire.L20_SalaireAssujettiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL20_SalaireAssujettiNull()
            Me(Me.tableTaxeCompensatoire.L20_SalaireAssujettiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsL21_SommeAPayerNull() As Boolean
            Return Me.IsNull(Me.tableTaxeCompensatoire.L21_SommeAPayerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetL21_SommeAPayerNull()
            Me(Me.tableTaxeCompensatoire.L21_SommeAPayerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSommaire_IdNull() As Boolean
            Return Me.IsNull(Me.tableTaxeCompensatoire.Sommaire_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSommaire_IdNull()
            Me(Me.tableTaxeCompensatoire.Sommaire_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class FSSRow
        Inherits Global.System.Data.DataRow
        
        Private tableFSS As FSSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFSS = CType(Me.Table,FSSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L28_MasseSalariale() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableFSS.L28_MasseSalarialeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L28_MasseSalariale' in table 'FSS' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFSS.L28_MasseSalarialeColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
