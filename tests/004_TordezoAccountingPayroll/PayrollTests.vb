Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The RL-1 transmission behind the Software Assurance check, which the stand-in refuses: the
''' document checks made before a document is sent, the Revenu Québec services the payroll calls
''' (the stand-in stubs/RevenuQuebec on 127.0.0.1, where the payroll's settings point) and the
''' sign-in dialog.
''' </summary>
Public Class PayrollTests
    Implements IClassFixture(Of PayrollTests.Services)

    ''' <summary>The Revenu Québec stand-in on the port of the payroll's settings.</summary>
    Public NotInheritable Class Services
        Implements IDisposable
        Private ReadOnly _server As Process

        Public Sub New()
            Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RevenuQuebec.exe")
            _server = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 14480") With {.UseShellExecute = False})
            For i As Integer = 1 To 100
                Try
                    Using New TcpClient("127.0.0.1", 14480)
                    End Using
                    Exit For
                Catch ex As SocketException
                    Thread.Sleep(100)
                End Try
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _server.Kill()
            _server.WaitForExit()
        End Sub
    End Class

    Private Const Summary As String = "<Releve01Sommaire xmlns=""http://www.mrq.gouv.qc.ca/A4W/04111900/SommaireReleves1""><Entete><CodeTransmission /><Annee>2026</Annee></Entete><Sommaire><NoPreparateur>1</NoPreparateur></Sommaire></Releve01Sommaire>"

    Public Sub New(ByVal services As Services)
    End Sub

    ''' <summary>Closes the message boxes the payroll shows, and keeps their texts.</summary>
    Private Shared Function CloseMessages(ByVal shown As List(Of String)) As System.Windows.Forms.Timer
        Dim timer As New System.Windows.Forms.Timer() With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each form As Form In New List(Of Form)(System.Windows.Forms.Application.OpenForms.Cast(Of Form)())
                    If form.GetType().Name.Contains("MessageBox") AndAlso form.Visible Then
                        shown.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)))
                        form.Close()
                    End If
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    Private Shared Function Check(ByVal r1 As R1, ByVal document As Xml.XmlDocument) As Boolean
        Return CBool(GetType(R1).GetMethod("CheckTransmission", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(r1, New Object() {document}))
    End Function

    <Fact>
    Public Sub WithoutSoftwareAssuranceNothingIsAsked()
        Dim shown As New List(Of String)
        Using CloseMessages(shown)
            Assert.Equal("", New R1().GetWebServiceURL("SW1003"))
        End Using
        Assert.Single(shown)
    End Sub

    <Fact>
    Public Sub TheDocumentIsCheckedBeforeItIsSent()
        Dim r1 As New R1() With {.DocumentTypeToSend = R1.SendDocumentType.SlipOneAndSummary}
        r1.DefaultTransmissionCode = "T2026RS0001"
        Dim shown As New List(Of String)
        Using CloseMessages(shown)
            ' The transmission code goes into the document, which the schema accepts.
            Dim document As New Xml.XmlDocument()
            document.LoadXml(Summary)
            Assert.True(Check(r1, document))
            Assert.Equal("T2026RS0001", document.GetElementsByTagName("CodeTransmission")(0).InnerText)
            Assert.Empty(shown)

            ' A document without its summary is refused, with the schema's message.
            document.LoadXml(Summary.Replace("<Sommaire><NoPreparateur>1</NoPreparateur></Sommaire>", ""))
            Assert.False(Check(r1, document))
            Assert.Single(shown)
        End Using
    End Sub

    <Fact>
    Public Sub ADocumentIsValidatedSentAndItsReferenceKept()
        Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim r1 As New R1() With {.DocumentTypeToSend = R1.SendDocumentType.SlipOneAndSummary, .FiscalYear = 2026}
        r1.FiscalReferenceType = R1.FiscalRefType.SourceDeductions
        r1.AuthName = "employer"
        r1.AuthPassword = "secret"
        r1.CompanyFileNumber = "1234567890RS0001"
        Dim shown As New List(Of String)
        Using CloseMessages(shown)
            ' As SendXMLDocument goes on once the Software Assurance check lets it: the document gets
            ' the transmission code of the rights service and is checked, then it is sent to the
            ' reception service; both addresses come from the directory.
            Dim document As New Xml.XmlDocument()
            document.LoadXml(Summary)
            Assert.True(Check(r1, document))
            Assert.Equal("T20261234567890RS0001", document.GetElementsByTagName("CodeTransmission")(0).InnerText)
            Assert.True(CBool(GetType(R1).GetMethod("SendDocument", Flags).Invoke(r1, New Object() {document})))
        End Using
        Assert.StartsWith("RQ", r1.ReturnedRefNo)
        Assert.Equal(Date.Today, r1.ReturnedRefDate.Date)
        Assert.Single(shown)
    End Sub

    <Fact>
    Public Sub ARefusedRightsRequestShowsTheServicesMessage()
        ' As GetContributionRights goes on once the Software Assurance check lets it: the rights
        ' service refuses a request without the employer's file number, and the payroll shows the
        ' service's own message in the display culture's language.
        Dim r1 As New R1() With {.FiscalYear = 2026}
        r1.FiscalReferenceType = R1.FiscalRefType.SourceDeductions
        r1.AuthName = "employer"
        r1.AuthPassword = "secret"
        Dim shown As New List(Of String)
        Using CloseMessages(shown)
            Assert.Null(GetType(R1).GetMethod("ObtainCodTrans", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(r1, Nothing))
        End Using
        Assert.Equal("Missing file number or year." & vbCrLf, Assert.Single(shown))
    End Sub

    <Fact>
    Public Sub TheSignInIsAcceptedByTheService()
        Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim captions As String = ""
        Using login As New Login()
            Dim timer As New System.Windows.Forms.Timer() With {.Interval = 200}
            AddHandler timer.Tick,
                Sub()
                    If login.Visible Then
                        timer.Stop()
                        captions = login.Text & "|" & CType(GetType(Login).GetProperty("UsernameLabel", Flags).GetValue(login, Nothing), Label).Text
                        CType(GetType(Login).GetProperty("PasswordTextBox", Flags).GetValue(login, Nothing), TextBox).Text = "secret"
                        CType(GetType(Login).GetProperty("OK", Flags).GetValue(login, Nothing), Button).PerformClick()
                    End If
                End Sub
            timer.Start()
            ' The start name is shown upper case; the service accepts the name and password.
            Assert.True(CBool(GetType(Login).GetMethod("Display", Flags).Invoke(login, New Object() {"employer"})))
            Assert.Equal("EMPLOYER", CType(GetType(Login).GetProperty("Authentification", Flags).GetValue(login, Nothing), NetworkCredential).UserName)
        End Using
        ' The dialog's words come from the accounting application's texts.
        Assert.Equal("Revenu Québec sign-in|User name", captions)
    End Sub

End Class
