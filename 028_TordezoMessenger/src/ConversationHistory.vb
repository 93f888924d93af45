' A form that shows the message history between the current user and one other user in a read-only
' rich text box, filtered by a period chosen on the command bar. Display stores the other user's
' names and shows the form. The language refresh event fills the period combo and sets the
' caption. A change of period, or the refresh command, makes RefreshData rebuild the text from a
' database query, grouping consecutive messages under coloured bold headers. Right-click copy and
' select-all, Ctrl+A, link opening and plain-text saving work on the same box.
Imports System.Globalization
Imports RalleRix
#Region " Imports "
Imports Tordezo.Foundation
Imports Tordezo.Core.Common
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.EditControls
Imports Tordezo.Core
Imports System.Drawing
Imports System.Data
#End Region
Public Class ConversationHistory

#Region " Self-Declarations "

    ''' <summary>
    ''' The values are stored as the period combo's item values, and RefreshData casts the selected
    ''' value back to this type; All is the only period that adds no date filter.
    ''' </summary>
    Private Enum HistoryPeriod
        Today
        Last48Hours
        Last7Days
        Last30Days
        All
    End Enum

#End Region

#Region " Properties "

    ''' <summary>
    ''' Set only by Display; the query matches messages between this user name and the current user
    ''' in either direction, and the display name labels that user's messages and fills the caption.
    ''' </summary>
    Private _userName As String
    Private _userDisplayName As String

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' The fields are set before Show, so the caption and queries that run once the form is shown
    ''' already use this conversation partner.
    ''' </summary>
    Public Overloads Sub Display(ByVal userName As String, ByVal userDisplayName As String)

        _userName = userName
        _userDisplayName = userDisplayName
        Me.Show()

    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Clearing first keeps repeated language refreshes from duplicating entries; index 0 makes
    ''' Today the starting period.
    ''' </summary>
    Private Sub FillPeriod()

        With CType(Me.HistoryUICommandBar.Commands("Period").GetUIComboBox, UIComboBox)
            .ComboStyle = ComboStyle.DropDownList
            .Items.Clear()
            .Items.Add(Instances.Resources.GetText(15, "Common"), HistoryPeriod.Today)
            .Items.Add(Instances.Resources.GetText(16, "Common"), HistoryPeriod.Last48Hours)
            .Items.Add(Instances.Resources.GetText(17, "Common"), HistoryPeriod.Last7Days)
            .Items.Add(Instances.Resources.GetText(18, "Common"), HistoryPeriod.Last30Days)
            .Items.Add(Instances.Resources.GetText(19, "Common"), HistoryPeriod.All)
            .SelectedIndex = 0
        End With

    End Sub

#End Region

