Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports Janus.Windows.UI
Imports Janus.Windows.UI.CommandBars
Imports Tordezo.Foundation
Imports Xunit

''' <summary>
''' The Messenger's jobs through its own forms and classes, behind the licence check, on the
''' framework and SQL Server stand-ins. Users alice, bob and carol share one company database; the
''' framework is one per process, so a test logs in the user it plays.
''' </summary>
Public Class MessengerTests
    Implements IClassFixture(Of MessengerFixture), IDisposable

    Private ReadOnly _fixture As MessengerFixture
    ''' <summary>
    ''' Holds the timer that AnswerBoxes or ChooseFromMenu last started; xUnit makes a new instance
    ''' for each test, and Dispose frees it afterwards.
    ''' </summary>
    Private _answers As Timer

    Public Sub New(ByVal fixture As MessengerFixture)
        _fixture = fixture
    End Sub

    <Fact>
    Public Sub StartEndsAtTheLicenceCheck()
        ' The start takes its working folder from the command line, here the test host's own.
        Dim args() As String = Environment.GetCommandLineArgs()
        ' The arguments after the first are joined with spaces, which rebuilds a folder path that
        ' the command line split at its spaces.
        Dim folder As String = String.Join(" ", args, 1, args.Length - 1)
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(_fixture.WorkFolder, "Config.xml"), Path.Combine(folder, "Config.xml"), True)
        Try
            ' The timer is started before Main runs, so each message box shown during the start is
            ' answered No and its text recorded.
            Dim boxes As List(Of String) = AnswerBoxes(DialogResult.No)
            Tordezo.Messenger.App.Main()
            ' On Windows the licence stand-in refuses and the offer to activate is declined;
            ' elsewhere the check stops at its operating system test.
            Dim text As Integer = If(Environment.OSVersion.Platform = PlatformID.Win32NT, 50, 51)
            ' Exactly one box must have appeared, and it must hold the resource text chosen above.
            Assert.Equal({Instances.Resources.GetText(text, "Common")}, boxes.ToArray())
            ' No Main form may remain open once the licence check has stopped the start.
            Assert.Empty(System.Windows.Forms.Application.OpenForms.OfType(Of Main)())
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub TwoUsersExchangeAMessageAndItIsMarkedRead()
        _fixture.Configure("alice")
        ' Only the configuration is written beforehand; showing Main performs the login, as the
        ' status check below confirms.
        Dim main As New Main()
        main.Show()
        Try
            ' The login puts alice online and fills her list.
            Assert.Equal(CInt(User.UserStatus.Online), CInt(Scalar("SELECT MessengerStatus FROM DynaUsers WHERE UserName = 'alice'")))
            Dim users As Janus.Windows.ButtonBar.ButtonBar = Member(Of Janus.Windows.ButtonBar.ButtonBar)(main, "UsersButtonBar")
            ' Single fails the test unless the first group holds exactly one item whose User tag
            ' has that name.
            Dim bob As Janus.Windows.ButtonBar.ButtonBarItem = users.Groups(0).Items.Cast(Of Janus.Windows.ButtonBar.ButtonBarItem)().Single(Function(i) CType(i.Tag, User).UserName = "bob")
            Click(users, bob)
            Dim toBob As Conversation = OpenConversation("bob")
            Send(toBob, "Hello Bob")

            ' bob logs in: his list shows alice's message unread, and a click opens it.
            _fixture.Login("bob")
            ' The same Main form and button bar are reused; after bob's login they are expected to
            ' show alice with the unread text.
            toBob.Close()
            Dim alice As Janus.Windows.ButtonBar.ButtonBarItem = users.Groups(0).Items.Cast(Of Janus.Windows.ButtonBar.ButtonBarItem)().Single(Function(i) CType(i.Tag, User).UserName = "alice")
            ' Resource text 38 is a format whose placeholder takes the display name, which the
            ' fixture made by putting the user name in proper case.
            Assert.Equal(String.Format(Instances.Resources.GetText(38, "Common"), "Alice"), alice.Text)
            Click(users, alice)
            Dim toAlice As Conversation = OpenConversation("alice")
            Assert.Contains("Hello Bob", Member(Of RichTextBox)(toAlice, "ConversationText").Text)
            ' Opening the conversation must set ReadDate; IsType fails while the column is still
            ' DBNull.
            Assert.IsType(Of Date)(Scalar("SELECT ReadDate FROM DynaUserMessages WHERE Message = 'Hello Bob'"))

            Send(toAlice, "Hi Alice")
            Assert.Equal("alice", Scalar("SELECT ToUserName FROM DynaUserMessages WHERE FromUserName = 'bob' AND Message = 'Hi Alice'"))
        Finally
            ' CloseMain runs even when an assert fails, so the open Main and its conversations do
            ' not react to later tests' logins.
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub ConversationMessagePanelSitsBelowTheHistory()
        _fixture.Login("alice")
        Dim manager As New UserManager
        manager.RefreshUsers(False)
        Using conversation As New Conversation(manager.Users("bob"), False)
            conversation.Show()
            ' Equal Bottom and Top means the message panel starts exactly where the history ends,
            ' with no gap or overlap.
            Assert.Equal(Member(Of Control)(conversation, "HistoryPanel").Bottom, Member(Of Control)(conversation, "MessagePanel").Top)
        End Using
    End Sub

    <Fact>
    Public Sub PresenceComesFromTheUsersTable()
        _fixture.Login("bob")
        ' A NULL status must read as Offline, as the asserts below require.
        SetStatus("carol", DBNull.Value)
        Dim manager As New UserManager
        Dim changes As New List(Of User)
        AddHandler manager.OnlineStatusChanged, Sub(sender, e) changes.Add(e.User)
        manager.RefreshUsers(False)
        Dim carol As User = manager.Users("carol")
        ' The logged-in user is left out of his own list, so this lookup gives Nothing.
        Assert.Null(manager.Users("bob"))
        Assert.Equal(User.UserStatus.Offline, carol.Status)
        Assert.False(carol.Online)

        SetStatus("carol", User.UserStatus.DoNotDisturb)
        manager.RefreshUsers(True)
        ' The second refresh sees no change, so across all three refreshes the event must have
        ' fired exactly once, and only for carol.
        manager.RefreshUsers(True)
        Assert.Equal({carol}, changes.ToArray())
        ' DoNotDisturb counts as online.
        Assert.True(carol.Online)
    End Sub

    <Fact>
    Public Sub MyUsersSavesTheHiddenUsersWhereTheListReadsThem()
        _fixture.Login("alice")
        Dim manager As New UserManager
        manager.RefreshUsers(False)
        Dim myUsers As New MyUsers(manager.Users, New Hashtable)
        myUsers.Show()
        Try
            Dim list As CheckedListBox = Member(Of CheckedListBox)(myUsers, "SelectedUsers")
            ' IndexOf relies on the list holding the same User objects as manager.Users;
            ' unchecking a user marks that user as hidden.
            list.SetItemChecked(list.Items.IndexOf(manager.Users("carol")), False)
            Member(Of Janus.Windows.EditControls.UIButton)(myUsers, "OKUIButton").PerformClick()
            ' The hidden users are stored in the HiddenUsers column of the logged-in user's row,
            ' which is found by CurrentUser.GUID.
            Assert.Equal("carol", Scalar("SELECT HiddenUsers FROM DynaUsers WHERE UserGUID = @1", CurrentUser.GUID))
        Finally
            myUsers.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UncheckingTheLastShownUserClearsSelectAll()
        _fixture.Login("alice")
        Dim manager As New UserManager
        manager.RefreshUsers(False)
        Using myUsers As New MyUsers(manager.Users, New Hashtable)
            myUsers.Show()
            Dim list As CheckedListBox = Member(Of CheckedListBox)(myUsers, "SelectedUsers")
            list.SetItemChecked(list.Items.IndexOf(manager.Users("carol")), False)
            list.SetItemChecked(list.Items.IndexOf(manager.Users("bob")), False)
            ' With both other users unchecked, Select All must become Unchecked before OK is
            ' pressed.
            Assert.Equal(CheckState.Unchecked, Member(Of Janus.Windows.EditControls.UICheckBox)(myUsers, "SelectAllCheckbox").CheckState)
            Assert.Equal(0, list.CheckedItems.Count)
            ' HiddenUsers follows the check boxes as they change, without OK being pressed.
            Assert.Equal(2, myUsers.HiddenUsers.Count)
        End Using
    End Sub

    <Fact>
    Public Sub MultiChatSessionMessagesReachTheSessionWindowInTheBackground()
        Dim session As Guid = Guid.NewGuid()
        _fixture.Login("alice")
        Dim hostUsers As New UserManager
        hostUsers.RefreshUsers(False)
        ' While logged in as alice, the invitation and the first message are sent through bob's
        ' User entry, so they wait for bob in the table.
        hostUsers.Users("bob").SendInvite(session, "alice", "alice,bob,carol")
        hostUsers.Users("bob").SendMessage("Hello everyone", session)

        _fixture.Login("bob")
        Dim manager As New UserManager
        manager.RefreshUsers(False)
        Dim conversations As New ConversationManager(manager)
        Dim alice As User = manager.Users("alice")
        ' Bob accepts the first pending invitation from alice, which opens the session window that
        ' MultiChatSessions keeps under the session's Guid.
        conversations.InitiateMultiChatSession(alice, CType(alice.PendingMessages.Invitations(0), Message))
        Dim chat As MultiChat = conversations.MultiChatSessions(session)
        Try
            ' Raises the form's activation handling once through reflection, as happens when the
            ' window first gets the focus.
            GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(chat, {EventArgs.Empty})
            ' Another window is active: the session window flashes and the message is shown once.
            Dim playSound As Boolean
            conversations.DispatchMessages(alice, New ArrayList, Nothing, playSound)
            manager.RefreshUsers(True)
            ' The message is dispatched twice, with a refresh in between; the single match below
            ' shows it is not appended a second time.
            conversations.DispatchMessages(alice, New ArrayList, Nothing, playSound)
            ' playSound comes back through a ByRef argument, since it is set only by
            ' DispatchMessages.
            Assert.True(playSound)
            Assert.Single(Text.RegularExpressions.Regex.Matches(Member(Of RichTextBox)(chat, "HistoryRichTextBox").Text, "Hello everyone"))
            ' Accepting the invitation sends bob's reply with the text kind=accept; tagged with
            ' the session id in its braces form.
            Assert.Equal(session.ToString("B"), Scalar("SELECT SessionID FROM DynaUserMessages WHERE FromUserName = 'bob' AND Message = 'kind=accept;'"))
            ' Every message to bob in this session must now be marked read.
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM DynaUserMessages WHERE ToUserName = 'bob' AND SessionID = @1 AND ReadDate IS NULL", session.ToString("B"))))
        Finally
            chat.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FileExitLeavesTheUserOffline()
        _fixture.Configure("carol")
        Dim main As New Main()
        main.Show()
        Try
            Assert.Equal(CInt(User.UserStatus.Online), CInt(Scalar("SELECT MessengerStatus FROM DynaUsers WHERE UserName = 'carol'")))
            ' File > Exit, as the menu gives it.
            Dim commands As UICommandManager = Member(Of UICommandManager)(main, "CommandManager")
            ' RaiseCommandClick is called through reflection with the FileExit command, which is
            ' the path a menu click takes.
            GetType(UICommandManager).GetMethod("RaiseCommandClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(commands, {New CommandEventArgs(commands.Commands("FileExit"))})
            ' Exit closes the database, so the connection is Nothing afterwards.
            Assert.Null(Instances.Application.Database.Connection)
        Finally
            CloseMain(main)
        End Try
        ' Logging in as another user reopens the database, so carol's stored status can be read.
        _fixture.Login("alice")
        Assert.Equal(CInt(User.UserStatus.Offline), CInt(Scalar("SELECT MessengerStatus FROM DynaUsers WHERE UserName = 'carol'")))
    End Sub

    <Fact>
    Public Sub BroadcastIsOfferedOnlyWithThePermission()
        _fixture.Configure("carol")
        Dim main As New Main()
        main.Show()
        Try
            Dim broadcast As UICommand = Member(Of UICommand)(main, "Broadcast")
            Dim alice As User = CType(Member(Of Janus.Windows.ButtonBar.ButtonBar)(main, "UsersButtonBar").Groups(0).Items(0).Tag, User)
            ' With None no box is closed; what the timer still does on each tick is fire
            ' AppClicked, which closes the menus this test opens.
            AnswerBoxes(DialogResult.None)
            ShowUsersMenu(main, alice)
            ' Without a permission row, the Broadcast command is hidden when the menu is built.
            Assert.Equal(InheritableBoolean.False, broadcast.Visible)

            ' The permission is granted in the table for the logged-in user; showing the menu
            ' again must then make Broadcast visible.
            Instances.Application.Database.ExecuteNonQuery("INSERT INTO DynaUsersPermissions (UserGUID, PermissionGUID, PermissionValue) VALUES (@1, @2, @3)", Nothing, CurrentUser.GUID, Instances.Application.Security.PERMISSION_MESSENGER_BROADCAST_GUID, True)
            ShowUsersMenu(main, alice)
            Assert.Equal(InheritableBoolean.True, broadcast.Visible)
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub HistoryShowsItsPeriodAndIsSavedAsText()
        _fixture.Login("alice")
        ' The first date is SentDate and the second is ReadDate; DBNull leaves the message unread.
        AddMessage("carol", "alice", "Last week's news", Date.Now.AddDays(-7), Date.Now)
        AddMessage("alice", "carol", "Today's news", Date.Now, DBNull.Value)
        Dim history As New ConversationHistory()
        history.Display("carol", "Carol")
        Try
            Dim text As RichTextBox = Member(Of RichTextBox)(history, "History")
            Assert.Contains("Today's news", text.Text)
            ' The default period leaves out a message that was sent seven days ago.
            Assert.DoesNotContain("Last week's news", text.Text)

            ' Choosing index 4 of the Period list must widen the shown history to include the
            ' week-old message.
            CType(Member(Of UICommand)(history, "Period").Control, Janus.Windows.EditControls.UIComboBox).SelectedIndex = 4
            Assert.Contains("Last week's news", text.Text)

            Dim file As String = Path.Combine(_fixture.WorkFolder, "history.txt")
            Member(Of SaveFileDialog)(history, "SaveFile").FileName = file
            ' OK answers the save dialog through its accept button, since the file name is set
            ' beforehand.
            AnswerBoxes(DialogResult.OK)
            Click(Member(Of UICommand)(history, "SaveCommand"))
            ' The file is read as UTF-16 (Encoding.Unicode), the encoding the save is expected to
            ' write.
            Assert.Contains("Last week's news", IO.File.ReadAllText(file, System.Text.Encoding.Unicode))
        Finally
            history.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PurgeKeepsUnreadAndRecentMessages()
        _fixture.Login("bob")
        ' The three messages cover the cases of age and read state; only the old, read one may be
        ' purged.
        AddMessage("bob", "carol", "purge: old, read", Date.Now.AddDays(-3), Date.Now.AddDays(-3))
        AddMessage("bob", "carol", "purge: old, unread", Date.Now.AddDays(-3), DBNull.Value)
        AddMessage("bob", "carol", "purge: recent, read", Date.Now, Date.Now)
        Dim purge As New HistoryPurge()
        purge.Show()
        Member(Of Janus.Windows.EditControls.UIRadioButton)(purge, "rdbPurgeOlderThan").Checked = True
        Member(Of Janus.Windows.EditControls.UICheckBox)(purge, "chkRetainUnread").Checked = True
        ' Yes answers the purge confirmation, and boxes must then hold exactly that one text.
        Dim boxes As List(Of String) = AnswerBoxes(DialogResult.Yes)
        Member(Of Janus.Windows.EditControls.UIButton)(purge, "btnOK").PerformClick()

        Assert.Single(boxes)
        ' Ordering by ID makes the remaining messages compare in insertion order.
        Dim left As DataTable = Instances.Application.Database.GetDataTable("SELECT Message FROM DynaUserMessages WHERE Message LIKE 'purge:%' ORDER BY ID")
        Assert.Equal({"purge: old, unread", "purge: recent, read"}, left.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Message"))).ToArray())
    End Sub

    <Fact>
    Public Sub AwayUserRepliesWithHisDefaultAwayMessage()
        _fixture.Login("bob")
        Dim saved As New AwayMessages
        saved.Messages.AddLast(New AwayMessage("In a meeting"))
        saved.Messages.AddLast(New AwayMessage("Back at two", True))
        ' The list is saved under the current user's GUID and a new instance loads it back, so the
        ' default flag must survive the round trip.
        saved.Save(CurrentUser.GUID)
        Dim away As New AwayMessages
        away.Load()
        Assert.Equal("Back at two", away.DefaultMessage.Message)

        _fixture.Login("carol")
        Dim carolUsers As New UserManager
        carolUsers.RefreshUsers(False)
        ' Carol sends while logged in, which leaves a message for bob in the table.
        carolUsers.Users("bob").SendMessage("Are you there?")

        _fixture.Login("bob")
        Dim manager As New UserManager
        manager.RefreshUsers(False)
        Dim conversations As New ConversationManager(manager)
        ' The away state is set only in memory for the dispatch and is reset in Finally, so later
        ' tests find the user online.
        CurrentUser.Status = User.UserStatus.Away
        CurrentUser.AwayMessage = away.DefaultMessage.Message
        Try
            ' No conversation is open with carol: her message waits and she gets the reply.
            conversations.DispatchMessages(manager.Users("carol"), New ArrayList, Nothing, False)
        Finally
            CurrentUser.Status = User.UserStatus.Online
            CurrentUser.AwayMessage = ""
        End Try
        ' The automatic reply is stored as a message whose text starts with kind=away; followed by
        ' the away text.
        Assert.Equal("kind=away;Back at two", Scalar("SELECT Message FROM DynaUserMessages WHERE FromUserName = 'bob' AND ToUserName = 'carol' AND Message LIKE 'kind=away;%'"))
        ' Carol's message stays pending, so the count is one, because no conversation window took
        ' it.
        Assert.Equal(1, manager.Users("carol").PendingMessages.UserMessages.Count)
    End Sub

    <Fact>
    Public Sub StatusChosenFromTheMenuThatAClickOpensIsTaken()
        _fixture.Configure("alice")
        Dim main As New Main()
        main.Show()
        Try
            ' Under Mono a control that holds the mouse capture takes the clicks meant for the menu.
            Dim picture As Control = Member(Of Control)(main, "StatusPicture")
            ' Starts as True, so the assert fails if the menu never opens and the check never
            ' runs.
            Dim captured As Boolean = True
            ' The check runs while the menu is open and records whether the status picture still
            ' holds the mouse capture.
            ChooseFromMenu("away", Sub() captured = picture.Capture)
            ' The click opens the status menu; the timer then finds the menu, runs the check and
            ' picks the away item.
            Click(picture)
            Assert.False(captured)
            Assert.Equal(CInt(User.UserStatus.Away), CInt(Scalar("SELECT MessengerStatus FROM DynaUsers WHERE UserName = 'alice'")))
        Finally
            CloseMain(main)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the last timer this instance started, so it does not tick into the next test.
        If _answers IsNot Nothing Then _answers.Dispose()
    End Sub

#Region " Helpers "

    Private Shared Function Scalar(ByVal sql As String, ByVal ParamArray parameters() As Object) As Object
        ' Returns the first cell of the first row; a query with no rows throws instead of
        ' returning Nothing.
        Return Instances.Application.Database.GetDataTable(sql, Nothing, Nothing, parameters).Rows(0)(0)
    End Function

    Private Shared Sub SetStatus(ByVal userName As String, ByVal status As Object)
        ' status is an Object, so DBNull.Value can be passed to write a NULL.
        Instances.Application.Database.ExecuteNonQuery("UPDATE DynaUsers SET MessengerStatus = @1 WHERE UserName = @2", Nothing, status, userName)
    End Sub

    Private Shared Sub AddMessage(ByVal fromUser As String, ByVal toUser As String, ByVal text As String, ByVal sent As Date, ByVal read As Object)
        Instances.Application.Database.ExecuteNonQuery("INSERT INTO DynaUserMessages (FromUserName, ToUserName, SentDate, ReadDate, Message) VALUES (@1, @2, @3, @4, @5)", Nothing, fromUser, toUser, sent, read, text)
    End Sub

    ''' <summary>A control or component of a form, by the name the form's code gives it.</summary>
    Private Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        ' GetProperty is used, so the name must be a property of the owner's type, public or not;
        ' if none matches, the GetValue call throws.
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(owner, Nothing), T)
    End Function

    Private Shared Function OpenConversation(ByVal userName As String) As Conversation
        ' FirstOrDefault gives Nothing when no conversation with that user is open.
        Return System.Windows.Forms.Application.OpenForms.OfType(Of Conversation)().FirstOrDefault(Function(c) c.User.UserName = userName)
    End Function

    Private Shared Sub Send(ByVal conversation As Conversation, ByVal text As String)
        Member(Of Control)(conversation, "MessageEditBox").Text = text
        Member(Of Janus.Windows.EditControls.UIButton)(conversation, "SendButton").PerformClick()
    End Sub

    ''' <summary>A left click on a button bar item, as the mouse gives it.</summary>
    Private Shared Sub Click(ByVal bar As Janus.Windows.ButtonBar.ButtonBar, ByVal item As Janus.Windows.ButtonBar.ButtonBarItem)
        ' Integer division gives the item's centre; for example, bounds at X 10 with width 31 give
        ' 10 + 15 = 25.
        Dim center As New Drawing.Point(item.Bounds.X + item.Bounds.Width \ 2, item.Bounds.Y + item.Bounds.Height \ 2)
        ' OnMouseClick is invoked on the bar itself with one left click at that point, so the
        ' bar's own hit test picks the item.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(bar, {New MouseEventArgs(MouseButtons.Left, 1, center.X, center.Y, 0)})
    End Sub

    ''' <summary>A left click on a control, as Mono gives it: the button goes down (the control takes the mouse capture) and up.</summary>
    Private Shared Sub Click(ByVal control As Control)
        ' The two window messages go through the control's own WndProc in order, down and then up,
        ' each with the same fixed value as the last argument.
        For Each windowMessage As Integer In {&H201, &H202}
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {System.Windows.Forms.Message.Create(control.Handle, windowMessage, IntPtr.Zero, New IntPtr(&H50005))})
        Next
    End Sub

    ''' <summary>A click on a command, as its toolbar button gives it.</summary>
    Private Shared Sub Click(ByVal command As UICommand)
        GetType(UICommand).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(command, {New CommandEventArgs(command)})
    End Sub

    ''' <summary>The right click menu of a user in Main's list.</summary>
    Private Shared Sub ShowUsersMenu(ByVal main As Main, ByVal contact As User)
        GetType(Main).GetMethod("ShowUsersContextMenu", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main, {contact, True})
    End Sub

    ''' <summary>
    ''' Answers the message boxes the code shows (keeping their texts), accepts its file dialogs and
    ''' closes its menus, the way a user would.
    ''' </summary>
    Private Function AnswerBoxes(ByVal answer As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        ' Each call replaces _answers with a new timer; the returned list fills as boxes appear,
        ' so callers read it after the code under test returns.
        _answers = New Timer With {.Interval = 200}
        AddHandler _answers.Tick, Sub()
                                      ' ToArray copies OpenForms first, since closing forms during
                                      ' the loop would change the live collection.
                                      For Each box As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToArray()
                                          ' Message boxes are recognised by a non-public
                                          ' msgbox_text field, which holds the shown text.
                                          Dim text As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                          If text IsNot Nothing Then
                                              texts.Add(CStr(text.GetValue(box)))
                                              ' Setting DialogResult to anything but None closes a
                                              ' modal form with that result; None leaves it open.
                                              box.DialogResult = answer
                                          ElseIf TypeOf box.AcceptButton Is Button AndAlso box.Modal Then
                                              box.AcceptButton.PerformClick()
                                          End If
                                      Next
                                      ' Runs on every tick and tells open tool strip menus that
                                      ' the application was clicked elsewhere, which closes them.
                                      GetType(ToolStripManager).GetMethod("FireAppClicked", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing)
                                  End Sub
        _answers.Start()
        Return texts
    End Function

    ''' <summary>
    ''' Once a pop-up menu of the program is open (it listens for clicks elsewhere), runs the check and clicks
    ''' the menu's item of the command key.
    ''' </summary>
    Private Sub ChooseFromMenu(ByVal key As String, ByVal check As Action)
        _answers = New Timer With {.Interval = 200}
        AddHandler _answers.Tick, Sub()
                                      ' An open context menu is found among the handlers of
                                      ' ToolStripManager's non-public AppClicked event, to which
                                      ' it subscribes.
                                      Dim listeners As EventHandler = CType(GetType(ToolStripManager).GetField("AppClicked", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), EventHandler)
                                      Dim menu As ContextMenuStrip = If(listeners Is Nothing, Nothing, listeners.GetInvocationList().Select(Function(d) d.Target).OfType(Of ContextMenuStrip)().FirstOrDefault())
                                      ' Until a menu is open the tick does nothing, and the timer
                                      ' keeps running.
                                      If menu Is Nothing Then Return
                                      ' Stopping first keeps a later tick from clicking again
                                      ' while the item's handler runs.
                                      _answers.Stop()
                                      check()
                                      ' First throws if the menu holds no item tagged with a
                                      ' UICommand of that key.
                                      menu.Items.Cast(Of ToolStripItem)().First(Function(i) TypeOf i.Tag Is UICommand AndAlso CType(i.Tag, UICommand).Key = key).PerformClick()
                                  End Sub
        _answers.Start()
    End Sub

    ''' <summary>
    ''' Logs out and lets the window go: after the database closes, its handlers are unhooked so
    ''' the next tests' logins do not reach it.
    ''' </summary>
    Private Shared Sub CloseMain(ByVal main As Main)
        ' The database is closed first, which logs the user out while the form still exists.
        Instances.Application.Database.CloseDatabase()
        ' ToArray is needed because closing each conversation removes it from OpenForms.
        For Each conversation As Conversation In System.Windows.Forms.Application.OpenForms.OfType(Of Conversation)().ToArray()
            conversation.Close()
        Next
        ' Setting the non-public _database property to Nothing is the step that drops the form's
        ' handlers, and it is done before Dispose.
        GetType(Main).GetProperty("_database", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(main, Nothing, Nothing)
        main.Dispose()
    End Sub

#End Region

End Class
