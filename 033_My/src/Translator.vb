Imports System.Runtime.InteropServices
Imports Tordezo.Accounting.RalleRix

''' <summary>
''' COM clients bind to these class, interface and event GUIDs and to the ProgId, so they must stay
''' fixed.
''' </summary>
<ComClass("2FC146BF-601E-4F6E-92E0-8D9E1349BF8C", "D0C631DF-609D-4EBB-8860-9FD7D22F4140", "22A7F4E5-C6CC-40AD-BA36-2855690CA6C0"), ProgId("Tordezo.Accounting.DemoUpdater.Translator.11")>
Public Class Translator

    ' Events routed from internal classes

    ' Major operation
    Event ProgressMajor(ByVal Percentage As Integer, ByVal CurrentTable As String, ByVal CurrentField As String)

    ' Minor operation
    Event ProgressMinor(ByVal Percentage As Integer)

    Event ProcessStart()
    Event ProcessEnd()

    ' Internal object
    Private WithEvents _updater As FieldUpdater

    ' Show dialog box
    Function Display(ByVal Owner As IWin32Window, ByVal ConnectionString As String, Optional ByVal Country As DynaCountries = Nothing) As Boolean
        ' VB string equality treats Nothing as empty, so a Nothing connection string is rejected
        ' here too.
        If ConnectionString = String.Empty Then Throw New ArgumentException("Missing parameter", "ConnectionString")
        Using F As New SelectCountry(ConnectionString, Country)
            Return F.Display(Me, Owner)
        End Using
    End Function

    Function Translate(ConnectionString As String, Optional ByVal Country As DynaCountries = Nothing) As Boolean

        Dim Result = False

        If ConnectionString = String.Empty Then Throw New ArgumentException("Missing parameter", "ConnectionString")

        Dim TC As ITranslator = Nothing
        Select Case Country
            Case DynaCountries.dcUnitedStates
                TC = New UnitedStatesTranslator
            Case Else
                TC = Nothing
        End Select

        ' Only United States has a translator; any other country, including the enum's zero
        ' default, returns True without opening the database or writing the country setting.
        If TC Is Nothing Then
            Return True
        End If

        Using CN = New OleDb.OleDbConnection(ConnectionString)
            CN.Open()
            Try
                If CN.State = ConnectionState.Open Then
                    RaiseEvent ProcessStart()
                    ' The country setting is written only when every field and the external id
                    ' update succeeded, so a failed run leaves the stored country unchanged.
                    If ProcessDB(CN, TC) = True Then
                        SetCieCountry(CN, Country)
                        Result = True
                    End If
                    ' ProcessEnd is raised after a False result too, but not when ProcessDB or
                    ' SetCieCountry throws.
                    RaiseEvent ProcessEnd()
                Else
                    Throw New Exception("OleDBConnection::Open failed")
                End If
            Finally
                CN.Close()
            End Try
        End Using

        Return Result
    End Function


    Private Function ProcessDB(ByVal Connection As OleDb.OleDbConnection, ByVal Translator As ITranslator) As Boolean

        Dim N As Integer = 0
        Dim R = True
        Dim FieldsToUpdate = GetFieldUpdatersList()

        For N = 1 To FieldsToUpdate.Count
            ' Assigning the WithEvents field attaches the handler below to this updater, so its
            ' Progress is relayed as ProgressMinor.
            _updater = FieldsToUpdate(N - 1)
            ' VB's / divides as Double and the result is rounded to Integer; with the 88 entries,
            ' N=1 gives 1.136 and reports 1, and the last entry reports 100.
            RaiseEvent ProgressMajor(N / FieldsToUpdate.Count * 100, _updater.TableName, _updater.FieldName)
            ' The loop exits as soon as R turns False, so UpdateRecords is only ever called while
            ' R is still True; later fields are left untouched.
            R = R And _updater.UpdateRecords(Connection, Translator)
            If R = False Then
                Exit For
            End If
        Next

        If R = True Then
            ' The external id update runs only after every field has succeeded.
            R = Translator.UpdateExternalIdValue(Connection)
        End If

        ' Done
        Return R
    End Function

    ''' <summary>
    ''' Entries are processed in list order, and the list length is the divisor for ProgressMajor.
    ''' </summary>
    Private Function GetFieldUpdatersList() As List(Of FieldUpdater)

        Dim L As New List(Of FieldUpdater)

        L.Add(New FieldUpdater("Addr", "AddrId", Nothing))
        L.Add(New FieldUpdater("Addr", "Addr1", Nothing))
        L.Add(New FieldUpdater("Addr", "EntityName", Nothing))
        L.Add(New FieldUpdater("Addr", "Salesman", Nothing))
        L.Add(New FieldUpdater("Addr", "City", Nothing))
        L.Add(New FieldUpdater("Addr", "Area", Nothing))
        L.Add(New FieldUpdater("Addr", "Zip", Nothing))
        L.Add(New FieldUpdater("Addr", "Contact", Nothing))
        L.Add(New FieldUpdater("Addr", "AddrFax", Nothing))
        L.Add(New FieldUpdater("AdjItemHdr", "Source", Nothing))
        L.Add(New FieldUpdater("AdjItemHdr", "Cmnt", Nothing))
        L.Add(New FieldUpdater("AuditTrial", "AuditMessage", Nothing))
        L.Add(New FieldUpdater("Category", "Descr", Nothing))
        L.Add(New FieldUpdater("Category", "Descr2ndLang", Nothing))
        L.Add(New FieldUpdater("ChqHdr", "PayTo", Nothing))
        L.Add(New FieldUpdater("ChqHdr", "Remarks", Nothing))
        L.Add(New FieldUpdater("CieInfo", "Name", Nothing))
        L.Add(New FieldUpdater("CieInfo", "Addr1", Nothing))
        L.Add(New FieldUpdater("CieInfo", "Addr2", Nothing))
        L.Add(New FieldUpdater("CieInfo", "City", Nothing))
        L.Add(New FieldUpdater("CieInfo", "Area", Nothing))
        L.Add(New FieldUpdater("CieInfo", "Zip", Nothing))
        L.Add(New FieldUpdater("CieInfo", "Tel", Nothing))
        L.Add(New FieldUpdater("CieInfo", "Fax", Nothing))
        L.Add(New FieldUpdater("Cust", "CustId", Nothing))
        L.Add(New FieldUpdater("Cust", "Name", Nothing))
        L.Add(New FieldUpdater("Cust", "Contact", Nothing))
        L.Add(New FieldUpdater("Cust", "Addr1", Nothing))
        L.Add(New FieldUpdater("Cust", "Addr2", Nothing))
        L.Add(New FieldUpdater("Cust", "City", Nothing))
        L.Add(New FieldUpdater("Cust", "Area", Nothing))
        L.Add(New FieldUpdater("Cust", "Zip", Nothing))
        L.Add(New FieldUpdater("Cust", "Tel1", Nothing))
        L.Add(New FieldUpdater("Cust", "Fax", Nothing))
        L.Add(New FieldUpdater("Cust", "SalesPerson", Nothing))
        L.Add(New FieldUpdater("DepDet", "RecFrom", Nothing))
        L.Add(New FieldUpdater("Empl", "EmplId", Nothing))
        L.Add(New FieldUpdater("Empl", "FirstName", Nothing))
        L.Add(New FieldUpdater("Empl", "LastName", Nothing))
        L.Add(New FieldUpdater("Empl", "Addr1", Nothing))
        L.Add(New FieldUpdater("Empl", "Addr2", Nothing))
        L.Add(New FieldUpdater("Empl", "City", Nothing))
        L.Add(New FieldUpdater("Empl", "Area", Nothing))
        L.Add(New FieldUpdater("Empl", "Zip", Nothing))
        L.Add(New FieldUpdater("Empl", "Cntry", Nothing))
        L.Add(New FieldUpdater("Empl", "Note", Nothing))
        L.Add(New FieldUpdater("Empl", "Tel", Nothing))
        L.Add(New FieldUpdater("Empl", "Custom1", Nothing))
        L.Add(New FieldUpdater("Empl", "Custom2", Nothing))
        L.Add(New FieldUpdater("GJTrxHdr", "Source", Nothing))
        L.Add(New FieldUpdater("GLAcct", "Descr", Nothing))
        L.Add(New FieldUpdater("GLDet", "DetDesc", Nothing))
        L.Add(New FieldUpdater("InvoiDet", "Descr", Nothing))
        L.Add(New FieldUpdater("InvoiHdr", "SoldTo", Nothing))
        L.Add(New FieldUpdater("InvoiHdr", "ShipTo", Nothing))
        L.Add(New FieldUpdater("InvoiHdr", "SalesPerson", Nothing))
        L.Add(New FieldUpdater("Item", "Descr1", Nothing))
        L.Add(New FieldUpdater("Item", "PurcUnit", Nothing))
        L.Add(New FieldUpdater("Item", "SaleUnit", Nothing))
        L.Add(New FieldUpdater("Item", "StockUnit", Nothing))
        L.Add(New FieldUpdater("PersoLbl", "Custom1", Nothing))
        L.Add(New FieldUpdater("PersoLbl", "Custom2", Nothing))
        L.Add(New FieldUpdater("ProjInfo", "ProjId", Nothing))
        L.Add(New FieldUpdater("ProjInfo", "Descr", Nothing))
        L.Add(New FieldUpdater("PurcDet", "Descr", Nothing))
        L.Add(New FieldUpdater("PurcHdr", "ShipTo", Nothing))
        L.Add(New FieldUpdater("RPDPmtDet", "Description", Nothing))
        L.Add(New FieldUpdater("Supp", "SuppId", Nothing))
        L.Add(New FieldUpdater("Supp", "Name", Nothing))
        L.Add(New FieldUpdater("Supp", "Contact", Nothing))
        L.Add(New FieldUpdater("Supp", "Web", Nothing))
        L.Add(New FieldUpdater("Supp", "Addr1", Nothing))
        L.Add(New FieldUpdater("Supp", "Addr2", Nothing))
        L.Add(New FieldUpdater("Supp", "City", Nothing))
        L.Add(New FieldUpdater("Supp", "Area", Nothing))
        L.Add(New FieldUpdater("Supp", "Zip", Nothing))
        L.Add(New FieldUpdater("Supp", "Tel1", Nothing))
        L.Add(New FieldUpdater("Supp", "Fax", Nothing))
        L.Add(New FieldUpdater("TaxCode", "TaxDescr", Nothing))
        L.Add(New FieldUpdater("TaxGroup", "TaxGroupDescr", Nothing))
        L.Add(New FieldUpdater("Warehouse", "WarehouseId", Nothing))
        L.Add(New FieldUpdater("Warehouse", "Name", Nothing))
        L.Add(New FieldUpdater("Warehouse", "Addr1", Nothing))
        L.Add(New FieldUpdater("Warehouse", "Addr2", Nothing))
        L.Add(New FieldUpdater("Warehouse", "City", Nothing))
        L.Add(New FieldUpdater("Warehouse", "Area", Nothing))
        L.Add(New FieldUpdater("Warehouse", "Cntry", Nothing))
        L.Add(New FieldUpdater("Warehouse", "Zip", Nothing))

        Return L
    End Function

    Private Sub SetCieCountry(ByVal Connection As OleDb.OleDbConnection, ByVal Country As DynaCountries)

        Dim N As Integer

        Using Q = Connection.CreateCommand
            ' UPDATE first, then INSERT only when no 'Country' row exists, so repeated runs keep a
            ' single row.
            Q.CommandText = "UPDATE DynaParams SET ParamValue=? WHERE ParamName='Country'"
            ' The enum is stored as its numeric value in text form. OleDb binds ? by position, so
            ' the parameter name is ignored.
            Q.Parameters.AddWithValue("@ParamValue", CStr(CInt(Country)))
            N = Q.ExecuteNonQuery
        End Using

        If N = 0 Then
            Using Q = Connection.CreateCommand
                Q.CommandText = "INSERT INTO DynaParams (ParamName,ParamValue) VALUES ('Country', ?)"
                Q.Parameters.AddWithValue("@ParamValue", CStr(CInt(Country)))
                Q.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Minor progress comes from whichever updater is currently assigned to _updater.
    ''' </summary>
    Private Sub _updater_Progress(ByVal Percentage As Integer) Handles _updater.Progress
        RaiseEvent ProgressMinor(Percentage)
    End Sub

End Class