#Region " Grid Methods "

    ''' <summary>
    ''' Does nothing when no period is selected; otherwise the box is emptied and refilled from the
    ''' query.
    ''' </summary>
    Private Sub RefreshData()
        If Not CType(Period.Control, UIComboBox).SelectedItem Is Nothing Then
            History.Text = ""

            Dim UserName As String
            Dim DisplayName As String

            UserName = CType(Instances.Application.Security, LormeVio._CSecurity).CurrentUser.UserName
            DisplayName = CType(Instances.Application.Security, LormeVio._CSecurity).CurrentUser.DisplayName

            ' Doubling single quotes keeps a name such as O'Neil inside its SQL literal as
            ' O''Neil; rows with IsSystem 0 or null are kept, which leaves system messages out.
            Dim sSelect As String = "SELECT * FROM DynaUserMessages WHERE ((FromUserName='" & Replace(_userName, "'", "''") & "' AND ToUserName='" & Replace(UserName, "'", "''") & "') OR (ToUserName='" & Replace(_userName, "'", "''") & "' AND FromUserName='" & Replace(UserName, "'", "''") & "')) AND (IsSystem = 0 Or IsSystem IS NULL)"

            Dim dtStart As Date
            ' All matches no case, so no filter is added and dtStart keeps its default, which is
            ' why the All check below calls GetDataTable without the date argument.
            Select Case CType(CType(Period.Control, UIComboBox).SelectedItem.Value, HistoryPeriod)
                Case HistoryPeriod.Today
                    sSelect = sSelect & " AND SentDate >=@1"
                    ' Today starts at midnight, while the other periods count back from the
                    ' current time, so Last48Hours at 10:00 reaches back to 10:00 two days
                    ' earlier.
                    dtStart = Date.Today
                Case HistoryPeriod.Last48Hours
                    sSelect = sSelect & " AND SentDate >=@1"
                    dtStart = Date.Now.AddDays(-2)
                Case HistoryPeriod.Last7Days
                    sSelect = sSelect & " AND SentDate >=@1"
                    dtStart = Date.Now.AddDays(-7)
                Case HistoryPeriod.Last30Days
                    sSelect = sSelect & " AND SentDate >=@1"
                    dtStart = Date.Now.AddDays(-30)
            End Select
            ' Ordering by ID keeps rows in stored order, which the header grouping relies on
            ' because it compares each row only with the one before it.
            sSelect = sSelect & " ORDER BY ID"

            Dim value As DataTable
            If CType(CType(Period.Control, UIComboBox).SelectedItem.Value, HistoryPeriod) = HistoryPeriod.All Then
                value = Instances.Application.Database.GetDataTable(sSelect)
            Else
                value = Instances.Application.Database.GetDataTable(sSelect, Nothing, Nothing, dtStart)
            End If

            If Not value Is Nothing Then
                Dim row As DataRow
                Dim SenderName As String
                ' PrevSentDate starts at the minimum date, so the first row's gap is far above 120
                ' seconds and it always gets a header.
                Dim PrevMsgType As App.MessageType
                Dim CurrMsgType As App.MessageType
                Dim PrevSentDate As Date

                ' The two fonts are shared by all rows and stay undisposed: the text keeps using them.
                Dim boldFont As New System.Drawing.Font(Font, FontStyle.Bold), regularFont As New System.Drawing.Font(Font, FontStyle.Regular)
                For Each row In value.Rows
                    With History
                        ' Rows sent by the current user are marked ToUser and labelled with that
                        ' user's own display name; any other sender gets the partner's display
                        ' name.
                        If String.Compare(CStr(row("FromUserName")), UserName) = 0 Then
                            CurrMsgType = App.MessageType.ToUser
                            SenderName = DisplayName
                        Else
                            CurrMsgType = App.MessageType.FromUser
                            SenderName = _userDisplayName
                        End If

                        ' A header is written when the sender changes or at least 120 seconds
                        ' pass; same-sender messages at 10:00:00 and 10:01:59 (119 s) share one,
                        ' but one at 10:02:00 starts a new header. Partner headers are green, the
                        ' current user's orange.
                        If Not (CurrMsgType = PrevMsgType) Or (CDate(row("SentDate")) - PrevSentDate).TotalSeconds >= 120 Then
                            .SelectionFont = boldFont
                            If CurrMsgType = App.MessageType.FromUser Then
                                .SelectionColor = Color.Green
                            Else
                                .SelectionColor = Color.Orange
                            End If
                            ' Each SelectedText assignment inserts at the caret and moves it past
                            ' the inserted text, so after the earlier clear every piece is
                            ' appended in order with the selection font and colour current at that
                            ' moment.
                            .SelectedText = SenderName & " - " & CStr(row("SentDate"))
                            .SelectionFont = regularFont
                            .SelectionColor = Color.Black
                            .SelectedText = Environment.NewLine
                        End If
                        ' Resetting font and colour before every message body keeps header styling
                        ' from carrying into the message text.
                        .SelectionFont = regularFont
                        .SelectionColor = Color.Black
                        .SelectedText = CStr(row("Message"))
                        .SelectedText = Environment.NewLine
                        PrevMsgType = CurrMsgType
                        PrevSentDate = CDate(row("SentDate"))
                    End With
                Next
            End If
        End If
    End Sub

#End Region

#Region "Form Events"

