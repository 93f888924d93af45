' Provides a dialog for editing a set of away messages, any one of which can be marked as the
' default. The list view is the working copy, and each item holds its AwayMessage in Tag. Toolbar
' commands and keyboard shortcuts call helpers that create an item, edit it, delete it or toggle
' the default on the selected item. Label edits and default toggles change the tagged message
' objects directly. Only OK rebuilds the collection from the list items and saves it for the
' current user.
Imports Tordezo.Foundation

Public Class AwayMessagesEditor
    Private _messages As AwayMessages

    ''' <summary>
    ''' Image indexes in the list view's image list, used to show whether a message is the default.
    ''' </summary>
    Private Const IMAGE_AWAY_MESSAGE As Integer = 0
    Private Const IMAGE_DEFAULT_MESSAGE As Integer = 1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        _messages = New AwayMessages
    End Sub

    ''' <summary>
    ''' The editor works on this instance directly, so each list item's Tag refers to the same
    ''' message object the caller holds.
    ''' </summary>
    Public Sub New(ByVal messages As AwayMessages)
        MyBase.New()
        InitializeComponent()
        _messages = messages
    End Sub

    Private Sub AwayMessagesEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Foundation.Instances.Application.Utils.InitializeForm(Me, "Common")

        NewToolbarCommand.Image = Graphics.[New]
        EditToolbarCommand.Image = Graphics.Edit
        DeleteToolbarCommand.Image = Graphics.Delete
        DefaultToolbarCommand.Image = Graphics.Star

        FillMessages()
    End Sub

    Private Sub FillMessages()
        MessagesListView.Items.Clear()
        Dim m As AwayMessage
        For Each m In _messages.Messages
            AddMessageItem(m)
        Next
    End Sub

    ''' <summary>
    ''' Clears the collection and refills it in the list's display order, so new items, deletions
    ''' and any reordering only reach the collection here.
    ''' </summary>
    Private Sub SaveMessages()
        _messages.Messages.Clear()
        Dim item As ListViewItem
        For Each item In MessagesListView.Items
            _messages.Messages.AddLast(CType(item.Tag, AwayMessage))
        Next
        ' Saves under the GUID of the current user, taken from the application's security object
        ' through the two casts.
        _messages.Save(CType(CType(Foundation.Instances.Application.Security, LormeVio._CSecurity).CurrentUser, RalleRix._CUser).GUID)
    End Sub

    Private Function AddMessageItem(ByVal m As AwayMessage) As ListViewItem
        Dim item As ListViewItem = MessagesListView.Items.Add(m.Message)
        If m.IsDefault Then
            item.ImageIndex = IMAGE_DEFAULT_MESSAGE
        Else
            item.ImageIndex = IMAGE_AWAY_MESSAGE
        End If
        item.Tag = m
        Return item
    End Function

    Private Sub CreateMessage()
        ' Seeds the message with resource text 551 and opens in-place editing at once. If the user
        ' cancels the edit, the item keeps that text.
        Dim i As ListViewItem = AddMessageItem(New AwayMessage(Foundation.Instances.Resources.GetText(551, "Common")))
        i.BeginEdit()
    End Sub

    Private Sub EditMessage()
        If MessagesListView.SelectedItems.Count > 0 Then
            MessagesListView.SelectedItems(0).BeginEdit()
        End If
    End Sub

    Private Sub DeleteMessage()
        If MessagesListView.SelectedItems.Count > 0 Then
            MessagesListView.Items.Remove(MessagesListView.SelectedItems(0))
        End If
    End Sub

    ''' <summary>
    ''' Toggles the default and keeps at most one message marked. For example, if A is the default
    ''' and B is selected, A is cleared and B is set. If the selected item is already the default,
    ''' it is cleared and no message is left as the default.
    ''' </summary>
    Private Sub SetDefault()
        If MessagesListView.SelectedItems.Count > 0 Then
            Dim item As ListViewItem = MessagesListView.SelectedItems(0)
            Dim m As AwayMessage = CType(item.Tag, AwayMessage)
            If m.IsDefault Then
                m.IsDefault = False
                item.ImageIndex = IMAGE_AWAY_MESSAGE
            Else
                Dim otherItem As ListViewItem
                For Each otherItem In MessagesListView.Items
                    Dim otherMessage As AwayMessage = CType(otherItem.Tag, AwayMessage)
                    If otherMessage.IsDefault Then
                        otherMessage.IsDefault = False
                        otherItem.ImageIndex = IMAGE_AWAY_MESSAGE
                    End If
                Next
                m.IsDefault = True
                item.ImageIndex = IMAGE_DEFAULT_MESSAGE
            End If
        End If
    End Sub

    Private Sub EditorToolbar_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles EditorToolbar.CommandClick
        Select Case e.Command.Key
            Case "New"
                CreateMessage()

            Case "Edit"
                EditMessage()

            Case "Delete"
                DeleteMessage()

            Case "Default"
                SetDefault()
        End Select
    End Sub

    Private Sub AwayMessagesEditor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Sizes the single column to its header again on every resize.
        MessagesListView.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    Private Sub OKUIButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKUIButton.Click
        SaveMessages()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MessagesListView_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles MessagesListView.AfterLabelEdit
        ' The label is Nothing when the text was left unchanged, so the stored message only
        ' changes on a real edit.
        If Not e.CancelEdit AndAlso e.Label IsNot Nothing Then
            Dim message As AwayMessage = CType(MessagesListView.Items(e.Item).Tag, AwayMessage)
            message.Message = e.Label
        End If
    End Sub

    Private Sub MessagesListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MessagesListView.KeyDown
        ' Shift or Alt blocks every shortcut. F2 works with or without Ctrl, Delete works only
        ' without Ctrl, and N and D need Ctrl.
        If Not (e.Shift Or e.Alt) Then
            Select Case e.KeyCode
                Case Keys.F2
                    EditMessage()

                Case Keys.Delete
                    If Not e.Control Then
                        DeleteMessage()
                    End If

                Case Keys.N
                    If e.Control Then
                        CreateMessage()
                    End If

                Case Keys.D
                    If e.Control Then
                        SetDefault()
                    End If
            End Select
        End If
    End Sub
End Class
