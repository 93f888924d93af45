' Runs find, replace, replace-all and mark-all on the editor's document, using a
' FindReplaceOptions object that the caller supplies. The constructor copies those options into
' the controls. Each action button first writes the controls back into the same object through
' UpdateFindReplaceOptions and then calls the document's FindReplace with it. Progress goes to the
' owning ScriptEditor's status message, and results go to message boxes shown by ShowMessage.
' Labels and messages are looked up by ID in the owner's resources through Languages.
Imports ActiproSoftware.SyntaxEditor

Public Class FindReplaceForm
    ''' <summary>
    ''' Resource IDs of the messages this dialog shows, read through GetText.
    ''' </summary>
    Const LNG_FIND_REACH_START_POINT As Integer = 309
    Const LNG_SEARCH_TEXT_NOT_FOUND As Integer = 310
    Const LNG_OCCURENCE_REPLACED As Integer = 311

    Private m_editor As ActiproSoftware.SyntaxEditor.SyntaxEditor
    ''' <summary>
    ''' The caller's object is changed in place by UpdateFindReplaceOptions, so later searches reuse
    ''' the last values entered here.
    ''' </summary>
    Private m_options As ActiproSoftware.SyntaxEditor.FindReplaceOptions
    Private m_ownerForm As ScriptEditor

    Public Sub New(ByVal ownerForm As ScriptEditor, ByVal editor As ActiproSoftware.SyntaxEditor.SyntaxEditor, ByVal options As ActiproSoftware.SyntaxEditor.FindReplaceOptions)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_ownerForm = ownerForm
        m_editor = editor
        m_options = options
        ' Making the editor the owner keeps this dialog above it and minimises it together with
        ' the editor.
        Me.Owner = ownerForm

        ' Translate reads m_ownerForm.Resources, so it has to run after m_ownerForm is assigned.
        Translate()

        ownerForm.SetStatusMessage(ownerForm.GetText(ScriptEditor.LNG_READY))

        searchTypeDropDownList.SelectedIndex = 0

        ' If the text differs, setting it raises findTextBox_TextChanged, which enables or
        ' disables the action buttons for the initial find text.
        findTextBox.Text = options.FindText
        replaceTextBox.Text = options.ReplaceText
        matchCaseCheckBox.Checked = options.MatchCase
        matchWholeWordCheckBox.Checked = options.MatchWholeWord
        searchUpCheckBox.Checked = options.SearchUp
        ' Only RegularExpressions checks the box; any other search type leaves it unchecked and is
        ' written back as Normal.
        searchTypeCheckBox.Checked = (options.SearchType = FindReplaceSearchType.RegularExpressions)
    End Sub

    Private Function GetText(ByVal ID As Integer) As String
        Dim l As New Actions.Editors.Languages

        ' Each call builds a new Languages and passes no placeholder values, so any {n} in the
        ' text stays as it is.
        GetText = l.GetText(ID, m_ownerForm.Resources)
    End Function

    Private Sub Translate()
        ' Without resources the texts set in the designer stay unchanged.
        If Not m_ownerForm.Resources Is Nothing Then
            Dim l As New Actions.Editors.Languages
            Me.Text = l.GetText(316, m_ownerForm.Resources)
            Me.lblFindWhat.Text = l.GetText(317, m_ownerForm.Resources)
            Me.lblReplaceWith.Text = l.GetText(318, m_ownerForm.Resources)

            Me.matchCaseCheckBox.Text = l.GetText(319, m_ownerForm.Resources)
            Me.matchWholeWordCheckBox.Text = l.GetText(320, m_ownerForm.Resources)
            Me.searchUpCheckBox.Text = l.GetText(321, m_ownerForm.Resources)
            Me.markWithCheckBox.Text = l.GetText(322, m_ownerForm.Resources)

            Me.findButton.Text = l.GetText(323, m_ownerForm.Resources)
            Me.replaceButton.Text = l.GetText(324, m_ownerForm.Resources)
            Me.replaceAllButton.Text = l.GetText(325, m_ownerForm.Resources)
            Me.markAllButton.Text = l.GetText(326, m_ownerForm.Resources)
            Me.closeButton.Text = l.GetText(327, m_ownerForm.Resources)
        End If
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' Puts the owner's status back to ready so a search or replace message does not outlast
        ' the dialog.
        m_ownerForm.SetStatusMessage(m_ownerForm.GetText(ScriptEditor.LNG_READY))
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Shows a message over the dialog. Under Mono the message box's modal loop ends by clearing the internal
    ''' context of the modal editor, the last form that it enables again, and Mono then gives the activation back to
    ''' the editor each time a form with the same context is activated: this dialog, which has none, could no longer
    ''' take the keyboard, and what is typed in it would go into the script. The editor's context is put back.
    ''' </summary>
    Private Sub ShowMessage(ByVal text As String)
        Dim context As Reflection.FieldInfo = GetType(Form).GetField("context", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim editorContext As Object = If(context Is Nothing, Nothing, context.GetValue(m_ownerForm))
        MessageBox.Show(Me, text, m_ownerForm.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        If context IsNot Nothing Then context.SetValue(m_ownerForm, editorContext)
    End Sub

    Private Sub closeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closeButton.Click
        Me.Close()
    End Sub

    Private Sub findButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles findButton.Click
        UpdateFindReplaceOptions()

        Dim resultSet As ActiproSoftware.SyntaxEditor.FindReplaceResultSet

        ' For example, searching for foo shows the search text followed by "foo" in quotes.
        m_ownerForm.SetStatusMessage(GetText(ScriptEditor.LNG_SEARCH) & " """ & m_options.FindText & """")

        'find text
        resultSet = m_editor.Document.FindReplace.Find(m_options)
        ' The two flags are checked separately: wrapping past the end only updates the status,
        ' while coming back to the start also shows a message.
        If resultSet.PastEndOfDocument Then
            m_ownerForm.SetStatusMessage(GetText(ScriptEditor.LNG_PAST_END_OF_DOC))
        End If
        If resultSet.PastSearchStartOffset Then
            ' When the search has come round to its starting point, this message is shown in place
            ' of the not-found one, whatever Count is.
            ShowMessage(GetText(LNG_FIND_REACH_START_POINT))
        ElseIf resultSet.Count = 0 Then
            ShowMessage(GetText(LNG_SEARCH_TEXT_NOT_FOUND))
        End If
    End Sub

    ' updates the state of the buttons based on whether or not you can find/replace
    Private Sub findTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles findTextBox.TextChanged
        ' Every action needs a non-empty find text, so all four buttons follow this one condition.
        findButton.Enabled = (findTextBox.Text.Length > 0)
        replaceButton.Enabled = findButton.Enabled
        replaceAllButton.Enabled = findButton.Enabled
        markAllButton.Enabled = findButton.Enabled
    End Sub

    Private Sub markAllButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles markAllButton.Click
        UpdateFindReplaceOptions()

        ' mark all
        Dim resultSet As ActiproSoftware.SyntaxEditor.FindReplaceResultSet
        ' When checked, MarkAll uses its default indicator; when unchecked, it passes
        ' GrammarErrorIndicator as the indicator type.
        If markWithCheckBox.Checked Then
            resultSet = m_editor.Document.FindReplace.MarkAll(m_options)
        Else
            resultSet = m_editor.Document.FindReplace.MarkAll(m_options, GetType(ActiproSoftware.SyntaxEditor.GrammarErrorIndicator))
        End If

        If resultSet.Count = 0 Then
            ShowMessage(GetText(LNG_SEARCH_TEXT_NOT_FOUND))
        End If
    End Sub

    Private Sub replaceButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles replaceButton.Click
        UpdateFindReplaceOptions()

        Dim resultSet As ActiproSoftware.SyntaxEditor.FindReplaceResultSet

        ' For example, replacing a with b shows the replace text, then "a", then the with text,
        ' then "b".
        m_ownerForm.SetStatusMessage(GetText(ScriptEditor.LNG_REPLACE) & " """ & m_options.FindText & """, " & GetText(ScriptEditor.LNG_WITH) & " """ & m_options.ReplaceText & """")

        'find and replace
        resultSet = m_editor.Document.FindReplace.Replace(m_options)
        ' Unlike findButton_Click, there is no start-point message here; only an empty result is
        ' reported in a box.
        If resultSet.PastEndOfDocument Then
            m_ownerForm.SetStatusMessage(GetText(ScriptEditor.LNG_PAST_END_OF_DOC))
        End If

        If resultSet.Count = 0 Then
            ShowMessage(GetText(LNG_SEARCH_TEXT_NOT_FOUND))
        End If
    End Sub

    Private Sub replaceAllButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles replaceAllButton.Click
        ' replace all
        UpdateFindReplaceOptions()

        ' The result set's Count is used as the number of replacements made.
        Dim resultSet As FindReplaceResultSet = m_editor.Document.FindReplace.ReplaceAll(m_options)

        If resultSet.Count = 0 Then
            ShowMessage(GetText(LNG_SEARCH_TEXT_NOT_FOUND))
        Else
            ' For example, 4 replacements show "4 " followed by the occurrence-replaced text.
            ShowMessage(resultSet.Count.ToString & " " & GetText(LNG_OCCURENCE_REPLACED))
        End If
    End Sub

    Private Sub searchTypeCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles searchTypeCheckBox.CheckedChanged
        ' The search type list can be used only while regular expressions are selected.
        searchTypeDropDownList.Enabled = searchTypeCheckBox.Checked
    End Sub


    ' update the find and replace options based on the dialog
    Private Sub UpdateFindReplaceOptions()
        ' Every action handler calls this first, so each operation uses the values currently in
        ' the dialog and not those present when it opened.
        m_options.FindText = findTextBox.Text
        m_options.ReplaceText = replaceTextBox.Text
        m_options.MatchCase = matchCaseCheckBox.Checked
        m_options.MatchWholeWord = matchWholeWordCheckBox.Checked
        m_options.SearchUp = searchUpCheckBox.Checked
        If searchTypeCheckBox.Checked Then
            m_options.SearchType = ActiproSoftware.SyntaxEditor.FindReplaceSearchType.RegularExpressions
        Else
            m_options.SearchType = ActiproSoftware.SyntaxEditor.FindReplaceSearchType.Normal
        End If
    End Sub
End Class