#Region "Form Load/Closing/Closed"

    ''' <summary>
    ''' Changing the period reloads the history at once, so no separate refresh is needed.
    ''' </summary>
    Private Sub Period_ControlValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles Period.ControlValueChanged

        RefreshData()

    End Sub

#Region " Form Load/Unload "

    Private Sub ConversationHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setup form
        Instances.Application.Utils.InitializeForm(Me, "Common")
        ' The same settings key is used when the form closes, so size and position saved there are
        ' restored here next time.
        Instances.Application.Utils.RestoreWindowSettings(Me, "Messenger.ConversationHistory")

    End Sub

    Private Sub ConversationHistory_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        Instances.Application.Utils.SaveWindowSettings(Me, "Messenger.ConversationHistory")

    End Sub

    Private Sub ConversationHistory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

#End Region

#End Region

#Region "Commands"

    Private Sub RefreshCommand_Click(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles RefreshCommand.Click

        RefreshData()

    End Sub

    Private Sub PrintCommand_Click(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles PrintCommand.Click

    End Sub

#End Region

#Region "Grid Events"

#Region " Key Events"

    Private Sub HistoryGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

#End Region

#End Region

    Private Sub History_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles History.LinkClicked

        ' Errors from building or opening the link are ignored, so a click on a link that cannot
        ' be opened does nothing.
        On Error Resume Next
        Dim link As Uri = GetWebLink(e.LinkText)
        If Not link Is Nothing Then Process.Start(link.AbsoluteUri)

    End Sub

    Private Shared Function GetWebLink(ByVal linkText As String) As Uri

        Dim link As Uri = Nothing
        If Not Uri.TryCreate(linkText, UriKind.Absolute, link) Then
            If Not Uri.TryCreate("http://" & linkText, UriKind.Absolute, link) Then Return Nothing
        End If
        If link.Scheme = Uri.UriSchemeHttp OrElse link.Scheme = Uri.UriSchemeHttps OrElse _
           link.Scheme = Uri.UriSchemeFtp OrElse link.Scheme = Uri.UriSchemeMailto Then
            Return link
        End If
        Return Nothing

    End Function

    Private Sub History_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles History.KeyPress

        ' Marking every key press handled blocks typed characters, keeping the history unchanged
        ' while selection and KeyDown shortcuts still work.
        e.Handled = True

    End Sub

    Private Sub History_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles History.KeyDown

        ' Ctrl+A is handled explicitly so select-all works in the history box.
        If e.Control = True AndAlso e.KeyCode = Keys.A Then History.SelectAll()

    End Sub

    Private Sub History_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History.MouseUp

        If e.Button = MouseButtons.Right Then
            ' The menu is filled on the first right-click only; the keys "copy" and "selectall"
            ' must match the cases below.
            If HistoryContextMenu.Commands.Count = 0 Then 'Fill Menu
                HistoryContextMenu.AddCommand(Instances.Resources.GetText(8, "Common"), "copy")
                HistoryContextMenu.Commands.AddSeparator()
                HistoryContextMenu.AddCommand(Instances.Resources.GetText(5, "Common"), "selectall")
            End If
            Dim cmd As UICommand = HistoryContextMenu.Show
            If Not cmd Is Nothing Then
                Select Case cmd.Key
                    Case "copy" : History.Copy()
                    Case "selectall" : History.SelectAll()
                End Select
            End If
        End If

    End Sub

    Private Sub SaveCommand_Click(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles SaveCommand.Click

        SaveFile.Title = Instances.Resources.GetText(330, "Common")
        If SaveFile.ShowDialog = DialogResult.OK Then
            ' UnicodePlainText writes the text only, so the header colours and bold font are not
            ' saved.
            History.SaveFile(SaveFile.FileName, RichTextBoxStreamType.UnicodePlainText)
        End If

    End Sub

    ''' <summary>
    ''' Runs when the language changes: the period combo is refilled with texts in the new language,
    ''' and the partner's display name is passed as the first format argument of the caption text.
    ''' </summary>
    Private Sub ConversationHistory_RefreshLanguageEvent(ByVal onLanguageChange As Boolean) Handles MyBase.RefreshLanguageEvent

        ' Fill required comboboxes
        Me.FillPeriod()

        ' Set Conversation Name
        Text = String.Format(CultureInfo.CurrentCulture, Instances.Resources.GetText(14, "Common"), _userDisplayName)

    End Sub

#End Region

End Class
