Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Xml

''' <summary>
''' Starts the SQL Server stand-in on a free port of 127.0.0.1 with a new database file, makes a
''' working folder whose configuration (the one 017 ships) names that server, a Google Desktop
''' stand-in folder, and runs the programs there as their start commands do.
''' </summary>
Public NotInheritable Class IndexingFixture
    Implements IDisposable

    Private ReadOnly _standIns As New StandInServer()
    Public ReadOnly WorkFolder As String = _standIns.WorkFolder
    Public ReadOnly GoogleFolder As String = Path.Combine(WorkFolder, "Google Desktop")
    Public ReadOnly ConnectionString As String = _standIns.ConnectionString

    Public Sub New()
        ' The records to index: customers and invoices.
        Execute("INSERT INTO DynaParams (ParamName, ParamValue) VALUES (@p1, @p2)", "IndexingConfiguration." & Environment.MachineName,
                "<IndexingConfiguration><DataObjects><DataObject DataObjectKey=""Cust"" TitleMember=""Name"" Criterias="""" FormId=""frmCust"" />" &
                "<DataObject DataObjectKey=""InvoiHdr"" TitleMember=""SoldTo"" Criterias="""" FormId=""frmInvoi"" /></DataObjects></IndexingConfiguration>")
    End Sub

    Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using connection As New SqlConnection(ConnectionString)
            connection.Open()
            Using command As New SqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & (i + 1), values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Runs the program with the arguments; the exit code, and what it wrote in Output.</summary>
    Public Function Run(ByVal program As String, ByRef output As String, ByVal ParamArray args() As String) As Integer
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, program) & """ " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        start.EnvironmentVariables("GOOGLE_DESKTOP_DATA") = GoogleFolder
        Using p As Process = Process.Start(start)
            output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    ''' <summary>Runs the indexing program with a command on the working folder and its database.</summary>
    Public Function Index(ByVal command As String) As Integer
        Return Run("Tordezo.Indexing.exe", Nothing, command, WorkFolder, ConnectionString)
    End Function

    ''' <summary>What the Google Desktop stand-in holds: Components.xml or Index.xml.</summary>
    Public Function GoogleStore(ByVal name As String) As XmlDocument
        Dim document As New XmlDocument()
        Dim file As String = Path.Combine(GoogleFolder, name)
        If IO.File.Exists(file) Then document.Load(file) Else document.LoadXml("<None/>")
        Return document
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _standIns.Dispose()
    End Sub
End Class
