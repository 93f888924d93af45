Option Strict Off
Option Explicit On

Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet
    
    Partial Public Class EmployeRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNASNull()
            Me(Me.tableEmploye.NASColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNoNull() As Boolean
            Return Me.IsNull(Me.tableEmploye.NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNoNull()
            Me(Me.tableEmploye.NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInitialeNull() As Boolean
            Return Me.IsNull(Me.tableEmploye.InitialeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInitialeNull()
            Me(Me.tableEmploye.InitialeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsReleve01_IdNull() As Boolean
            Return Me.IsNull(Me.tableEmploye.Releve01_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetReleve01_IdNull()
            Me(Me.tableEmploye.Releve01_IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetAdresseRows() As AdresseRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("Employe_Adresse")),AdresseRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class AdresseRow
        Inherits Global.System.Data.DataRow
        
        Private tableAdresse As AdresseDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAdresse = CType(Me.Table,AdresseDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ligne1() As String
            Get
                Return CType(Me(Me.tableAdresse.Ligne1Column),String)
            End Get
            Set
                Me(Me.tableAdresse.Ligne1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ligne2() As String
            Get
                Try 
                    Return CType(Me(Me.tableAdresse.Ligne2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Ligne2' in table 'Adresse' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAdresse.Ligne2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Ville() As String
            Get
                Return CType(Me(Me.tableAdresse.VilleColumn),String)
            End Get
            Set
                Me(Me.tableAdresse.VilleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Province() As String
            Get
                Return CType(Me(Me.tableAdresse.ProvinceColumn),String)
            End Get
            Set
                Me(Me.tableAdresse.ProvinceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodePostal() As String
            Get
                Return CType(Me(Me.tableAdresse.CodePostalColumn),String)
            End Get
            Set
                Me(Me.tableAdresse.CodePostalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employe_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAdresse.Employe_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employe_Id' in table 'Adresse' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAdresse.Employe_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmployeRow() As EmployeRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Employe_Adresse")),EmployeRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Employe_Adresse"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLigne2Null() As Boolean
            Return Me.IsNull(Me.tableAdresse.Ligne2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLigne2Null()
            Me(Me.tableAdresse.Ligne2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmploye_IdNull() As Boolean
            Return Me.IsNull(Me.tableAdresse.Employe_IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmploye_IdNull()
            Me(Me.tableAdresse.Employe_IdColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class MontantsRow
        Inherits Global.System.Data.DataRow
        
        Private tableMontants As MontantsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMontants = CType(Me.Table,MontantsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property A_RevenuEmploi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.A_RevenuEmploiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'A_RevenuEmploi' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.A_RevenuEmploiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B_CotisationRRQ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.B_CotisationRRQColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'B_CotisationRRQ' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.B_CotisationRRQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C_CotisationAssEmploi() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.C_CotisationAssEmploiColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'C_CotisationAssEmploi' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.C_CotisationAssEmploiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property D_CotisationRPA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.D_CotisationRPAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'D_CotisationRPA' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.D_CotisationRPAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property E_ImpotQue() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.E_ImpotQueColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E_ImpotQue' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.E_ImpotQueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property F_CotisationSyndicale() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.F_CotisationSyndicaleColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'F_CotisationSyndicale' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.F_CotisationSyndicaleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property G_SalaireAdmisRRQ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.G_SalaireAdmisRRQColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'G_SalaireAdmisRRQ' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.G_SalaireAdmisRRQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property H_CotisationRQAP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.H_CotisationRQAPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'H_CotisationRQAP' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.H_CotisationRQAPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property I_SalaireAdmisRQAP() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.I_SalaireAdmisRQAPColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'I_SalaireAdmisRQAP' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.I_SalaireAdmisRQAPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property J_RegimeAssMaladie() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.J_RegimeAssMaladieColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'J_RegimeAssMaladie' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.J_RegimeAssMaladieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property K_Voyage() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.K_VoyageColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'K_Voyage' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.K_VoyageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property L_AutreAvantage() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.L_AutreAvantageColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'L_AutreAvantage' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.L_AutreAvantageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property M_Commission() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.M_CommissionColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'M_Commission' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.M_CommissionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property N_DonBienfaisance() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.N_DonBienfaisanceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'N_DonBienfaisance' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.N_DonBienfaisanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property O_AutreRevenu() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.O_AutreRevenuColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'O_AutreRevenu' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.O_AutreRevenuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SourceCaseO() As String
            Get
                Try 
                    Return CType(Me(Me.tableMontants.SourceCaseOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SourceCaseO' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.SourceCaseOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property P_RegimeAssInterEntr() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.P_RegimeAssInterEntrColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'P_RegimeAssInterEntr' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.P_RegimeAssInterEntrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Q_SalaireDiffere() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.Q_SalaireDiffereColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Q_SalaireDiffere' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.Q_SalaireDiffereColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R_RevenuIndien() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.R_RevenuIndienColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'R_RevenuIndien' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.R_RevenuIndienColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property S_PourboireRecu() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.S_PourboireRecuColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'S_PourboireRecu' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.S_PourboireRecuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property T_PourboireAttribue() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.T_PourboireAttribueColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'T_PourboireAttribue' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.T_PourboireAttribueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property U_RetraiteProgressive() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.U_RetraiteProgressiveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'U_RetraiteProgressive' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.U_RetraiteProgressiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property V_NourritureLogement() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.V_NourritureLogementColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'V_NourritureLogement' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.V_NourritureLogementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property W_Vehicule() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.W_VehiculeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'W_Vehicule' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.W_VehiculeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CotisationRPC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMontants.CotisationRPCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CotisationRPC' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.CotisationRPCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Releve01_Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMontants.Releve01_IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Releve01_Id' in table 'Montants' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMontants.Releve01_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Releve01Row() As Releve01Row
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Releve01_Montants")),Releve01Row)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Releve01_Montants"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsA_RevenuEmploiNull() As Boolean
            Return Me.IsNull(Me.tableMontants.A_RevenuEmploiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetA_RevenuEmploiNull()
            Me(Me.tableMontants.A_RevenuEmploiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsB_CotisationRRQNull() As Boolean
            Return Me.IsNull(Me.tableMontants.B_CotisationRRQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetB_CotisationRRQNull()
            Me(Me.tableMontants.B_CotisationRRQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsC_CotisationAssEmploiNull() As Boolean
            Return Me.IsNull(Me.tableMontants.C_CotisationAssEmploiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetC_CotisationAssEmploiNull()
            Me(Me.tableMontants.C_CotisationAssEmploiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsD_CotisationRPANull() As Boolean
            Return Me.IsNull(Me.tableMontants.D_CotisationRPAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetD_CotisationRPANull()
            Me(Me.tableMontants.D_CotisationRPAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsE_ImpotQueNull() As Boolean
            Return Me.IsNull(Me.tableMontants.E_ImpotQueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetE_ImpotQueNull()
            Me(Me.tableMontants.E_ImpotQueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsF_CotisationSyndicaleNull() As Boolean
            Return Me.IsNull(Me.tableMontants.F_CotisationSyndicaleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetF_CotisationSyndicaleNull()
            Me(Me.tableMontants.F_CotisationSyndicaleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsG_SalaireAdmisRRQNull() As Boolean
            Return Me.IsNull(Me.tableMontants.G_SalaireAdmisRRQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetG_SalaireAdmisRRQNull()
            Me(Me.tableMontants.G_SalaireAdmisRRQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsH_CotisationRQAPNull() As Boolean
            Return Me.IsNull(Me.tableMontants.H_CotisationRQAPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetH_CotisationRQAPNull()
            Me(Me.tableMontants.H_CotisationRQAPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsI_SalaireAdmisRQAPNull() As Boolean
            Return Me.IsNull(Me.tableMontants.I_SalaireAdmisRQAPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetI_SalaireAdmisRQAPNull()
            Me(Me.tableMontants.I_SalaireAdmisRQAPColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
