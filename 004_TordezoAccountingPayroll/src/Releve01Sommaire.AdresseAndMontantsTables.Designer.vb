Option Strict Off
Option Explicit On

Partial Public Class Releve01Sommaire
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AdresseDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AdresseDataTable = CType(MyBase.Clone,AdresseDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AdresseDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnLigne1 = MyBase.Columns("Ligne1")
            Me.columnLigne2 = MyBase.Columns("Ligne2")
            Me.columnVille = MyBase.Columns("Ville")
            Me.columnProvince = MyBase.Columns("Province")
            Me.columnCodePostal = MyBase.Columns("CodePostal")
            Me.columnEmploye_Id = MyBase.Columns("Employe_Id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnLigne1 = New Global.System.Data.DataColumn("Ligne1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLigne1)
            Me.columnLigne2 = New Global.System.Data.DataColumn("Ligne2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLigne2)
            Me.columnVille = New Global.System.Data.DataColumn("Ville", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVille)
            Me.columnProvince = New Global.System.Data.DataColumn("Province", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProvince)
            Me.columnCodePostal = New Global.System.Data.DataColumn("CodePostal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodePostal)
            Me.columnEmploye_Id = New Global.System.Data.DataColumn("Employe_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnEmploye_Id)
            Me.columnLigne1.AllowDBNull = false
            Me.columnLigne1.MaxLength = 30
            Me.columnLigne2.MaxLength = 30
            Me.columnVille.AllowDBNull = false
            Me.columnVille.MaxLength = 30
            Me.columnProvince.AllowDBNull = false
            Me.columnProvince.MaxLength = 20
            Me.columnCodePostal.AllowDBNull = false
            Me.columnCodePostal.MaxLength = 6
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewAdresseRow() As AdresseRow
            Return CType(Me.NewRow,AdresseRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AdresseRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AdresseRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AdresseRowChanged(Me, New AdresseRowChangeEvent(CType(e.Row,AdresseRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AdresseRowChanging(Me, New AdresseRowChangeEvent(CType(e.Row,AdresseRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AdresseRowDeleted(Me, New AdresseRowChangeEvent(CType(e.Row,AdresseRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AdresseRowDeleting(Me, New AdresseRowChangeEvent(CType(e.Row,AdresseRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveAdresseRow(ByVal row As AdresseRow)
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
            attribute2.FixedValue = "AdresseDataTable"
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
    Partial Public Class MontantsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnA_RevenuEmploi As Global.System.Data.DataColumn
        
        Private columnB_CotisationRRQ As Global.System.Data.DataColumn
        
        Private columnC_CotisationAssEmploi As Global.System.Data.DataColumn
        
        Private columnD_CotisationRPA As Global.System.Data.DataColumn
        
        Private columnE_ImpotQue As Global.System.Data.DataColumn
        
        Private columnF_CotisationSyndicale As Global.System.Data.DataColumn
        
        Private columnG_SalaireAdmisRRQ As Global.System.Data.DataColumn
        
        Private columnH_CotisationRQAP As Global.System.Data.DataColumn
        
        Private columnI_SalaireAdmisRQAP As Global.System.Data.DataColumn
        
        Private columnJ_RegimeAssMaladie As Global.System.Data.DataColumn
        
        Private columnK_Voyage As Global.System.Data.DataColumn
        
        Private columnL_AutreAvantage As Global.System.Data.DataColumn
        
        Private columnM_Commission As Global.System.Data.DataColumn
        
        Private columnN_DonBienfaisance As Global.System.Data.DataColumn
        
        Private columnO_AutreRevenu As Global.System.Data.DataColumn
        
        Private columnSourceCaseO As Global.System.Data.DataColumn
        
        Private columnP_RegimeAssInterEntr As Global.System.Data.DataColumn
        
        Private columnQ_SalaireDiffere As Global.System.Data.DataColumn
        
        Private columnR_RevenuIndien As Global.System.Data.DataColumn
        
        Private columnS_PourboireRecu As Global.System.Data.DataColumn
        
        Private columnT_PourboireAttribue As Global.System.Data.DataColumn
        
        Private columnU_RetraiteProgressive As Global.System.Data.DataColumn
        
        Private columnV_NourritureLogement As Global.System.Data.DataColumn
        
        Private columnW_Vehicule As Global.System.Data.DataColumn
        
        Private columnCotisationRPC As Global.System.Data.DataColumn
        
        Private columnReleve01_Id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Montants"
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
        Public ReadOnly Property A_RevenuEmploiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnA_RevenuEmploi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property B_CotisationRRQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnB_CotisationRRQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property C_CotisationAssEmploiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnC_CotisationAssEmploi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property D_CotisationRPAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnD_CotisationRPA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property E_ImpotQueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnE_ImpotQue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property F_CotisationSyndicaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnF_CotisationSyndicale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property G_SalaireAdmisRRQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnG_SalaireAdmisRRQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property H_CotisationRQAPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnH_CotisationRQAP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property I_SalaireAdmisRQAPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnI_SalaireAdmisRQAP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property J_RegimeAssMaladieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJ_RegimeAssMaladie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property K_VoyageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnK_Voyage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property L_AutreAvantageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnL_AutreAvantage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property M_CommissionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnM_Commission
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property N_DonBienfaisanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnN_DonBienfaisance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property O_AutreRevenuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnO_AutreRevenu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SourceCaseOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSourceCaseO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property P_RegimeAssInterEntrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnP_RegimeAssInterEntr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Q_SalaireDiffereColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQ_SalaireDiffere
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R_RevenuIndienColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR_RevenuIndien
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property S_PourboireRecuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnS_PourboireRecu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property T_PourboireAttribueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnT_PourboireAttribue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property U_RetraiteProgressiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnU_RetraiteProgressive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property V_NourritureLogementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnV_NourritureLogement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property W_VehiculeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnW_Vehicule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CotisationRPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCotisationRPC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Releve01_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReleve01_Id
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MontantsRow
            Get
                Return CType(Me.Rows(index),MontantsRow)
            End Get
        End Property
        
        Public Event MontantsRowChanging As MontantsRowChangeEventHandler
        
        Public Event MontantsRowChanged As MontantsRowChangeEventHandler
        
        Public Event MontantsRowDeleting As MontantsRowChangeEventHandler
        
        Public Event MontantsRowDeleted As MontantsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddMontantsRow(ByVal row As MontantsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddMontantsRow( _
                    ByVal A_RevenuEmploi As Decimal,  _
                    ByVal B_CotisationRRQ As Decimal,  _
                    ByVal C_CotisationAssEmploi As Decimal,  _
                    ByVal D_CotisationRPA As Decimal,  _
                    ByVal E_ImpotQue As Decimal,  _
                    ByVal F_CotisationSyndicale As Decimal,  _
                    ByVal G_SalaireAdmisRRQ As Decimal,  _
                    ByVal H_CotisationRQAP As Decimal,  _
                    ByVal I_SalaireAdmisRQAP As Decimal,  _
                    ByVal J_RegimeAssMaladie As Decimal,  _
                    ByVal K_Voyage As Decimal,  _
                    ByVal L_AutreAvantage As Decimal,  _
                    ByVal M_Commission As Decimal,  _
                    ByVal N_DonBienfaisance As Decimal,  _
                    ByVal O_AutreRevenu As Decimal,  _
                    ByVal SourceCaseO As String,  _
                    ByVal P_RegimeAssInterEntr As Decimal,  _
                    ByVal Q_SalaireDiffere As Decimal,  _
                    ByVal R_RevenuIndien As Decimal,  _
                    ByVal S_PourboireRecu As Decimal,  _
                    ByVal T_PourboireAttribue As Decimal,  _
                    ByVal U_RetraiteProgressive As Decimal,  _
                    ByVal V_NourritureLogement As Decimal,  _
                    ByVal W_Vehicule As Decimal,  _
                    ByVal CotisationRPC As Decimal,  _
                    ByVal parentReleve01RowByReleve01_Montants As Releve01Row) As MontantsRow
            Dim rowMontantsRow As MontantsRow = CType(Me.NewRow,MontantsRow)
            Dim columnValuesArray() As Object = New Object() {A_RevenuEmploi, B_CotisationRRQ, C_CotisationAssEmploi, D_CotisationRPA, E_ImpotQue, F_CotisationSyndicale, G_SalaireAdmisRRQ, H_CotisationRQAP, I_SalaireAdmisRQAP, J_RegimeAssMaladie, K_Voyage, L_AutreAvantage, M_Commission, N_DonBienfaisance, O_AutreRevenu, SourceCaseO, P_RegimeAssInterEntr, Q_SalaireDiffere, R_RevenuIndien, S_PourboireRecu, T_PourboireAttribue, U_RetraiteProgressive, V_NourritureLogement, W_Vehicule, CotisationRPC, parentReleve01RowByReleve01_Montants(1)}
            rowMontantsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMontantsRow)
            Return rowMontantsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MontantsDataTable = CType(MyBase.Clone,MontantsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MontantsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnA_RevenuEmploi = MyBase.Columns("A_RevenuEmploi")
            Me.columnB_CotisationRRQ = MyBase.Columns("B_CotisationRRQ")
            Me.columnC_CotisationAssEmploi = MyBase.Columns("C_CotisationAssEmploi")
            Me.columnD_CotisationRPA = MyBase.Columns("D_CotisationRPA")
            Me.columnE_ImpotQue = MyBase.Columns("E_ImpotQue")
            Me.columnF_CotisationSyndicale = MyBase.Columns("F_CotisationSyndicale")
            Me.columnG_SalaireAdmisRRQ = MyBase.Columns("G_SalaireAdmisRRQ")
            Me.columnH_CotisationRQAP = MyBase.Columns("H_CotisationRQAP")
            Me.columnI_SalaireAdmisRQAP = MyBase.Columns("I_SalaireAdmisRQAP")
            Me.columnJ_RegimeAssMaladie = MyBase.Columns("J_RegimeAssMaladie")
            Me.columnK_Voyage = MyBase.Columns("K_Voyage")
            Me.columnL_AutreAvantage = MyBase.Columns("L_AutreAvantage")
            Me.columnM_Commission = MyBase.Columns("M_Commission")
            Me.columnN_DonBienfaisance = MyBase.Columns("N_DonBienfaisance")
            Me.columnO_AutreRevenu = MyBase.Columns("O_AutreRevenu")
            Me.columnSourceCaseO = MyBase.Columns("SourceCaseO")
            Me.columnP_RegimeAssInterEntr = MyBase.Columns("P_RegimeAssInterEntr")
            Me.columnQ_SalaireDiffere = MyBase.Columns("Q_SalaireDiffere")
            Me.columnR_RevenuIndien = MyBase.Columns("R_RevenuIndien")
            Me.columnS_PourboireRecu = MyBase.Columns("S_PourboireRecu")
            Me.columnT_PourboireAttribue = MyBase.Columns("T_PourboireAttribue")
            Me.columnU_RetraiteProgressive = MyBase.Columns("U_RetraiteProgressive")
            Me.columnV_NourritureLogement = MyBase.Columns("V_NourritureLogement")
            Me.columnW_Vehicule = MyBase.Columns("W_Vehicule")
            Me.columnCotisationRPC = MyBase.Columns("CotisationRPC")
            Me.columnReleve01_Id = MyBase.Columns("Releve01_Id")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnA_RevenuEmploi = New Global.System.Data.DataColumn("A_RevenuEmploi", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnA_RevenuEmploi)
            Me.columnB_CotisationRRQ = New Global.System.Data.DataColumn("B_CotisationRRQ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB_CotisationRRQ)
            Me.columnC_CotisationAssEmploi = New Global.System.Data.DataColumn("C_CotisationAssEmploi", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC_CotisationAssEmploi)
            Me.columnD_CotisationRPA = New Global.System.Data.DataColumn("D_CotisationRPA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnD_CotisationRPA)
            Me.columnE_ImpotQue = New Global.System.Data.DataColumn("E_ImpotQue", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnE_ImpotQue)
            Me.columnF_CotisationSyndicale = New Global.System.Data.DataColumn("F_CotisationSyndicale", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_CotisationSyndicale)
            Me.columnG_SalaireAdmisRRQ = New Global.System.Data.DataColumn("G_SalaireAdmisRRQ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnG_SalaireAdmisRRQ)
            Me.columnH_CotisationRQAP = New Global.System.Data.DataColumn("H_CotisationRQAP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnH_CotisationRQAP)
            Me.columnI_SalaireAdmisRQAP = New Global.System.Data.DataColumn("I_SalaireAdmisRQAP", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnI_SalaireAdmisRQAP)
            Me.columnJ_RegimeAssMaladie = New Global.System.Data.DataColumn("J_RegimeAssMaladie", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJ_RegimeAssMaladie)
            Me.columnK_Voyage = New Global.System.Data.DataColumn("K_Voyage", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnK_Voyage)
            Me.columnL_AutreAvantage = New Global.System.Data.DataColumn("L_AutreAvantage", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnL_AutreAvantage)
            Me.columnM_Commission = New Global.System.Data.DataColumn("M_Commission", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnM_Commission)
            Me.columnN_DonBienfaisance = New Global.System.Data.DataColumn("N_DonBienfaisance", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnN_DonBienfaisance)
            Me.columnO_AutreRevenu = New Global.System.Data.DataColumn("O_AutreRevenu", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnO_AutreRevenu)
            Me.columnSourceCaseO = New Global.System.Data.DataColumn("SourceCaseO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSourceCaseO)
            Me.columnP_RegimeAssInterEntr = New Global.System.Data.DataColumn("P_RegimeAssInterEntr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnP_RegimeAssInterEntr)
            Me.columnQ_SalaireDiffere = New Global.System.Data.DataColumn("Q_SalaireDiffere", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQ_SalaireDiffere)
            Me.columnR_RevenuIndien = New Global.System.Data.DataColumn("R_RevenuIndien", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_RevenuIndien)
            Me.columnS_PourboireRecu = New Global.System.Data.DataColumn("S_PourboireRecu", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnS_PourboireRecu)
            Me.columnT_PourboireAttribue = New Global.System.Data.DataColumn("T_PourboireAttribue", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnT_PourboireAttribue)
            Me.columnU_RetraiteProgressive = New Global.System.Data.DataColumn("U_RetraiteProgressive", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnU_RetraiteProgressive)
            Me.columnV_NourritureLogement = New Global.System.Data.DataColumn("V_NourritureLogement", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnV_NourritureLogement)
            Me.columnW_Vehicule = New Global.System.Data.DataColumn("W_Vehicule", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnW_Vehicule)
            Me.columnCotisationRPC = New Global.System.Data.DataColumn("CotisationRPC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCotisationRPC)
            Me.columnReleve01_Id = New Global.System.Data.DataColumn("Releve01_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Hidden)
            MyBase.Columns.Add(Me.columnReleve01_Id)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewMontantsRow() As MontantsRow
            Return CType(Me.NewRow,MontantsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MontantsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MontantsRow)
        End Function
        
    End Class
    
End Class
