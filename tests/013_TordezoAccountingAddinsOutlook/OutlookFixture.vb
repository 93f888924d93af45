Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms
Imports Tordezo.Stubs.Outlook

''' <summary>
''' The add-in loaded by the Outlook stand-in, as Outlook loads it, over the SQL Server stand-in
''' (on a free port of 127.0.0.1, with a new database file) that the add-in's configuration names.
''' The explorer is open on the Inbox. Dialogs are answered and their texts kept.
''' </summary>
Public NotInheritable Class OutlookFixture
    Implements IDisposable

    Private ReadOnly _server As Process
    Private ReadOnly _dbFile As String = Path.Combine(Path.GetTempPath(), "Tordezo-" & Guid.NewGuid().ToString("N") & ".db")
    Private ReadOnly _dataFolder As String = Path.Combine(Path.GetTempPath(), "Outlook-" & Guid.NewGuid().ToString("N"))

    Public ReadOnly Outlook As OutlookApplication
    Public ReadOnly Explorer As ExplorerWindow

    ''' <summary>The texts of the message boxes shown, in order.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>The titles of the other dialogs shown (each closed with Cancel), in order.</summary>
    Public Shared ReadOnly Forms As New List(Of String)
    ''' <summary>The answers to give the next message boxes (OK once they are used up).</summary>
    Public Shared ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>What the user does in the next other dialogs (Cancel once they are used up).</summary>
    Public Shared ReadOnly FormActions As New Queue(Of Action(Of Form))

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()

        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServer.exe")
        _server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & port & " """ & _dbFile & """") With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            Try
                Using New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next

        ' The add-in reads the configuration of its own folder.
        Dim addIn As String = GetType(Tordezo.Accounting.Addins.Outlook.AddIn).Assembly.Location
        Dim config As String = Path.Combine(Path.GetDirectoryName(addIn), "Config.xml")
        File.WriteAllText(config, Regex.Replace(File.ReadAllText(config), "127\.0\.0\.1,\d+", "127.0.0.1," & port))
        _connectionString = Regex.Match(File.ReadAllText(config), "ConnectionString=""([^""]*)""").Groups(1).Value

        ' The company's customers can get mails as attachments (before anything reads the sections).
        AddOutlookAction("Cust")

        AddHandler Application.Idle, AddressOf AnswerMessageBoxes

        Outlook = New OutlookApplication(_dataFolder)
        Program.Connect(Outlook, addIn)
        Explorer = Outlook.OpenExplorer(Outlook.Inbox)
    End Sub

    Private ReadOnly _connectionString As String

    ''' <summary>A section that mails can be attached to, in the company database.</summary>
    Public Sub AddOutlookAction(ByVal sectionName As String)
        Using connection As New SqlConnection(_connectionString)
            connection.Open()
            Using command As New SqlCommand("INSERT INTO DynaOutlookActions (SectionName) VALUES (@SectionName)", connection)
                command.Parameters.AddWithValue("@SectionName", sectionName)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Runs a statement on the company database, its "@p1", "@p2"… filled from the values.</summary>
    Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using connection As New SqlConnection(_connectionString)
            connection.Open()
            Using command As New SqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & (i + 1), values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>The company is opened from the bar when it is not open yet.</summary>
    Public Sub OpenCompany()
        If Tordezo.Foundation.Instances.Application.Database.Connection Is Nothing Then Click(TordezoBar(Explorer.Bars), "Open company")
    End Sub

    ''' <summary>The user ticks (or picks) the rows of the record list that show the text, and clicks OK.</summary>
    Public Shared Sub PickRecord(ByVal text As String)
        FormActions.Enqueue(Sub(list As Form)
                                For Each row As ListViewItem In list.Controls.OfType(Of ListView)().First().Items
                                    If row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Any(Function(cell) cell.Text = text) Then
                                        If row.ListView.CheckBoxes Then row.Checked = True Else row.Selected = True
                                    End If
                                Next
                                list.DialogResult = DialogResult.OK
                            End Sub)
    End Sub

    ''' <summary>The bar the add-in put on the window's command bars.</summary>
    Public Shared Function TordezoBar(ByVal bars As Bars) As Bar
        For Each bar As Bar In bars
            If bar.Name = "Tordezo" Then Return bar
        Next
        Return Nothing
    End Function

    ''' <summary>The user clicking a button of the bar, then the window catching up.</summary>
    Public Shared Sub Click(ByVal bar As Bar, ByVal caption As String)
        CType(bar.Items.Find(caption), Tordezo.Stubs.Outlook.Button).Execute()
        Application.DoEvents()
    End Sub

    Private Shared Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Name = "MessageBoxForm" AndAlso box.DialogResult = DialogResult.None Then
                Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf box.Modal AndAlso box.DialogResult = DialogResult.None Then
                Forms.Add(box.Text)
                If FormActions.Count > 0 Then FormActions.Dequeue()(box) Else box.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf AnswerMessageBoxes
        Tordezo.Foundation.Instances.Application.Database.CloseDatabase()
        _server.Kill()
        _server.WaitForExit()
        File.Delete(_dbFile)
        If Directory.Exists(_dataFolder) Then Directory.Delete(_dataFolder, True)
    End Sub
End Class
