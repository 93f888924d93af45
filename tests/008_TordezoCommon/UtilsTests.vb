Imports System.Collections
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Tordezo.Common
Imports Xunit

''' <summary>
''' Each test drives one Utils member against something local: a one-message SMTP listener, a closed
''' port, two forms, a sorted list or a file-backed event log.
''' </summary>
Public Class UtilsTests

    ''' <summary>
    ''' A one-message SMTP listener on 127.0.0.1: it answers the client's commands and keeps what
    ''' the client sent.
    ''' </summary>
    Private Class SmtpListener
        ''' <summary>
        ''' Port 0 lets the system pick a free loopback port. Port reads it back from LocalEndpoint
        ''' once Start has bound the socket.
        ''' </summary>
        Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, 0)
        Private ReadOnly _thread As Thread
        Public ReadOnly Received As New StringBuilder()

        Public Sub New()
            _listener.Start()
            ' Start comes before the thread, so a client that connects right after construction is
            ' queued rather than refused.
            _thread = New Thread(AddressOf Serve)
            _thread.IsBackground = True
            _thread.Start()
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return CType(_listener.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Private Sub Serve()
            ' Only one client is ever accepted, so each listener serves a single send.
            Using client As TcpClient = _listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim writer As New StreamWriter(stream, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                writer.WriteLine("220 localhost")
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Received.AppendLine(line)
                    Dim command As String = line.ToUpperInvariant()
                    ' After DATA, body lines up to the lone "." are kept without replies, and one
                    ' 250 then closes the message.
                    If command.StartsWith("DATA") Then
                        writer.WriteLine("354 go on")
                        Do
                            line = reader.ReadLine()
                            ' A null line means the client closed mid-body. The outer ReadLine
                            ' then also returns Nothing and ends the dialogue.
                            If line Is Nothing OrElse line = "." Then Exit Do
                            Received.AppendLine(line)
                        Loop
                        writer.WriteLine("250 queued")
                    ElseIf command.StartsWith("QUIT") Then
                        writer.WriteLine("221 bye")
                        Exit Do
                    Else
                        writer.WriteLine("250 ok")
                    End If
                Loop
            End Using
            _listener.Stop()
        End Sub

        Public Function Wait() As String
            ' Join waits at most ten seconds. A dialogue that has not finished by then is returned
            ' as far as it got, so the asserts fail instead of hanging.
            _thread.Join(10000)
            Return Received.ToString()
        End Function
    End Class

    ' Mono's SmtpClient has no default credentials, so the send names an account; the listener
    ' offers no AUTH, so none is used.
    <Fact>
    Public Sub SendEmailDeliversTheMessageToEveryRecipient()
        Dim server As New SmtpListener()
        ' The To list mixes commas and semicolons. The entry "nobody" has no address form, and the
        ' asserts below expect it to be dropped.
        Dim sent As Boolean = Utils.SendEmail("127.0.0.1", server.Port, "shop@example.com", "ann@example.com, nobody ;bob@example.com",
                                              "Invoice 12", "Your invoice is ready.", mailCC:="carl@example.com",
                                              UserName:="shop", Password:="secret")
        Dim dialog As String = server.Wait()
        Assert.True(sent)
        Assert.Contains("MAIL FROM:<shop@example.com>", dialog)
        Assert.Contains("RCPT TO:<ann@example.com>", dialog)
        Assert.Contains("RCPT TO:<bob@example.com>", dialog)
        Assert.Contains("RCPT TO:<carl@example.com>", dialog)
        Assert.DoesNotContain("nobody", dialog)
        Assert.Contains("Subject: Invoice 12", dialog)
        Assert.Contains("Your invoice is ready.", dialog)
    End Sub

    <Fact>
    Public Sub SendEmailReportsAFailedSendUnlessErrorsAreIgnored()
        ' A port is bound and released at once, so connecting to it is refused and the send fails
        ' quickly instead of timing out.
        Dim closed As New TcpListener(IPAddress.Loopback, 0)
        closed.Start()
        Dim port As Integer = CType(closed.LocalEndpoint, IPEndPoint).Port
        closed.Stop()
        ' For the same failure, the shared SendEmail returns False, while SendEmailCom with
        ' ignoreErrors returns True.
        Assert.False(Utils.SendEmail("127.0.0.1", port, "shop@example.com", "ann@example.com", "s", "c"))
        Assert.True(New Utils().SendEmailCom("127.0.0.1", port, "shop@example.com", "ann@example.com", "s", "c", ignoreErrors:=True))
    End Sub

    <Fact>
    Public Sub FlashWindowLeavesAWindowInTheBackground()
        ' The form activated last holds focus, so background is flashed while it is not the active
        ' form.
        Using background As New Windows.Forms.Form(), active As New Windows.Forms.Form()
            background.Show()
            active.Show()
            active.Activate()
            Utils.FlashWindow(background)
            Assert.True(background.Visible)
            ' Flashing must not bring the window forward: the active form is still the other one.
            Assert.NotSame(background, Windows.Forms.Form.ActiveForm)
        End Using
    End Sub

    <Fact>
    Public Sub GetSortedListIndexOfKeyIgnoresCaseOnlyWhenAsked()
        ' The default comparer orders "alpha" before "Beta". "BETA" finds index 1 when case is
        ' ignored, finds -1 when it is not, and exact "alpha" finds 0.
        Dim list As New SortedList()
        list.Add("Beta", 2)
        list.Add("alpha", 1)
        Assert.Equal(1, Utils.GetSortedListIndexOfKey("BETA", list))
        Assert.Equal(-1, Utils.GetSortedListIndexOfKey("BETA", list, False))
        Assert.Equal(0, Utils.GetSortedListIndexOfKey("alpha", list, False))
    End Sub

    <Fact>
    Public Sub GetDynaCountryFromLCIDMapsLocalesToCountries()
        ' 1033 (en-US) and 3084 (fr-CA) map to the codes below, and an unknown LCID gives 0.
        Assert.Equal(183, Utils.GetDynaCountryFromLCID(1033))
        Assert.Equal(32, Utils.GetDynaCountryFromLCID(3084))
        Assert.Equal(0, Utils.GetDynaCountryFromLCID(99999))
    End Sub

    <Fact>
    Public Sub WriteToWindowsEventLogWritesTheEntryWithItsType()
        ' Mono keeps the event log in files under the folder this variable names.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' A fresh random folder gives an empty log, so the Find calls below see only this test's
        ' entries.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & folder)
        Dim utils As New Utils()
        ' Type 1 is expected to give an Error entry and 99 an Information one. The last argument
        ' becomes the InstanceId.
        utils.WriteToWindowsEventLog("TordezoTests", "backup failed", 1, 42)
        utils.WriteToWindowsEventLog("TordezoTests", "plain note", 99, 7)
        Dim entries As New List(Of EventLogEntry)
        For Each entry As EventLogEntry In New EventLog("Application").Entries
            entries.Add(entry)
        Next
        Dim failed As EventLogEntry = entries.Find(Function(e) e.Message = "backup failed")
        Assert.Equal(EventLogEntryType.Error, failed.EntryType)
        Assert.Equal(42, failed.InstanceId)
        Assert.Equal("TordezoTests", failed.Source)
        Assert.Equal(EventLogEntryType.Information, entries.Find(Function(e) e.Message = "plain note").EntryType)
    End Sub

End Class
