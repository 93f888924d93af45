' Connects find, replace and filter controls on dialogs to the current EntryList, and provides a
' standalone string replace. The constructor subscribes to TranslatorMain's NewEntryList event so
' that _entries follows the active list. The registration methods attach handlers to controls, and
' some of them also keep weak references to those controls. The handlers store the pattern,
' comparison mode and input source in fields and then call into _entries. Find and replace
' histories are shared across instances, so a combo box on a newly opened dialog starts out filled
' with earlier patterns. StringHelper.Replace scans for a pattern and builds the result in a
' preallocated char buffer.
Imports Tordezo.Foundation
Namespace Tordezo.Translator
  Public Class SearchHelper
    ' ############ Properties #################################
#Region "Properties"

#End Region

    'Instance Properties
#Region "Instance Properties"
    ''' <summary>
    ''' Follows the Text of whichever find or filter combo box was registered last, through
    ''' HandleFindTextChanged.
    ''' </summary>
    Private _findPattern As String
    Private _replacePattern As String

    Private _entries As EntryList
    Private _inputSource As SearchInputSource

    Private _matchWholeWord As Boolean

    ''' <summary>
    ''' Ignore-case is the default, so a freshly registered match-case box starts unchecked.
    ''' </summary>
    Private _stringComp As StringComparison = StringComparison.InvariantCultureIgnoreCase

    ''' <summary>
    ''' Weak references let dialog controls be collected after their dialog closes, without this
    ''' helper keeping them alive.
    ''' </summary>
    Private _weakRefNextButton As WeakReference
    Private _weakRefPreviousButton As WeakReference

    Private _weakRefFindComboBox As WeakReference
    Private _weakRefReplaceComboBox As WeakReference

#End Region
    ' ############ Methods #######################################
#Region "Methods"
    ''' <summary>
    ''' Adds every stored pattern to the combo box and shows the most recent one, which is the last
    ''' item added to the list.
    ''' </summary>
    Private Shared Sub FillFindComboBox(ByVal findComboBox As ComboBox)
      If _history.Count > 0 Then
        findComboBox.Items.AddRange(_history.ToArray())
        findComboBox.Text = _history(_history.Count - 1)
      End If
    End Sub

    Private Shared Sub FillReplaceComboBox(ByVal replaceComboBox As ComboBox)
      If _historyReplace.Count > 0 Then
        replaceComboBox.Items.AddRange(_historyReplace.ToArray())
        replaceComboBox.Text = _historyReplace(_historyReplace.Count - 1)
      End If
    End Sub

    ''' <summary>
    ''' Decides whether searches and filters look at the source section or the translation section
    ''' of each entry.
    ''' </summary>
    Public Property InputSource() As SearchInputSource
      Get
        Return _inputSource
      End Get
      Set(ByVal value As SearchInputSource)
        _inputSource = value
      End Set
    End Property


    ''' <summary>
    ''' Each call creates a new dialog and hands it this helper, so the dialog picks up the current
    ''' patterns and options.
    ''' </summary>
    Public Sub ShowFindReplaceForm()
      Dim dlg As New FindReplace()
      dlg.Display(Me)
    End Sub

    Public Sub ShowFilterForm()
      Dim dlg As New Filter()
      dlg.Display(Me)
    End Sub

#End Region

#Region "Constructor"
    ''' <summary>
    ''' _entries stays Nothing until the first NewEntryList event, and every search or replace
    ''' handler dereferences it.
    ''' </summary>
    Public Sub New(ByVal main As TranslatorMain)
      SetHandlerNewEntryList(main)
    End Sub
#End Region

    ' ############ Event handler ###############################
#Region "Event handler"
    ''' <summary>
    ''' Empty patterns and duplicates are skipped, so the shared history holds each pattern at most
    ''' once, kept in the order it was first used.
    ''' </summary>
    Private Sub RefreshFindHistory()
      If String.IsNullOrEmpty(_findPattern) OrElse _history.Contains(_findPattern) Then Return
      _history.Add(_findPattern)

      ' The live combo box also gets the item, so it can be picked without reopening the dialog,
      ' and nothing happens if the control was collected.
      Dim comboBox As ComboBox = Me.FindComboBox
      If comboBox Is Nothing Then Return
      comboBox.Items.Add(_findPattern)
    End Sub

    ''' <summary>
    ''' Does the same job as RefreshFindHistory, but for replacement patterns.
    ''' </summary>
    Private Sub RefreshRefreshHistory()
      If String.IsNullOrEmpty(_replacePattern) OrElse _historyReplace.Contains(_replacePattern) Then Return
      _historyReplace.Add(_replacePattern)

      Dim comboBox As ComboBox = Me.ReplaceComboBox
      If comboBox Is Nothing Then Return
      comboBox.Items.Add(_replacePattern)
    End Sub

    ''' <summary>
    ''' Hides Next and Previous after a search with no hit and shows them again after a hit,
    ''' skipping any button that was never registered or has been collected.
    ''' </summary>
    Private Sub UpdateButtonVisibility(ByVal hidden As Boolean)
      Dim btn1 As Button = Me.NextButton
      If btn1 IsNot Nothing Then
        btn1.Visible = Not hidden
      End If

      Dim btn2 As Button = Me.PreviousButton
      If btn2 IsNot Nothing Then
        btn2.Visible = Not hidden
      End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when no button was registered, when it has been collected, or when the
    ''' target is not a Button.
    ''' </summary>
    Private Property NextButton() As Button
      Get
        If _weakRefNextButton Is Nothing Then Return Nothing

        Dim target As Object = _weakRefNextButton.Target
        If target Is Nothing OrElse Not TypeOf (target) Is Button Then Return Nothing

        Return CType(target, Button)
      End Get
      Set(ByVal value As Button)
        _weakRefNextButton = New WeakReference(value)
      End Set
    End Property

    Private Property PreviousButton() As Button
      Get
        If _weakRefPreviousButton Is Nothing Then Return Nothing

        Dim target As Object = _weakRefPreviousButton.Target
        If target Is Nothing OrElse Not TypeOf (target) Is Button Then Return Nothing

        Return CType(target, Button)
      End Get
      Set(ByVal value As Button)
        _weakRefPreviousButton = New WeakReference(value)
      End Set
    End Property

    ''' <summary>
    ''' Both the find and the filter registration write to the same weak reference, so the box
    ''' registered most recently receives history additions.
    ''' </summary>
    Private Property FindComboBox() As ComboBox
      Get
        If _weakRefFindComboBox Is Nothing Then Return Nothing

        Dim target As Object = _weakRefFindComboBox.Target
        If target Is Nothing OrElse Not TypeOf (target) Is ComboBox Then Return Nothing

        Return CType(target, ComboBox)
      End Get
      Set(ByVal value As ComboBox)
        _weakRefFindComboBox = New WeakReference(value)
      End Set
    End Property

    Private Property ReplaceComboBox() As ComboBox
      Get
        If _weakRefReplaceComboBox Is Nothing Then Return Nothing

        Dim target As Object = _weakRefReplaceComboBox.Target
        If target Is Nothing OrElse Not TypeOf (target) Is ComboBox Then Return Nothing

        Return CType(target, ComboBox)
      End Get
      Set(ByVal value As ComboBox)
        _weakRefReplaceComboBox = New WeakReference(value)
      End Set
    End Property

    ' public internal event handler registration
