' Modal dialog that lists a fixed set of chart events and lets the user attach actions to each.
' Display works on the collection returned by Clone, and hands it back through the ByRef argument
' only after OK. The Load handler fills the list, and a double-click or Enter sends the selected
' row to EditSelectedEvent. That method opens the shared events editor, then adds, updates or
' removes the entry in the working collection. Each confirmed edit sets a dirty flag, which the
' Closing handler checks so that closing without saving asks for confirmation.
Imports RalleRix
Imports Tordezo.Foundation

Public Class EventsListEditor
    Inherits Tordezo.Core.TranslatableForm

    Private Const ColEvent As Integer = 0
    Private Const ColActions As Integer = 1
    ''' <summary>
    ''' Set only by the OK button, and decides whether Display writes the working collection back.
    ''' </summary>
    Private _saved As Boolean
    ''' <summary>
    ''' Set after any confirmed edit; while _saved is false it triggers the close prompt.
    ''' </summary>
    Private _isDirty As Boolean
    ''' <summary>
    ''' Working collection, keyed by CStr of each ChartEvent value.
    ''' </summary>
    Private _events As CEvents

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <CLSCompliant(False)> _
    Public Function Display(ByRef events As CEvents) As Boolean

        If events Is Nothing Then
            _events = New CEvents
        Else
            _events = events.Clone()
        End If
        ' ShowDialog blocks until the form closes, so _saved is final when it is read below.
        Me.ShowDialog()
        Me.Dispose()
        ' Without OK, the caller's reference is left unchanged and the function ends without a
        ' Return, which yields False.
        If _saved Then
            events = _events
            Return _saved
        End If

    End Function
    Private Sub LoadEventsList()
        Call Me.AddEvent(ChartEvent.OnValueChanged)
        Call Me.AddEvent(ChartEvent.OnLimitChanged)
        Call Me.AddEvent(ChartEvent.OnFalling)
        Call Me.AddEvent(ChartEvent.OnRising)
        ' Selecting the first row lets Enter or double-click edit at once, since EditSelectedEvent
        ' needs exactly one selected item.
        Me.EventsList.Items(0).Selected = True
        Call Me.AutoSizeCol()
    End Sub
    Private Sub AddEvent(ByVal chartEvent As ChartEvent)
        Dim item As ListViewItem

            item = Me.EventsList.Items.Add(ChartUtils.GetChartEventDescription(chartEvent))
            Dim oEvent As CEvent = _events(CStr(chartEvent))
            ' The second column shows (Actions) only for an event that is stored and has at least
            ' one action.
            If oEvent Is Nothing Then
                item.SubItems.Add("")
            Else
                If oEvent.Actions.Count = 0 Then
                    item.SubItems.Add("")
                Else
                    item.SubItems.Add("(Actions)")
                End If
            End If
            ' The tag keeps the enum value so that edits can rebuild the collection key.
            item.Tag = chartEvent
        item = Nothing
    End Sub
    Private Sub AutoSizeCol()
        With Me.EventsList
            ' Width -2 makes the ListView size the column to its header, or, for the last column,
            ' fill the remaining width.
            Me.EventsList.Columns(ColActions).Width = -2
        End With
    End Sub
    Private Sub EditSelectedEvent()
        Dim event1 As ChartEvent
        Dim utils As BrimeNia.CUtils
        Dim oEvent As CEvent
        Dim bIsNewEvent As Boolean
        Dim ok As Boolean

        If Me.EventsList.SelectedItems.Count <> 1 Then Exit Sub
            event1 = Me.EventsList.SelectedItems(0).Tag
            oEvent = _events(CStr(event1))
            If oEvent Is Nothing Then
                oEvent = New CEvent
                bIsNewEvent = True
            End If
            ' The editor sees the translated row text as the name; afterwards the name is reset to
            ' the key so that lookups and Remove still match.
            oEvent.Name = Me.EventsList.SelectedItems(0).Text

            ' FIX: 06-Feb-2007
            Me.EventsList.Enabled = False
            Me.EventsList.Enabled = True

            utils = New BrimeNia.CUtils
            ok = utils.ShowEventsEditor(oEvent, ChartUtils.GetEventParameters("", 0, 0, 0, LimitLevel.None))
            oEvent.Name = CStr(event1)
            ' Example: a new event saved with two actions is added, and an existing one emptied of
            ' actions is removed. A new one left without actions is never stored.
            If ok Then
                If oEvent.Actions.Count = 0 Then
                    If Not bIsNewEvent Then Me._events.Remove(CStr(event1))
                    Me.EventsList.SelectedItems(0).SubItems(ColActions).Text = ""
                Else
                    If bIsNewEvent Then Me._events.Add(oEvent)
                    Me.EventsList.SelectedItems(0).SubItems(ColActions).Text = "(Actions)"
                End If
                Me._isDirty = True
            End If

    End Sub
    Private Sub EventsList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Instances.Application.Utils.InitializeForm(Me, "Common")
        Instances.Application.Utils.RestoreWindowSettings(Me, "Dashboard\Events List")
        Me.EventsList.Columns(ColEvent).Text = Instances.Resources.GetText(Lang.[Event], "Common")
        Me.EventsList.Columns(ColActions).Text = Instances.Resources.GetText(Lang.Actions, "Common")
        Call Me.LoadEventsList()
    End Sub

    Private Sub EventsList_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Instances.Application.Utils.SaveWindowSettings(Me, "Dashboard\Events List")
    End Sub

    Private Sub EventsList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EventsList.DoubleClick
        Me.EditSelectedEvent()
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            If Me.EventsList.Focused Then
                Me.EditSelectedEvent()
            Else
                MyBase.ProcessDialogKey(keyData)
            End If
        Else
            MyBase.ProcessDialogKey(keyData)
        End If
        ' True is returned for every key, so the base result is ignored and the key always counts
        ' as handled.
        Return True
    End Function

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me._saved = True
        Me.Close()
    End Sub

    Private Sub EventsListEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' A No answer cancels the close and keeps the dialog open with its edits.
        If Me._isDirty And Not Me._saved Then
            If MessageBox.Show(Instances.Resources.GetText(573, "Common"), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
End Class
