' EntryList wraps a language's entries and tracks a current position, either over the whole list
' or through a filter that maps filtered positions to positions in the whole list. Every position
' change goes through the Index setter, which raises a cancellable BeforeIndexPositionChange,
' writes the primary position back to the language's WorkProgress and then raises
' IndexPositionChange. The search methods scan the active view, wrap around once, and move Index
' to the first hit. ApplyFilter builds the position map and switches the view, while ResetFilter
' and DisposeFilter switch back. Replace and ReplaceAll edit the translated text of entries.
Imports Tordezo.Extensibility.Languages.Resources

Namespace Tordezo.Translator

Public Class EntryList
    Private _sourceCulture As LormeVio.ICulture
    ''' <summary>
    ''' Always holds a position in the whole list, even while a filter is active, so CurrentItem and
    ''' WorkProgress stay correct in both views.
    ''' </summary>
    Private _primaryIndex As Integer
    Private _primaryEntriesList As List(Of IEntry)
    Private _workProgess As Tordezo.Extensibility.Languages.WorkProgress
    Private _filterPattern As String
    Private _filterIndex As Integer
    ''' <summary>
    ''' Ascending positions into _primaryEntriesList, one per matching entry; filtered position i
    ''' means _primaryEntriesList(_filterEntryMap(i)). It is Nothing whenever no filter is active.
    ''' </summary>
    Private _filterEntryMap As List(Of Integer)
    Private _usePrimaryList As Boolean
    Private _filterSource As SearchInputSource = SearchInputSource.None

    Public Event BeforeIndexPositionChange(ByRef cancel As Boolean)
    Public Event IndexPositionChange(ByVal index As Integer)
    Public Event HighlightText(ByVal source As SearchInputSource, ByVal textHighlight As String, ByVal stringComp As StringComparison)
    Public Event EntryTextChanged(ByVal entry As IEntry)
    Public Event ReplaceAllDone(ByVal count As Integer)
    Public Event SourceCultureChanged()
    Public Event FilterDisposed()
    Public Event NewFilterApplied(ByVal source As SearchInputSource, ByVal pattern As String)

    Public Sub New(ByVal language As ILanguage, ByVal culture As LormeVio.ICulture)
        _primaryEntriesList = language.Entries
        _workProgess = language.WorkProgress
        _sourceCulture = culture
        ' Resumes at the position saved in WorkProgress; the value is not range-checked here.
        _primaryIndex = _workProgess.CurrentIndex
        _usePrimaryList = True
    End Sub

    Public ReadOnly Property IsFiltered() As Boolean
        Get
            Return Not _usePrimaryList
        End Get
    End Property

    Public ReadOnly Property FilterSource() As SearchInputSource
        Get
            Return _filterSource
        End Get
    End Property

    Public ReadOnly Property FilterPattern() As String
        Get
            If IsFiltered Then
                Return _filterPattern
            Else
                Return String.Empty
            End If
        End Get
    End Property

    Public Property SourceCulture() As LormeVio.ICulture
        Get
            Return _sourceCulture
        End Get
        Set(ByVal value As LormeVio.ICulture)
            ' Cultures are compared by Key, so assigning a different object with the same key
            ' keeps the old one and raises no event.
            If value.Key <> _sourceCulture.Key Then
                _sourceCulture = value
                RaiseEvent SourceCultureChanged()
            End If
        End Set
    End Property

    Public Property Index() As Integer
        Get
            If _usePrimaryList Then
                Return _primaryIndex
            Else
                Return _filterIndex
            End If
        End Get
        Set(ByVal value As Integer)
            If _usePrimaryList Then
                SetPrimaryIndex(value)
            Else
                SetFilteredIndex(value)
            End If
        End Set
    End Property

    Private Sub SetPrimaryIndex(ByVal value As Integer)
        Dim cancel As Boolean
        ' Setting the current value is a no-op: no validation and no events. A
        ' BeforeIndexPositionChange handler can set cancel to True to veto the move, leaving all
        ' state unchanged.
        If _primaryIndex <> value Then
            If IsValidIndex(value) Then
                cancel = False
                RaiseEvent BeforeIndexPositionChange(cancel)
                If Not cancel Then
                    _primaryIndex = value
                    _workProgess.CurrentIndex = _primaryIndex
                    RaiseEvent IndexPositionChange(_primaryIndex)
                End If
            Else
                Throw New IndexOutOfRangeException(String.Concat("Cannot set index : ", value))
            End If
        End If
    End Sub

    Private Sub SetFilteredIndex(ByVal value As Integer)
        Dim cancel As Boolean
        ' ResetFilter leaves _filterIndex at -1, so the first Index = 0 after a filter is applied
        ' always counts as a change.
        If _filterIndex <> value Then
            If IsValidIndex(value) Then
                cancel = False
                RaiseEvent BeforeIndexPositionChange(cancel)
                If Not cancel Then
                    _filterIndex = value
                    ' Translates the view position to the primary position, e.g. with map {3, 7,
                    ' 9}, setting 1 makes _primaryIndex 7, while IndexPositionChange reports 1,
                    ' the position in the filtered view.
                    _primaryIndex = _filterEntryMap(value)
                    _workProgess.CurrentIndex = _primaryIndex
                    RaiseEvent IndexPositionChange(_filterIndex)
                End If
            Else
                Throw New IndexOutOfRangeException(String.Concat("Cannot set index : ", value))
            End If
        End If
    End Sub

    Public ReadOnly Property CurrentItem() As IEntry
        Get
            ' Reads by primary position, so it returns the same entry whichever view is active.
            Return _primaryEntriesList(_primaryIndex)
        End Get
    End Property

    Public ReadOnly Property CurrentSourceText() As String
        Get
            Return GetSourceText(CurrentItem)
        End Get
    End Property

    Public Function GetSourceText(ByVal entry As IEntry) As String
        ' The source text is looked up by id and project name in the current SourceCulture, so
        ' changing SourceCulture changes what searches and filters on the source section see.
        Return Tordezo.Core.Resources.GetInstance().GetText(entry.Id, entry.ProjectName, SourceCulture)
    End Function

    Public Function IsValidIndex(ByVal index As Integer) As Boolean
        If _usePrimaryList Then
            Return index >= 0 AndAlso index < _primaryEntriesList.Count
        Else
            Return index >= 0 AndAlso index < _filterEntryMap.Count
        End If
    End Function

    Public Function Item(ByVal index As Integer) As IEntry
        If IsValidIndex(index) Then
            If _usePrimaryList Then
                Return _primaryEntriesList(index)
            Else
                Return _primaryEntriesList(_filterEntryMap(index))
            End If
        Else
            Throw New IndexOutOfRangeException()
        End If
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            If _usePrimaryList Then
                Return _primaryEntriesList.Count
            Else
                Return _filterEntryMap.Count
            End If
        End Get
    End Property

    Public ReadOnly Property TotalCount() As Integer
        Get
            Return _primaryEntriesList.Count
        End Get
    End Property

    ''' <summary>
    ''' Only the translation section reads entry.Text; every other source value, including None,
    ''' uses the source-culture text.
    ''' </summary>
    Private Function GetText(ByVal entry As IEntry, ByVal source As SearchInputSource) As String
        If source = SearchInputSource.SearchInTranslationSection Then
            Return entry.Text
        Else
            Return GetSourceText(entry)
        End If
    End Function

    Public Function FindPreviousText(ByVal source As SearchInputSource, ByVal pattern As String, ByVal startPosition As Integer, ByVal endPosition As Integer, ByVal stringComp As StringComparison, ByVal beepIfFound As Boolean) As Boolean
        ' A backward search wraps only if it did not start at the last position. With Count 10,
        ' start 4 and end 0, it scans 4..0, then recurses over 9..5. The recursive call starts at
        ' Count - 1, so it cannot wrap again, and it passes True so a hit found after wrapping
        ' beeps.
        Dim canWrap As Boolean = startPosition < Count - 1
        Dim found As Boolean = False
        Dim position As Integer
        For position = startPosition To endPosition Step -1
            Dim entryText As String = GetText(Item(position), source)
            ' An empty pattern matches entries whose text is empty, so it finds untranslated or
            ' missing texts.
            If String.IsNullOrEmpty(pattern) Then
                found = String.IsNullOrEmpty(entryText)
            Else
                found = Not String.IsNullOrEmpty(entryText) AndAlso entryText.IndexOf(pattern, stringComp) > -1
            End If
            If found Then
                If beepIfFound Then
                    beepIfFound = False
                    Beep()
                End If
                Index = position
                RaiseEvent HighlightText(source, pattern, stringComp)
                Return True
            End If
        Next
        If Not found Then
            If canWrap Then
                Return FindPreviousText(source, pattern, Count - 1, startPosition + 1, stringComp, True)
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Property values other than IsUpToDate and Revised match no entry.
    ''' </summary>
    Private Function HasExpectedPropertyValue(ByVal entry As IEntry, ByVal propertyEnum As SearchOnEntryProperty, ByVal expectedValue As Boolean) As Boolean
        Select Case propertyEnum
            Case SearchOnEntryProperty.IsUpToDate
                Return entry.IsUpToDate = expectedValue
            Case SearchOnEntryProperty.Revised
                Return entry.Revised = expectedValue
            Case Else
                Return False
        End Select
    End Function

    Public Function FindOnProperty(ByVal propertyEnum As SearchOnEntryProperty, ByVal expectedValue As Boolean, ByVal startPosition As Integer, ByVal endPosition As Integer, ByVal beepIfFound As Boolean) As Boolean
        ' A forward search wraps only if it did not start at 0. With Count 10, start 4 and end 9,
        ' it scans 4..9, then 0..3. The wrapped call starts at 0, so the recursion stops after one
        ' wrap.
        Dim canWrap As Boolean = startPosition > 0
        Dim found As Boolean = False
        Dim position As Integer
        For position = startPosition To endPosition
            found = HasExpectedPropertyValue(Item(position), propertyEnum, expectedValue)
            If found Then
                If beepIfFound Then
                    beepIfFound = False
                    Beep()
                End If
                Index = position
                Return True
            End If
        Next
        If Not found Then
            If canWrap Then
                Return FindOnProperty(propertyEnum, expectedValue, 0, startPosition - 1, True)
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Function FindNextText(ByVal source As SearchInputSource, ByVal pattern As String, ByVal startPosition As Integer, ByVal endPosition As Integer, ByVal stringComp As StringComparison, ByVal beepIfFound As Boolean) As Boolean
        ' Positions are in the active view. If startPosition is past the end, e.g. Count 10 and
        ' start 10, the loop does not run and the wrap scans 0..9, so the current entry is checked
        ' too.
        Dim canWrap As Boolean = startPosition > 0
        Dim found As Boolean = False
        Dim position As Integer
        For position = startPosition To endPosition
            Dim entryText As String = GetText(Item(position), source)
            If String.IsNullOrEmpty(pattern) Then
                found = String.IsNullOrEmpty(entryText)
            Else
                found = Not String.IsNullOrEmpty(entryText) AndAlso entryText.IndexOf(pattern, stringComp) > -1
            End If
            If found Then
                If beepIfFound Then
                    beepIfFound = False
                    Beep()
                End If
                Index = position
                RaiseEvent HighlightText(source, pattern, stringComp)
                Return True
            End If
        Next
        If Not found Then
            If canWrap Then
                Return FindNextText(source, pattern, 0, startPosition - 1, stringComp, True)
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Sub Replace(ByVal pattern As String, ByVal text As String, ByVal stringComp As StringComparison)
        Dim entry As IEntry
        ' When pattern and text compare equal under stringComp, nothing is replaced and the
        ' position does not move.
        If String.Compare(pattern, text, stringComp) <> 0 Then
            entry = CurrentItem
            ' Only the current entry's translated text is changed, and every occurrence in it is
            ' replaced. The search for the next match beeps only when the current entry had
            ' nothing to replace.
            If entry IsNot Nothing AndAlso Not String.IsNullOrEmpty(entry.Text) AndAlso entry.Text.IndexOf(pattern, stringComp) > -1 Then
                entry.Text = StringHelper.Replace(entry.Text, pattern, text, stringComp)
                RaiseEvent EntryTextChanged(entry)
                FindNextText(SearchInputSource.SearchInTranslationSection, pattern, Index + 1, Count - 1, stringComp, False)
            Else
                FindNextText(SearchInputSource.SearchInTranslationSection, pattern, Index + 1, Count - 1, stringComp, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works on the active view only, without moving Index or raising EntryTextChanged.
    ''' ReplaceAllDone reports the number of entries changed, not the number of occurrences, and it
    ''' is raised even when that number is 0.
    ''' </summary>
    Public Sub ReplaceAll(ByVal pattern As String, ByVal text As String, ByVal stringComp As StringComparison)
        Dim replacedCount As Integer = 0
        Dim position As Integer
        Dim entry As IEntry
        If Count > 0 Then
            For position = 0 To Count - 1
                entry = Item(position)
                If entry IsNot Nothing AndAlso Not String.IsNullOrEmpty(entry.Text) AndAlso entry.Text.IndexOf(pattern, stringComp) > -1 Then
                    entry.Text = StringHelper.Replace(entry.Text, pattern, text, stringComp)
                    replacedCount += 1
                End If
            Next
        End If
        RaiseEvent ReplaceAllDone(replacedCount)
    End Sub

    ''' <summary>
    ''' Resets first, so a filter that matches nothing leaves the unfiltered view active. The
    ''' candidate entries always come from the whole list, not from a previous filter.
    ''' </summary>
    Public Function ApplyFilter(ByVal propertyEnum As SearchOnEntryProperty, ByVal expectedValue As Boolean) As Boolean
        ResetFilter()
        _filterEntryMap = New List(Of Integer)()
        Dim position As Integer
        For position = 0 To _primaryEntriesList.Count - 1
            If HasExpectedPropertyValue(_primaryEntriesList(position), propertyEnum, expectedValue) Then
                _filterEntryMap.Add(position)
            End If
        Next
        If _filterEntryMap.Count > 0 Then
            _usePrimaryList = False
            ' For property filters the stored pattern is a display text looked up from the enum
            ' value, not a search string. Revised filters report the translation section and the
            ' others report the source section.
            _filterPattern = RalleRix.EnumLangTagIdAttribute.GetText(propertyEnum)
            If propertyEnum = SearchOnEntryProperty.Revised Then
                _filterSource = SearchInputSource.SearchInTranslationSection
            Else
                _filterSource = SearchInputSource.SearchInSourceSection
            End If
            ' Goes through SetFilteredIndex, so the current entry jumps to the first match and
            ' handlers are notified before NewFilterApplied is raised.
            Index = 0
            RaiseEvent NewFilterApplied(FilterSource, _filterPattern)
            Return True
        Else
            ResetFilter()
            Return False
        End If
    End Function

    Public Function ApplyFilter(ByVal source As SearchInputSource, ByVal pattern As String, ByVal stringComp As StringComparison) As Boolean
        ResetFilter()
        _filterEntryMap = New List(Of Integer)()
        Dim position As Integer
        For position = 0 To _primaryEntriesList.Count - 1
            ' Uses the same matching rule as FindNextText, so an empty pattern builds a filter of
            ' entries with empty text.
            Dim entryText As String = GetText(_primaryEntriesList(position), source)
            Dim matches As Boolean = False
            If String.IsNullOrEmpty(pattern) Then
                matches = String.IsNullOrEmpty(entryText)
            Else
                matches = Not String.IsNullOrEmpty(entryText) AndAlso entryText.IndexOf(pattern, stringComp) > -1
            End If
            If matches Then
                _filterEntryMap.Add(position)
            End If
        Next
        If _filterEntryMap.Count > 0 Then
            _usePrimaryList = False
            _filterPattern = pattern
            _filterSource = source
            Index = 0
            RaiseEvent NewFilterApplied(source, pattern)
            Return True
        Else
            ResetFilter()
            Return False
        End If
    End Function

    Public Sub DisposeFilter()
        ResetFilter()
        RaiseEvent FilterDisposed()
    End Sub

    ''' <summary>
    ''' _primaryIndex is left unchanged, so after leaving a filter the current entry stays the one
    ''' last selected in the filtered view, and Index now reports its position in the whole list.
    ''' </summary>
    Private Sub ResetFilter()
        _usePrimaryList = True
        _filterEntryMap = Nothing
        _filterPattern = Nothing
        _filterSource = SearchInputSource.None
        _filterIndex = -1
    End Sub

    ''' <summary>
    ''' Moves by one position within the active view and returns False at the edge instead of
    ''' wrapping.
    ''' </summary>
    Public Function MoveNext() As Boolean
        Dim newIndex As Integer = Index + 1
        If IsValidIndex(newIndex) Then
            Index = newIndex
            Return True
        Else
            Return False
        End If
    End Function

    Public Function MovePrevious() As Boolean
        Dim newIndex As Integer = Index - 1
        If IsValidIndex(newIndex) Then
            Index = newIndex
            Return True
        Else
            Return False
        End If
    End Function

    Public Function MoveFirst() As Boolean
        ' Returns False when the list is empty or the current position is already the first one,
        ' and likewise for the last position in MoveLast.
        If Not (Count = 0 OrElse Index = 0) Then
            Index = 0
            Return True
        Else
            Return False
        End If
    End Function

    Public Function MoveLast() As Boolean
        If Not (Count = 0 OrElse Index = Count - 1) Then
            Index = Count - 1
            Return True
        Else
            Return False
        End If
    End Function
End Class

End Namespace