#Region "Registration"
    ''' <summary>
    ''' Binds the given key to the same find-next handler that the buttons use.
    ''' </summary>
    Friend Sub SetShortcutKey(ByVal key As String, ByVal helper As Translator.Utils.ShortcutKeyHelper)
      helper.Add(key, AddressOf HandleFindNextButtonClick)
    End Sub

    Public Sub SetHandlerNewEntryList(ByVal eventSender As TranslatorMain)
      AddHandler eventSender.NewEntryList, New TranslatorMain.NewEntryListEventHandler(AddressOf Me.HandleNewEntryList)
    End Sub


    Public Sub SetHandlerFindTextButton(ByVal eventSender As Button)
      AddHandler eventSender.Click, AddressOf HandleFindNextButtonClick
    End Sub

    Public Sub SetHandlerFindNextButton(ByVal eventSender As Button)
      ' The button is kept weakly so that UpdateButtonVisibility can hide it after a failed
      ' search.
      _weakRefNextButton = New WeakReference(eventSender)
      AddHandler eventSender.Click, AddressOf HandleFindNextButtonClick
    End Sub

    Public Sub SetHandlerFindPreviousButton(ByVal eventSender As Button)
      _weakRefPreviousButton = New WeakReference(eventSender)
      AddHandler eventSender.Click, AddressOf HandleFindPreviousButtonClick
    End Sub


    Public Sub SetHandlerReplaceButton(ByVal eventSender As Button)
      AddHandler eventSender.Click, AddressOf HandleReplaceButtonClick
    End Sub
    Public Sub SetHandlerReplaceAllButton(ByVal eventSender As Button)
      AddHandler eventSender.Click, AddressOf HandleReplaceAllButtonClick
    End Sub

    Public Sub SetHandlerFindTextComboBox(ByVal eventSender As ComboBox)
      _weakRefFindComboBox = New WeakReference(eventSender)
      ' Filling comes before reading Text, so the pattern starts as the latest history entry, and
      ' the handlers are attached afterwards.
      FillFindComboBox(eventSender)
      _findPattern = eventSender.Text
      ' Enter in this box runs find-next, while the filter variant below binds Enter to applying
      ' the filter.
      AddHandler eventSender.TextChanged, AddressOf HandleFindTextChanged
      AddHandler eventSender.KeyDown, AddressOf HandleFindTextKeyDown
    End Sub

    Public Sub SetHandlerFilterTextComboBox(ByVal eventSender As ComboBox)
      _weakRefFindComboBox = New WeakReference(eventSender)
      FillFindComboBox(eventSender)
      _findPattern = eventSender.Text
      AddHandler eventSender.TextChanged, AddressOf HandleFindTextChanged
      AddHandler eventSender.KeyDown, AddressOf HandleFilterTextKeyDown
    End Sub
    Public Sub SetHandlerApplyFilterButton(ByVal eventSender As Button)
      AddHandler eventSender.Click, AddressOf HandleApplyFilterClick
    End Sub

    Public Sub SetHandlerDisposeFilterButton(ByVal eventSender As Button)
      AddHandler eventSender.Click, AddressOf HandleDisposeFilterClick
    End Sub

    Public Sub SetHandlerReplaceTextComboBox(ByVal eventSender As ComboBox)
      _weakRefReplaceComboBox = New WeakReference(eventSender)
      FillReplaceComboBox(eventSender)
      _replacePattern = eventSender.Text
      AddHandler eventSender.TextChanged, AddressOf HandleReplaceTextChanged
    End Sub

    Public Sub SetHandlerMatchCaseCheckBox(ByVal eventSender As CheckBox)
      ' Checked is derived from the comparison mode, so the box reflects the state kept by this
      ' helper.
      eventSender.Checked = (_stringComp = StringComparison.InvariantCulture)
      AddHandler eventSender.Click, AddressOf HandleMatchCaseCheckBoxCheckedChanged
    End Sub

    Public Sub SetHandlerMatchWholeWordCheckBox(ByVal eventSender As CheckBox)
      eventSender.Checked = _matchWholeWord
      AddHandler eventSender.Click, AddressOf HandleMatchWholeWordCheckBoxCheckedChanged
    End Sub

    Public Sub SetHandlerSourceRadioButton(ByVal eventSender As RadioButton)
      ' Only the button that matches the current source is checked, and the other radio button is
      ' left as it is.
      If (_inputSource = SearchInputSource.SearchInSourceSection) Then eventSender.Checked = True
      AddHandler eventSender.Click, AddressOf HandleSourceRadioButtonClick
    End Sub
    Public Sub SetHandlerTranslationRadioButton(ByVal eventSender As RadioButton)
      If (_inputSource = SearchInputSource.SearchInTranslationSection) Then eventSender.Checked = True
      AddHandler eventSender.Click, AddressOf HandleTranslationRadioButtonClick
    End Sub
#End Region


    ' private event implementation

    'EventHandler
#Region "Handle Events"
    ''' <summary>
    ''' Shared lists make the history outlive individual dialogs and helpers.
    ''' </summary>
    Private Shared _history As New List(Of String)()
    Private Shared _historyReplace As New List(Of String)()

    'EventHandler
    Private Sub HandleNewEntryList(ByVal entries As EntryList)
      _entries = entries
    End Sub

    Private Sub HandleFindNextButtonClick(ByVal sender As Object, ByVal e As EventArgs)
      RefreshFindHistory()

      ' Searches forward from the entry after the current one through the last entry. For example,
      ' with Index 3 and Count 10 it scans entries 4 to 9, so there is no wrap to the start.
      If _entries.FindNextText(_inputSource, _findPattern, _entries.Index + 1, _entries.Count - 1, _stringComp, False) Then
        UpdateButtonVisibility(False)
        Return
      End If

      UpdateButtonVisibility(True)
      Instances.Application.ShowMessage(String.Format(Lang.GetText(Lang.NoResourceContainsText), _findPattern), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub HandleFindPreviousButtonClick(ByVal sender As Object, ByVal e As EventArgs)
      RefreshFindHistory()

      ' Searches backward from the entry before the current one. At Index 0 the start is clamped
      ' to 0, so only entry 0 itself is checked.
      Dim index As Integer = _entries.Index - 1
      If index < 0 Then index = 0

      If _entries.FindPreviousText(_inputSource, _findPattern, index, 0, _stringComp, False) Then
        UpdateButtonVisibility(False)
        Return
      End If

      UpdateButtonVisibility(True)
      Instances.Application.ShowMessage(String.Format(Lang.GetText(Lang.NoResourceContainsText), _findPattern), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub HandleApplyFilterClick(ByVal sender As Object, ByVal e As EventArgs)
      RefreshFindHistory()

      ' When the filter finds nothing, any existing filter is removed, so the list is never left
      ' empty or partly filtered.
      If Not _entries.ApplyFilter(_inputSource, _findPattern, _stringComp) Then
        _entries.DisposeFilter()

        Instances.Application.ShowMessage(Lang.GetText(Lang.NoTextFilter), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
    End Sub
    Private Sub HandleFilterTextKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
      If e.KeyCode = Keys.Enter Then
        HandleApplyFilterClick(sender, e)
      End If
    End Sub

    Private Sub HandleDisposeFilterClick(ByVal sender As Object, ByVal e As EventArgs)
      _entries.DisposeFilter()
    End Sub


    Private Sub HandleReplaceButtonClick(ByVal sender As Object, ByVal e As EventArgs)
      RefreshRefreshHistory()
      ' Uses the find pattern and the comparison mode that are current at the time of the click.
      _entries.Replace(_findPattern, _replacePattern, _stringComp)
    End Sub
    Private Sub HandleReplaceAllButtonClick(ByVal sender As Object, ByVal e As EventArgs)
      RefreshRefreshHistory()
      _entries.ReplaceAll(_findPattern, _replacePattern, _stringComp)
    End Sub

    ''' <summary>
    ''' Keeps _findPattern in step with every edit, so buttons and shortcut keys always use the text
    ''' as it is typed.
    ''' </summary>
    Private Sub HandleFindTextChanged(ByVal sender As Object, ByVal e As EventArgs)
      _findPattern = CType(sender, ComboBox).Text
    End Sub

    Private Sub HandleFindTextKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
      If e.KeyCode = Keys.Enter Then
        HandleFindNextButtonClick(sender, e)
      End If
    End Sub

    Private Sub HandleReplaceTextChanged(ByVal sender As Object, ByVal e As EventArgs)
      _replacePattern = CType(sender, ComboBox).Text
    End Sub

    Private Sub HandleMatchCaseCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
      ' A checked box selects case-sensitive InvariantCulture, and an unchecked box goes back to
      ' InvariantCultureIgnoreCase.
      If CType(sender, CheckBox).Checked Then
        _stringComp = StringComparison.InvariantCulture
      Else
        _stringComp = StringComparison.InvariantCultureIgnoreCase
      End If
    End Sub

    Private Sub HandleMatchWholeWordCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
      _matchWholeWord = CType(sender, CheckBox).Checked
    End Sub

    Private Sub HandleSourceRadioButtonClick(ByVal sender As Object, ByVal e As EventArgs)
      ' Acts only when this button ends up checked, so a click that leaves it unchecked keeps the
      ' current source.
      If (CType(sender, RadioButton).Checked) Then
        _inputSource = SearchInputSource.SearchInSourceSection
      End If
    End Sub
    Private Sub HandleTranslationRadioButtonClick(ByVal sender As Object, ByVal e As EventArgs)
      If (CType(sender, RadioButton).Checked) Then
        _inputSource = SearchInputSource.SearchInTranslationSection
      End If
    End Sub


#End Region
#End Region


  End Class

  Public Class StringHelper
    ''' <summary>
    ''' Returns original unchanged when the pattern does not occur. Matching runs on upper-cased
    ''' copies when stringComp is InvariantCultureIgnoreCase, and on the strings as given otherwise.
    ''' </summary>
    Shared Function Replace(ByVal original As String, ByVal pattern As String, _
               ByVal replacement As String, ByVal stringComp As StringComparison) As String

      Dim replacedText As Integer = 0
      Dim processedLength As Integer = 0
      Dim foundIndex As Integer = 0
      Dim originalUpper As String = Nothing
      Dim patternUpper As String = Nothing
      ' The size allows for the largest number of matches, original.Length \ pattern.Length, each
      ' growing the text by the length difference, and that growth is floored at 0 when the
      ' replacement is shorter. For "abcab", "ab" and "xyz" this gives 5 + 2\*1 = 7, so the buffer
      ' holds 8 chars.
      Dim temp(original.Length + _
                     System.Math.Max(0, _
                                     System.Convert.ToInt32(((original.Length \ pattern.Length) * _
                                                             (replacement.Length() - pattern.Length))))) As Char
      Dim outputLength As Integer

      ' The indices found in the upper-cased copy are used to read from the original, so the two
      ' strings must line up character for character.
      If (stringComp = StringComparison.InvariantCultureIgnoreCase) Then
        originalUpper = original.ToUpper()
        patternUpper = pattern.ToUpper()
      Else
        originalUpper = original
        patternUpper = pattern
      End If

      ' First find the instance of the pattern in the original
      foundIndex = originalUpper.IndexOf(patternUpper, processedLength)

      ' Each pass copies the unmatched gap before the hit, then the replacement, and then resumes
      ' the search after the match. For "abcab" this gives "xyz", then "c", then "xyz", with
      ' processedLength becoming 2 and then 5.
      While (foundIndex <> -1)
        outputLength = processedLength
        While (outputLength < foundIndex)
          temp(replacedText) = original(outputLength)
          replacedText = (replacedText + 1)
          outputLength = (outputLength + 1)
        End While

        ' Copy the replacement
        outputLength = 0
        While (outputLength < replacement.Length)
          temp(replacedText) = replacement(outputLength)
          replacedText = (replacedText + 1)
          outputLength = (outputLength + 1)
        End While

        processedLength = (foundIndex + pattern.Length)
        foundIndex = originalUpper.IndexOf(patternUpper, processedLength)
      End While

      ' processedLength stays 0 only when no match was found, because any hit moves it to at least
      ' pattern.Length.
      If (processedLength = 0) Then Return original

      outputLength = processedLength
      ' Copies whatever follows the last match. In the "abcab" example nothing remains, and the
      ' result is "xyzcxyz".
      While (outputLength < original.Length)
        temp(replacedText) = original(outputLength)
        replacedText = (replacedText + 1)
        outputLength = (outputLength + 1)
      End While

      Return New String(temp, 0, replacedText)
    End Function
  End Class
End Namespace
