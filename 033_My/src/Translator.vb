' Rewrites a fixed list of text columns in an accounting database through a country-specific
' translator, then records the chosen country in the database's parameter table. Translate checks
' its input, picks an ITranslator for the country and opens an OleDb connection. It then calls
' ProcessDB, which runs each FieldUpdater from GetFieldUpdatersList in turn and finishes with the
' translator's own UpdateExternalIdValue step. SetCieCountry runs only if all of that succeeds.
' Progress reaches callers through ProgressMajor for each field and ProgressMinor, which is
' forwarded from whichever updater is currently held in the shared WithEvents field _updater.
Imports System.Runtime.InteropServices
Imports Tordezo.Accounting.RalleRix

''' <summary>
''' The ComClass attribute exposes the public members and events to COM clients under these class,
''' interface and event identifiers and this ProgId, so changing any of them changes what registered
''' clients bind to.
''' </summary>
<ComClass("2FC146BF-601E-4F6E-92E0-8D9E1349BF8C", "D0C631DF-609D-4EBB-8860-9FD7D22F4140", "22A7F4E5-C6CC-40AD-BA36-2855690CA6C0"), ProgId("Tordezo.Accounting.DemoUpdater.Translator.11")>
Public Class Translator

    ' Events routed from internal classes

    ' Major operation
    Event ProgressMajor(ByVal Percentage As Integer, ByVal CurrentTable As String, ByVal CurrentField As String)

    ' Minor operation
    Event ProgressMinor(ByVal Percentage As Integer)

    ''' <summary>
    ''' Translate raises these only after the connection is open, around ProcessDB. ProcessEnd is
    ''' skipped if ProcessDB or SetCieCountry throws, and neither event fires for countries that
    ''' have no translator.
    ''' </summary>
    Event ProcessStart()
    Event ProcessEnd()

    ' Internal object
    Private WithEvents _updater As FieldUpdater

    ' Show dialog box
    Function Display(ByVal Owner As IWin32Window, ByVal ConnectionString As String, Optional ByVal Country As DynaCountries = Nothing) As Boolean
        ' In Visual Basic, Nothing compares equal to String.Empty, so a Nothing connection string
        ' is rejected here too.
        If ConnectionString = String.Empty Then Throw New ArgumentException("Missing parameter", "ConnectionString")
        ' The form receives this instance along with the owner window, and the Using block
        ' disposes it once its Display call returns that call's result.
        Using countryForm As New SelectCountry(ConnectionString, Country)
            Return countryForm.Display(Me, Owner)
        End Using
    End Function

    ''' <summary>
    ''' An omitted Country is Nothing, which for an enum means its zero value, so the Select Case
    ''' below handles it like any other member.
    ''' </summary>
    Function Translate(ConnectionString As String, Optional ByVal Country As DynaCountries = Nothing) As Boolean

        Dim Result = False

        If ConnectionString = String.Empty Then Throw New ArgumentException("Missing parameter", "ConnectionString")

        Dim countryTranslator As ITranslator = Nothing
        ' Only dcUnitedStates gets a translator. Every other value makes Translate return True at
        ' once, without opening a connection or writing the Country parameter.
        Select Case Country
            Case DynaCountries.dcUnitedStates
                countryTranslator = New UnitedStatesTranslator
            Case Else
                countryTranslator = Nothing
        End Select

        If countryTranslator Is Nothing Then
            Return True
        End If

        Using connection = New OleDb.OleDbConnection(ConnectionString)
            ' Open throws on failure, so the State test below is a second guard. The Finally block
            ' closes the connection on every path, including exceptions.
            connection.Open()
            Try
                If connection.State = ConnectionState.Open Then
                    RaiseEvent ProcessStart()
                    ' No transaction is opened here, so fields rewritten before a failing updater
                    ' keep their new values. In that case the Country parameter is left unchanged
                    ' and Translate returns False.
                    If ProcessDB(connection, countryTranslator) = True Then
                        SetCieCountry(connection, Country)
                        Result = True
                    End If
                    RaiseEvent ProcessEnd()
                Else
                    Throw New Exception("OleDBConnection::Open failed")
                End If
            Finally
                connection.Close()
            End Try
        End Using

        Return Result
    End Function


    ''' <summary>
    ''' Returns True only when every updater and then the translator's UpdateExternalIdValue call
    ''' each return True.
    ''' </summary>
    Private Function ProcessDB(ByVal Connection As OleDb.OleDbConnection, ByVal Translator As ITranslator) As Boolean

        Dim N As Integer = 0
        Dim result = True
        Dim FieldsToUpdate = GetFieldUpdatersList()

        ' N runs from 1 so the last field reports 100. The division is floating-point and is
        ' rounded when passed as Integer. With the current 88 entries, N=1 gives 1.136, reported
        ' as 1, and N=44 gives exactly 50.
        For N = 1 To FieldsToUpdate.Count
            ' Assigning the WithEvents field moves the Progress handler to this updater, so
            ' ProgressMinor only reflects the field now being processed.
            _updater = FieldsToUpdate(N - 1)
            RaiseEvent ProgressMajor(N / FieldsToUpdate.Count * 100, _updater.TableName, _updater.FieldName)
            ' The loop exits as soon as result turns False, so UpdateRecords is only ever called
            ' while result is still True; later fields are left untouched.
            result = result And _updater.UpdateRecords(Connection, Translator)
            If result = False Then
                Exit For
            End If
        Next

        If result = True Then
            ' The translator-wide step runs only after every field has succeeded, and its result
            ' becomes the method's result.
            result = Translator.UpdateExternalIdValue(Connection)
        End If

        ' Done
        Return result
    End Function

    ''' <summary>
    ''' Builds a new list on each call. Its order sets both the processing order and the
    ''' ProgressMajor percentages, and adding or removing entries changes those percentages. Every
    ''' entry passes Nothing as its third argument.
    ''' </summary>
    Private Function GetFieldUpdatersList() As List(Of FieldUpdater)

        Dim updaters As New List(Of FieldUpdater)

        updaters.Add(New FieldUpdater("Addr", "AddrId", Nothing))
        updaters.Add(New FieldUpdater("Addr", "Addr1", Nothing))
        updaters.Add(New FieldUpdater("Addr", "EntityName", Nothing))
        updaters.Add(New FieldUpdater("Addr", "Salesman", Nothing))
        updaters.Add(New FieldUpdater("Addr", "City", Nothing))
        updaters.Add(New FieldUpdater("Addr", "Area", Nothing))
        updaters.Add(New FieldUpdater("Addr", "Zip", Nothing))
        updaters.Add(New FieldUpdater("Addr", "Contact", Nothing))
        updaters.Add(New FieldUpdater("Addr", "AddrFax", Nothing))
        updaters.Add(New FieldUpdater("AdjItemHdr", "Source", Nothing))
        updaters.Add(New FieldUpdater("AdjItemHdr", "Cmnt", Nothing))
        updaters.Add(New FieldUpdater("AuditTrial", "AuditMessage", Nothing))
        updaters.Add(New FieldUpdater("Category", "Descr", Nothing))
        updaters.Add(New FieldUpdater("Category", "Descr2ndLang", Nothing))
        updaters.Add(New FieldUpdater("ChqHdr", "PayTo", Nothing))
        updaters.Add(New FieldUpdater("ChqHdr", "Remarks", Nothing))
        updaters.Add(New FieldUpdater("CieInfo", "Name", Nothing))
        updaters.Add(New FieldUpdater("CieInfo", "Addr1", Nothing))
        updaters.Add(New FieldUpdater("CieInfo", "Addr2", Nothing))
        updaters.Add(New FieldUpdater("CieInfo", "City", Nothing))
        updaters.Add(New FieldUpdater("CieInfo", "Area", Nothing))
        updaters.Add(New FieldUpdater("CieInfo", "Zip", Nothing))
        updaters.Add(New FieldUpdater("CieInfo", "Tel", Nothing))
        updaters.Add(New FieldUpdater("CieInfo", "Fax", Nothing))
        updaters.Add(New FieldUpdater("Cust", "CustId", Nothing))
        updaters.Add(New FieldUpdater("Cust", "Name", Nothing))
        updaters.Add(New FieldUpdater("Cust", "Contact", Nothing))
        updaters.Add(New FieldUpdater("Cust", "Addr1", Nothing))
        updaters.Add(New FieldUpdater("Cust", "Addr2", Nothing))
        updaters.Add(New FieldUpdater("Cust", "City", Nothing))
        updaters.Add(New FieldUpdater("Cust", "Area", Nothing))
        updaters.Add(New FieldUpdater("Cust", "Zip", Nothing))
        updaters.Add(New FieldUpdater("Cust", "Tel1", Nothing))
        updaters.Add(New FieldUpdater("Cust", "Fax", Nothing))
        updaters.Add(New FieldUpdater("Cust", "SalesPerson", Nothing))
        updaters.Add(New FieldUpdater("DepDet", "RecFrom", Nothing))
        updaters.Add(New FieldUpdater("Empl", "EmplId", Nothing))
        updaters.Add(New FieldUpdater("Empl", "FirstName", Nothing))
        updaters.Add(New FieldUpdater("Empl", "LastName", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Addr1", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Addr2", Nothing))
        updaters.Add(New FieldUpdater("Empl", "City", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Area", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Zip", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Cntry", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Note", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Tel", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Custom1", Nothing))
        updaters.Add(New FieldUpdater("Empl", "Custom2", Nothing))
        updaters.Add(New FieldUpdater("GJTrxHdr", "Source", Nothing))
        updaters.Add(New FieldUpdater("GLAcct", "Descr", Nothing))
        updaters.Add(New FieldUpdater("GLDet", "DetDesc", Nothing))
        updaters.Add(New FieldUpdater("InvoiDet", "Descr", Nothing))
        updaters.Add(New FieldUpdater("InvoiHdr", "SoldTo", Nothing))
        updaters.Add(New FieldUpdater("InvoiHdr", "ShipTo", Nothing))
        updaters.Add(New FieldUpdater("InvoiHdr", "SalesPerson", Nothing))
        updaters.Add(New FieldUpdater("Item", "Descr1", Nothing))
        updaters.Add(New FieldUpdater("Item", "PurcUnit", Nothing))
        updaters.Add(New FieldUpdater("Item", "SaleUnit", Nothing))
        updaters.Add(New FieldUpdater("Item", "StockUnit", Nothing))
        updaters.Add(New FieldUpdater("PersoLbl", "Custom1", Nothing))
        updaters.Add(New FieldUpdater("PersoLbl", "Custom2", Nothing))
        updaters.Add(New FieldUpdater("ProjInfo", "ProjId", Nothing))
        updaters.Add(New FieldUpdater("ProjInfo", "Descr", Nothing))
        updaters.Add(New FieldUpdater("PurcDet", "Descr", Nothing))
        updaters.Add(New FieldUpdater("PurcHdr", "ShipTo", Nothing))
        updaters.Add(New FieldUpdater("RPDPmtDet", "Description", Nothing))
        updaters.Add(New FieldUpdater("Supp", "SuppId", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Name", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Contact", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Web", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Addr1", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Addr2", Nothing))
        updaters.Add(New FieldUpdater("Supp", "City", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Area", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Zip", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Tel1", Nothing))
        updaters.Add(New FieldUpdater("Supp", "Fax", Nothing))
        updaters.Add(New FieldUpdater("TaxCode", "TaxDescr", Nothing))
        updaters.Add(New FieldUpdater("TaxGroup", "TaxGroupDescr", Nothing))
        updaters.Add(New FieldUpdater("Warehouse", "WarehouseId", Nothing))
        updaters.Add(New FieldUpdater("Warehouse", "Name", Nothing))
        updaters.Add(New FieldUpdater("Warehouse", "Addr1", Nothing))
        updaters.Add(New FieldUpdater("Warehouse", "Addr2", Nothing))
        updaters.Add(New FieldUpdater("Warehouse", "City", Nothing))
        updaters.Add(New FieldUpdater("Warehouse", "Area", Nothing))
        updaters.Add(New FieldUpdater("Warehouse", "Cntry", Nothing))
        updaters.Add(New FieldUpdater("Warehouse", "Zip", Nothing))

        Return updaters
    End Function

    ''' <summary>
    ''' Stores the country as an upsert: it first tries an UPDATE of the existing Country row and
    ''' falls back to an INSERT when no row matched.
    ''' </summary>
    Private Sub SetCieCountry(ByVal Connection As OleDb.OleDbConnection, ByVal Country As DynaCountries)

        Dim updatedRows As Integer

        Using command = Connection.CreateCommand
            command.CommandText = "UPDATE DynaParams SET ParamValue=? WHERE ParamName='Country'"
            ' OleDb binds parameters by position against the ? placeholder, so the name is not
            ' used for matching. The enum is stored as its integer value in text, so a member with
            ' value 1 would be written as "1".
            command.Parameters.AddWithValue("@ParamValue", CStr(CInt(Country)))
            updatedRows = command.ExecuteNonQuery
        End Using

        ' Zero updated rows means no Country row exists yet. A duplicate Country row would make
        ' the UPDATE touch every copy and skip the insert.
        If updatedRows = 0 Then
            Using command = Connection.CreateCommand
                command.CommandText = "INSERT INTO DynaParams (ParamName,ParamValue) VALUES ('Country', ?)"
                command.Parameters.AddWithValue("@ParamValue", CStr(CInt(Country)))
                command.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Relays the current field updater's progress unchanged, so a caller can show progress within
    ''' one field alongside the ProgressMajor value for the whole run.
    ''' </summary>
    Private Sub _updater_Progress(ByVal Percentage As Integer) Handles _updater.Progress
        RaiseEvent ProgressMinor(Percentage)
    End Sub

End Class
