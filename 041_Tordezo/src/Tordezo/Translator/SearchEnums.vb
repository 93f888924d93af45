Namespace Tordezo.Translator
''' <summary>
''' The text a search or a filter looks in.
''' </summary>
Public Enum SearchInputSource
    None
    SearchInSourceSection
    SearchInTranslationSection
End Enum

''' <summary>
''' The entry flags a search or a filter tests; each names its filter label.
''' </summary>
<RalleRix.LanguageProjectName(Lang.Project)> _
Public Enum SearchOnEntryProperty
    <RalleRix.EnumLangTagId(Lang.SourceTextModifiedOneEntry)> IsUpToDate
    <RalleRix.EnumLangTagId(Lang.RevisedEntryStatus)> Revised
End Enum

''' <summary>
''' What a filter button does on its next click: open a new filter or remove the current one.
''' </summary>
Public Enum SearchEventAction
    NewAction
    DisposeAction
End Enum
End Namespace
