' Runs the translation editor window: it shows one entry at a time from an EntryList built over a
' LanguageInterface (an Addon or a LanguageResource) and lets the user edit, navigate, search,
' filter, validate and save it. SetNewResource is the single entry point that loads a resource; it
' builds the entry list, wires its events, adapts menus to the resource type and refreshes the
' display, and the entry list then drives the form through those events. Two dirty flags are
' shared by most handlers: one for unsaved file changes and one for changes not yet applied to the
' database. CheckSaveNeeded and SaveIfDirty resolve both flags before the form closes or goes back
' to the welcome screen.
Imports Tordezo.Translator.Utils
Imports Tordezo.Translator.Pane
Imports Tordezo.Extensibility.Languages
Imports Tordezo.Foundation.Graphics
Imports Tordezo.Foundation.Security
Imports Tordezo.Common.Components
Namespace Tordezo.Translator
 ''' <summary>
 ''' Main translator form; the base class raises RefreshLanguageEvent, which this class handles to
 ''' redraw its labels.
 ''' </summary>
 Public Class TranslatorMain
     Inherits Tordezo.Core.TranslatableForm

#Region "Constante"
     ''' <summary>
     ''' Shortcut strings in the format ShortcutKeyHelper.Add accepts, each bound in
     ''' InitializeControls to the same handler as the matching toolbar or menu item.
     ''' </summary>
     Private Const ShortcutKeyMoveNext As String = "alt+right"
     Private Const ShortcutKeyMovePrevious As String = "alt+left"
     Private Const ShortcutKeyMoveFirst As String = "shift+alt+left"
     Private Const ShortcutKeyMoveLast As String = "shift+alt+right"
     Private Const ShortcutKeyNewFile As String = "ctrl+n"
     Private Const ShortcutKeyOpenFile As String = "ctrl+o"
     Private Const ShortcutKeySaveFile As String = "ctrl+s"
     Private Const ShortcutKeyToolsParamEditor As String = "ctrl+t"
     ''' <summary>
     ''' F3 is handed to the find helper instead of being bound to a handler of this form.
     ''' </summary>
     Private Const ShortcutKeySearch As String = "f3"
     Private Const ShortcutKeyHelp As String = "f1"
#End Region

#Region "Événement"
     ''' <summary>
     ''' Raised by SetNewEntryList each time a new EntryList replaces the current one, so listeners
     ''' can drop any reference to the old list.
     ''' </summary>
     Public Event NewEntryList(ByVal entries As EntryList)
     ''' <summary>
     ''' Signature that HandleParameterSaved follows.
     ''' </summary>
     Public Delegate Sub ParameterSaved(ByVal Parameter As RalleRix.CParamEditorParameter)
     ''' <summary>
     ''' Signature that HandleAskToSaveDirtyState follows; it is passed to the publish dialog, which
     ''' reads back the save result and the current filename through the ByRef arguments.
     ''' </summary>
     Public Delegate Sub AskToSaveOnDirtySate(ByRef result As Boolean, ByRef filename As String)
#End Region

#Region "Variable membres"
     ''' <summary>
     ''' The three options below are loaded from application settings in InitializeControls and
     ''' loaded again after the options editor closes.
     ''' </summary>
     Private _validateMaximumLength As Boolean = True
     Private _autoRemoveRevisedFlag As Boolean = True
     Private _autoRemoveModifiedFlag As Boolean = True
     ''' <summary>
     ''' The resource being edited; Nothing until SetNewResource runs, which the parameterless
     ''' constructor never does.
     ''' </summary>
     Private [_resource] As LanguageInterface
     ''' <summary>
     ''' Path the resource is saved to; Nothing for resources that did not come from a file, and
     ''' replaced by whatever path the save task reports.
     ''' </summary>
     Private [_filename] As String
     ''' <summary>
     ''' Three separate search helpers; only the find helper is wired to controls, while the replace
     ''' and filter helpers only open their dialogs.
     ''' </summary>
     Private [_findHelper] As SearchHelper
     Private [_replaceHelper] As SearchHelper
     Private [_filterHelper] As SearchHelper
     ''' <summary>
     ''' Length limit for the current translation, recomputed for each entry by
     ''' RetrieveMaximumLength and checked by ValidateMaximumLength.
     ''' </summary>
     Private [_maximumLength] As Integer = 0
     Private [_entries] As EntryList
     ''' <summary>
     ''' Set when the edited text differs from the saved file; cleared by a successful SaveResource
     ''' or when the user declines to save in SaveIfDirty.
     ''' </summary>
     Private [_fileDirty] As Boolean
     ''' <summary>
     ''' Set alongside _fileDirty on every text change, but tracks changes not yet applied to the
     ''' database; cleared only by ApplyDLRChanges or the commit in CheckSaveNeeded.
     ''' </summary>
     Private [_companyDirty] As Boolean
     Private [_appTitle] As String
     Private [_notifier] As Dialog.Notifier
     Private [_shortcutHandler] As ShortcutKeyHelper
#End Region

#Region "Constructeur"

     ''' <summary>
     ''' Builds the controls and helpers only; _resource and _entries stay Nothing, so methods that
     ''' use them must wait until SetNewResource has run.
     ''' </summary>
     Public Sub New()
         InitializeComponent()
         ' Must follow InitializeComponent, because it attaches helpers to controls created there.
         InitializeControls()
         Me._appTitle = Foundation.Instances.Application.Title
     End Sub

     ''' <summary>
     ''' Opens the form on a resource with no associated file.
     ''' </summary>
     Public Sub New(ByVal resource As LanguageInterface)
         Me.New()
         SetNewResource(resource)
     End Sub

     ''' <summary>
     ''' Keeps the filename so that saving writes back to the file that was opened.
     ''' </summary>
     Public Sub New(ByVal addon As Addon, ByVal filename As String)
         Me.New()
         SetNewResource(DirectCast(addon, LanguageInterface), filename)
     End Sub
#End Region

#Region "Initialisation"

     ''' <summary>
     ''' Reads the validation options, creates the notifier that shows warnings in WarningPane, and
     ''' registers the search and keyboard shortcut handlers.
     ''' </summary>
     Private Sub InitializeControls()

         'Initiliser les controles graphiques
         Me._validateMaximumLength = Convert.ToBoolean(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasTranslatorValidateMaximumLength))
         Me._autoRemoveModifiedFlag = Convert.ToBoolean(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasTranslatorAutoRemoveModifiedFlag))
         Me._autoRemoveRevisedFlag = Convert.ToBoolean(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasTranslatorAutoRemoveRevisedFlag))

         'Instanciation du notifier
         Me._notifier = New Dialog.Notifier(Me.WarningPane, Me.ToolTipNotifier)

         'Instanciation des searchHelper
         Me._findHelper = New SearchHelper(Me)
         ' Each helper is constructed with this form; the find helper starts on the source section
         ' and is attached to the find buttons, the combo box and the source or translation radio
         ' buttons.
         Me._replaceHelper = New SearchHelper(Me)
         Me._filterHelper = New SearchHelper(Me)

         'Activation des handlers de recherche
         Me._findHelper.InputSource = SearchInputSource.SearchInSourceSection
         Me._findHelper.SetHandlerFindTextButton(Me.FindButton)
         Me._findHelper.SetHandlerFindNextButton(Me.FindNextButton)
         Me._findHelper.SetHandlerFindPreviousButton(Me.FindPreviousButton)
         Me._findHelper.SetHandlerFindTextComboBox(Me.SearchComboBox)
         Me._findHelper.SetHandlerSourceRadioButton(Me.SourceRadioButton)
         Me._findHelper.SetHandlerTranslationRadioButton(Me.TranslationRadioButton)

         'Instanciation du Helper
         Me._shortcutHandler = New ShortcutKeyHelper(Me)
         ' Keyboard shortcuts call the same handlers as the toolbar buttons; those handlers ignore
         ' sender and e.
         Me._shortcutHandler.Add(ShortcutKeyMoveNext, AddressOf HandleToolNavigMoveNextClick)
         Me._shortcutHandler.Add(ShortcutKeyMovePrevious, AddressOf HandleToolNavigMovePreviousClick)
         Me._shortcutHandler.Add(ShortcutKeyMoveFirst, AddressOf HandleToolNavigMoveFirstClick)
         Me._shortcutHandler.Add(ShortcutKeyMoveLast, AddressOf HandleToolNavigMoveLastClick)
         Me._shortcutHandler.Add(ShortcutKeyNewFile, AddressOf HandleOpenWelcome)
         Me._shortcutHandler.Add(ShortcutKeyOpenFile, AddressOf HandleToolOpenFileAddonClick)
         Me._shortcutHandler.Add(ShortcutKeySaveFile, AddressOf HandleMenuSaveFileAddonClick)
         Me._shortcutHandler.Add(ShortcutKeyToolsParamEditor, AddressOf HandleMenuOptionsClick)

         'Activation du shortcut pour la form
         Me._findHelper.SetShortcutKey(ShortcutKeySearch, Me._shortcutHandler)
         ' Help is registered after the find helper has added F3 to the same ShortcutKeyHelper.
         Me._shortcutHandler.Add(ShortcutKeyHelp, AddressOf Me.HandleMenuShowHelpClick)
     End Sub

     ''' <summary>
     ''' Adapts menus and task panes to the resource type: an Addon gets the property and publish
     ''' commands, while any other resource gets the apply-changes commands and the action toolbar.
     ''' </summary>
     Private Sub InitializeUIVisibility()

         ' Guards the parameterless constructor path, where no resource has been set yet.
         If Me._resource Is Nothing Then Exit Sub

         If TypeOf Me._resource Is Addon Then
             Me.TranslatorExplorerBar.Groups("TaskAddon").Visible = True
             Me.TranslatorExplorerBar.Groups("TaskTranslator").Items("ApplyAddonChanges").Visible = False
             Me.MenuApplyChanges.Visible = False
             Me.MenuAddonProperty.Visible = True
             Me.MenuPublishAddon.Visible = True
             Me.ActionMenuToolStrip.Visible = False
             Me.MenuConvertDLRToAddon.Visible = False
         Else
             Me.TranslatorExplorerBar.Groups("TaskAddon").Visible = False
             Me.TranslatorExplorerBar.Groups("TaskTranslator").Items("ApplyAddonChanges").Visible = True
             Me.MenuApplyChanges.Visible = True
             Me.MenuAddonProperty.Visible = False
             Me.MenuPublishAddon.Visible = False
             Me.ActionMenuToolStrip.Visible = True
             ' The conversion command is shown only when licensing product info exists and its
             ' distributor is not dieStudio; when the resource is an Addon it is always hidden.
             Me.MenuConvertDLRToAddon.Visible = Foundation.Instances.Application.Licensing.ProductInfo IsNot Nothing AndAlso Foundation.Instances.Application.Licensing.ProductInfo.Distributor <> RennoVel.DistributorEnum.dieStudio
         End If
     End Sub
#End Region

#Region "Méthode privée"

     ''' <summary>
     ''' Fills the source culture combo box with the installed languages and selects the one whose
     ''' key equals displayKey; when displayKey is Nothing, the application's display culture is
     ''' used.
     ''' </summary>
     Private Sub RetrieveLanguages(ByVal displayKey As String)
         Dim sourceCulture As LormeVio.ICulture
         Dim wrapped As CultureWrapper

         If displayKey Is Nothing Then

             displayKey = Foundation.Instances.Application.Languages.DisplayCulture.Key
         End If

         Me.SourceCultureComboBox.Items.Clear()

         ' The argument False is passed unchanged to GetInstalledLanguages.
         For Each sourceCulture In Foundation.Instances.Application.Languages.GetInstalledLanguages(False)

             ' String.Compare uses a culture-sensitive, case-sensitive comparison, so a key that
             ' differs only in case is not selected.
             If String.Compare(displayKey, sourceCulture.Key) = 0 Then

                 'Sélectionner la culture courante
                 wrapped = New CultureWrapper(sourceCulture)
                 Me.SourceCultureComboBox.Items.Add(wrapped)
                 ' Setting SelectedItem raises SelectedIndexChanged, whose handler copies the
                 ' culture into _entries; _entries must therefore already exist before this runs.
                 Me.SourceCultureComboBox.SelectedItem = wrapped
             Else
                 'Autres langues.
                 Me.SourceCultureComboBox.Items.Add(New CultureWrapper(sourceCulture))
             End If

         Next
     End Sub

     ''' <summary>
     ''' Returns True right away for a developer instance; otherwise it asks the user and runs the
     ''' license check only on Yes, so No returns False.
     ''' </summary>
     Private Function ActiveDevelopperLicense() As Boolean

         If Program.Instance.IsDevelopper Then
             Return True
         End If

         'Si on doit activer le licencing
         If Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.NeedDevelopperLicense), Me._appTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
             ' The result of the license check decides whether the caller may go on.
             Return LicensingHelper.CheckLicenses()
         End If

         Return False
     End Function

     ''' <summary>
     ''' Overload for resources with no file; passes Nothing as the filename.
     ''' </summary>
     Private Sub SetNewResource(ByVal resource As LanguageInterface)

         SetNewResource(resource, Nothing)
     End Sub
     ''' <summary>
     ''' Loads a resource into the form, and the order of steps matters: _resource must be set
     ''' before SetNewEntryList because UpdateAddonStatus reads it; the entry list must exist before
     ''' RetrieveLanguages because selecting a culture triggers a handler that writes to _entries;
     ''' RefreshDisplay comes last so that every control reflects the new entry.
     ''' </summary>
     Private Sub SetNewResource(ByVal resource As LanguageInterface, ByVal filename As String)

         Me._resource = resource
         Me._filename = filename
         ' The new list pairs the resource's language with the application's display culture;
         ' SetNewEntryList resets both dirty flags.
         SetNewEntryList(New EntryList(resource.Language, Foundation.Instances.Application.Languages.DisplayCulture))
         InitializeUIVisibility()
         ' Resources without a culture fall back to the display culture in RetrieveLanguages.
         If resource.Language.Culture IsNot Nothing Then

             RetrieveLanguages(resource.Language.Culture.Key)
         Else

             RetrieveLanguages(Nothing)
         End If

         RefreshDisplay()
     End Sub

     ''' <summary>
     ''' Installs a new entry list: it clears both dirty flags, subscribes to every list event the
     ''' form reacts to, updates the status bar and notifies listeners.
     ''' </summary>
     Private Sub SetNewEntryList(ByVal entries As EntryList)

         Me._fileDirty = False
         Me._companyDirty = False
         Me._entries = entries

         ' Handlers are added to the new list without being removed from any earlier list.
         AddHandler Me._entries.EntryTextChanged, AddressOf HandleEntryListEntryTextChanged
         AddHandler Me._entries.FilterDisposed, AddressOf HandleEntryListFilterDisposed
         AddHandler Me._entries.HighlightText, AddressOf HandleEntryListHighlightText
         AddHandler Me._entries.IndexPositionChange, AddressOf HandleEntryListIndexPositionChange
         AddHandler Me._entries.NewFilterApplied, AddressOf HandleEntryListNewFilterApplied
         AddHandler Me._entries.ReplaceAllDone, AddressOf HandleEntryListReplaceAllDone
         AddHandler Me._entries.SourceCultureChanged, AddressOf HandleEntryListSourceCultureChanged
         ' BeforeIndexPositionChange lets the form store the pending translation before the list
         ' moves to another entry.
         AddHandler Me._entries.BeforeIndexPositionChange, AddressOf HandleBeforeEntryListIndexPositionChange

         Me.UpdateAddonStatus()

         'Notifier tous les héritiers qu'il y a une nouvelle entryList
         RaiseEvent NewEntryList(Me._entries)
     End Sub

     ''' <summary>
     ''' Opens the filter dialog for one section; the filter is applied later and reported back
     ''' through the list's NewFilterApplied event.
     ''' </summary>
     Private Sub ApplyFilter(ByVal [source] As SearchInputSource)

         Me._filterHelper.InputSource = source
         Me._filterHelper.ShowFilterForm()
     End Sub

     ''' <summary>
     ''' Resets both filter buttons through RemoveFilter, then switches only the filtered side to a
     ''' remove button and writes the pattern into that side's header; a filter on the source sets
     ''' ButtonFilterSource.Tag to DisposeAction, which its click handler reads as a request to
     ''' remove the filter.
     ''' </summary>
     Private Sub RefreshDisplayFilter(ByVal [source] As SearchInputSource, ByVal [text] As String)

         ' Resetting first makes sure that at most one side shows the remove state.
         Me.RemoveFilter()
         Select Case source

             Case SearchInputSource.SearchInSourceSection

                 Me.ButtonFilterSource.Text = Lang.GetText(Lang.RemoveFilter)
                 Me.ButtonFilterSource.Tag = SearchEventAction.DisposeAction
                 Me.SourceHeaderLabel.Text = String.Format(Lang.GetText(Lang.SourceFiltered), text)

             Case SearchInputSource.SearchInTranslationSection

                 Me.ButtonFilterTranslation.Text = Lang.GetText(Lang.RemoveFilter)
                 Me.ButtonFilterTranslation.Tag = SearchEventAction.DisposeAction
                 Me.TranslationHeaderLabel.Text = String.Format(Lang.GetText(Lang.TranslationFiltered), text)
         End Select
     End Sub

     ''' <summary>
     ''' Returns both filter buttons to the NewAction state and restores the default header texts,
     ''' unchecks the tag filter toggles, then redraws the current entry.
     ''' </summary>
     Private Sub RemoveFilter()

         Me.ButtonFilterTranslation.Text = Lang.GetText(Lang.FilterLabel)
         Me.ButtonFilterTranslation.Tag = SearchEventAction.NewAction
         Me.ButtonFilterSource.Text = Lang.GetText(Lang.FilterLabel)
         Me.ButtonFilterSource.Tag = SearchEventAction.NewAction
         Me.SourceHeaderLabel.Text = Lang.GetText(Lang.SourceLabel)
         Me.TranslationHeaderLabel.Text = Lang.GetText(Lang.TranslationLabel)

         Me.MenuFilterTagModified.Checked = False
         Me.ToolFilterModified.Checked = False
         Me.MenuFilterTagNoEdited.Checked = False
         Me.ToolFilterNotEdited.Checked = False
         Me.RefreshDisplay()
     End Sub

     ''' <summary>
     ''' Only an Addon has properties; the dialog is disposed right after Display returns, and the
     ''' status bar is refreshed in case the properties changed.
     ''' </summary>
     Private Sub ShowAddonProperties()

         If TypeOf Me._resource Is Addon Then

             Dim frmAddonProperty As New AddonProperty()
             ' AllProperties asks the dialog to validate every property field.
             frmAddonProperty.Display(DirectCast(Me._resource, Addon), AddonProperty.ValidationType.AllProperties)
             frmAddonProperty.Dispose()
             UpdateAddonStatus()
         End If
     End Sub

     ''' <summary>
     ''' Converts the current resource into an Addon: it requires developer access, offers to save
     ''' pending changes only when a filename exists, runs the converter, closes the database and
     ''' loads the resulting Addon. SetNewResource clears _fileDirty, so the flag is set back to
     ''' True afterwards to mark the unsaved result.
     ''' </summary>
     Private Sub ConvertDLRToSXL()

         Dim succeed As Boolean, resultAddon As Addon

         If Not Me.ActiveDevelopperLicense() Then Exit Sub

         'Si le fichier peut être sauvegardé et qu'il y a eu des changements
         If Not String.IsNullOrEmpty(_filename) AndAlso Me._fileDirty AndAlso Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.SaveModifications), _appTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
             ' When the user declines to save or nothing is pending, the conversion goes ahead on
             ' the data in memory.
             succeed = Me.SaveResource
         Else
             succeed = True
         End If

         If Not succeed Then Exit Sub

         'Faire la conversion
         If Not Dialog.Converter.Display(Me._resource, Me._filename, resultAddon) Then Exit Sub

         ' The converter can report success yet still return no Addon; that case gets its own
         ' error message and nothing else changes.
         If resultAddon Is Nothing Then

             Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.DLRConversionFail), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
             Exit Sub
         End If

         'Fermer la database
         Foundation.Instances.Application.AppObject.Database.CloseDatabase()

         'Seter la nouvelle resource (addon)
         SetNewResource(DirectCast(resultAddon, LanguageInterface))

         'Le fichier nouvelle est dirty
         Me._fileDirty = True
     End Sub

     ''' <summary>
     ''' Opens the product web site through the shell with a normal window.
     ''' </summary>
     Private Sub BrowseTordezoWeb()

         Dim utils As New LormeVio.CUtils
         utils.ShellExec(0, 0, "http://www.vendor.example", String.Empty, String.Empty, Win.ESW.SW_SHOWNORMAL, False)
     End Sub

     ''' <summary>
     ''' The path segment from GetForumLanguage is appended to the forum address.
     ''' </summary>
     Private Sub BrowseForumWeb()

         Dim utils As New LormeVio.CUtils
         utils.ShellExec(0, 0, "http://community.vendor.example/" & GetForumLanguage(), String.Empty, String.Empty, Win.ESW.SW_SHOWNORMAL, False)
     End Sub

     ''' <summary>
     ''' Returns the path segment "fr/" when the display culture's parent culture equals "000c"
     ''' (case-insensitive), and "en/" otherwise.
     ''' </summary>
     Private Function GetForumLanguage() As String

         If [String].Equals(Foundation.Instances.Application.Languages.DisplayCulture.ParentCulture, "000c", StringComparison.OrdinalIgnoreCase) Then
             Return "fr/"
         Else
             Return "en/"
         End If
     End Function

     ''' <summary>
     ''' Publishing requires a successful save, which for an Addon also checks the required
     ''' properties; a failure shows the empty-property message.
     ''' </summary>
     Private Sub PublishAddon()

         If Not SaveResource() Then

             Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.CannotPublishAddonEmptyProperty), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
             Exit Sub
         End If

         ' Counts the untranslated entries as the total minus the non-empty ones; for example, 40
         ' entries with 37 translated leave 3.
         Dim countEntries As Integer = _resource.Language.Entries.Count - _resource.Language.WorkProgress.Count(WorkProgessCountInfo.CountOfNotEmptyEntries)

         'Si la traduction est à 100%
         If countEntries = 0 OrElse Foundation.Instances.Application.ShowMessage(If(countEntries = 1, Lang.GetText(Lang.EmptyResourcePublishAnyway), String.Format(Lang.GetText(Lang.EmptyResourcesPublishAnyway), countEntries)), Me._appTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

             'Demander la confirmation s'il reste des modifications à sauvegarder avant d'obtenir l'identifiant
             Dim form As New PublishAddon()
             ' The publish dialog receives HandleAskToSaveDirtyState so that it can ask for a save
             ' and read the current filename while it is open.
             form.Display(DirectCast(Me._resource, Addon), AddressOf HandleAskToSaveDirtyState)
             form.Dispose()
         End If
     End Sub

     ''' <summary>
     ''' Redraws the current entry first and the position counter after it.
     ''' </summary>
     Private Sub RefreshDisplay()

         Me.RefreshEntry()
         Me.RefreshIndexPosition()
     End Sub

     ''' <summary>
     ''' Loads the current entry into the editor. The notifier is cleared and the length limit
     ''' recomputed before the translation text is assigned, because that assignment raises
     ''' TextChanged, which runs validation against _maximumLength.
     ''' </summary>
     Private Sub RefreshEntry()

         Dim row As Extensibility.Languages.Resources.IEntry = _entries.CurrentItem

         ' The source text comes from the list, which resolves it in the chosen source culture.
         Me.SourceEditBox.Text = _entries.CurrentSourceText
         Me.EntrySourceModifiedLabel.Visible = Not row.IsUpToDate
         ' The check box shows the inverse of Revised: it is checked while the entry is not
         ' revised.
         Me.RevisedCheckBox.Checked = Not row.Revised
         Me._notifier.ClearMessages()
         RetrieveMaximumLength()
         ' Also enables or disables the accept and cancel buttons through the TextChanged handler;
         ' with equal texts both end up disabled.
         Me.TranslationEditBox.Text = row.Text
         UpdateTranslationStatus()
     End Sub

     ''' <summary>
     ''' Shows a 1-based position, or 0 when the list (or the filtered view) has no entries.
     ''' </summary>
     Private Sub RefreshIndexPosition()
         Dim searchDescription As String

         If Me._entries.Count > 0 Then

             Me.ToolPositionTextBox.Text = Convert.ToString(Me._entries.Index + 1)
         Else

             ToolPositionTextBox.Text = "0"
         End If

         searchDescription = Nothing
         ' The count label uses a different format text when a filter is active; Count is the
         ' number of visible entries.
         If Me._entries.IsFiltered Then

             searchDescription = Lang.GetText(Lang.OfXFiltered)
         Else

             searchDescription = Lang.GetText(Lang.OfX)
         End If

         ' The format receives the entry count as {0}.
         Me.ToolEntryCountLabel.Text = String.Format(searchDescription, Me._entries.Count)
     End Sub

     ''' <summary>
     ''' Sets the limit to 130% of the longest text this entry's id and project name have across the
     ''' installed cultures; for example, a longest text of 20 characters gives a limit of 26.
     ''' </summary>
     Private Sub RetrieveMaximumLength()
         Dim maxLength As Integer = 0, row As Extensibility.Languages.Resources.IEntry = Me._entries.CurrentItem

         Dim installedCulture As LormeVio.ICulture
         Dim text As String

         'Pour chaque culture de l'application.
         For Each installedCulture In Culture.InstalledCultures

             ' The text is read from the application's resources for each culture, not from the
             ' entry being edited.
             text = Core.Resources.GetInstance().GetText(row.Id, row.ProjectName, installedCulture)
             ' Shorter or equal texts keep the current maximum; the loop starts at 0.
             If text.Length <= maxLength Then Continue For

             'Si la culture est installer et que le libellé est plus grand que l'actuel -> le Nouveau libellé le Max.
             maxLength = text.Length
         Next installedCulture

         'Le max doit être augmenté de 30%
         Me._maximumLength = Convert.ToInt32(maxLength * 1.3)
     End Sub

     ''' <summary>
     ''' Both checks add or remove their own notifier messages by key, so repeated calls never add
     ''' the same warning twice.
     ''' </summary>
     Private Sub ValidateResourceText()

         ValidateMaximumLength()
         ValidateSpecialCharacters()
     End Sub

     ''' <summary>
     ''' Removes the length warning when the option is off or no list is loaded; otherwise it adds
     ''' or removes it by comparing the edit box length with _maximumLength.
     ''' </summary>
     Private Sub ValidateMaximumLength()

         ' Turning the option off must also clear a warning left over from before.
         If Me._entries Is Nothing OrElse Not Me._validateMaximumLength Then

             If Me._notifier.ContainsMessage(Lang.TextExceedsMaximumLength) Then

                 Me._notifier.RemoveMessage(Lang.TextExceedsMaximumLength)
             End If
             Exit Sub
         End If

         ' The check is a strict greater-than: a translation exactly at the limit passes.
         If Me.TranslationEditBox.Text.Length > Me._maximumLength Then

             If Not Me._notifier.ContainsMessage(Lang.TextExceedsMaximumLength) Then

                 Me._notifier.AddMessage(Lang.TextExceedsMaximumLength, String.Format(Lang.GetText(Lang.TextExceedsMaximumLength), Me._maximumLength))
             End If
         ElseIf Me._notifier.ContainsMessage(Lang.TextExceedsMaximumLength) Then

             Me._notifier.RemoveMessage(Lang.TextExceedsMaximumLength)
         End If
     End Sub

     ''' <summary>
     ''' Each check compares how many times a pattern appears in the source and in the translation
     ''' and warns when the counts differ.
     ''' </summary>
     Private Sub ValidateSpecialCharacters()

         ' Matches a single "&" that has no "&" next to it, so "&File" counts 1 and "&&File"
         ' counts 0.
         ValidateSpecialCharacter(String.Format("(?<!{0}){0}(?!{0})", "&"), Lang.MustIdentifyShortcutKey)
         ' Same rule for a lone "/".
         ValidateSpecialCharacter(String.Format("(?<!{0}){0}(?!{0})", "/"), Lang.MustIdentifySubmenus)
         ' Matches placeholders of one or two digits in braces, such as {0} or {12}.
         ValidateSpecialCharacter("\{\d?\d\}", Lang.MustIdentifyParameters)
         ' Counts CRLF line breaks.
         ValidateSpecialCharacter("\r\n", Lang.MustIdentifyNewLines)
     End Sub

     ''' <summary>
     ''' A pattern absent from the source always clears the warning, even if the translation
     ''' contains it; otherwise the warning stays until the two match counts are equal.
     ''' </summary>
     Private Sub ValidateSpecialCharacter(ByVal pattern As String, ByVal message As Integer)
         Dim matchCountSource As Integer

         If Me._entries Is Nothing Then Exit Sub
         ' Regex.Matches counts matches that do not overlap.
         matchCountSource = System.Text.RegularExpressions.Regex.Matches(Me.SourceEditBox.Text, pattern).Count

         ' For example, source "Hello {0}, {1}" has 2 matches; a translation with only {0} has 1,
         ' so the message is added.
         If matchCountSource <= 0 OrElse System.Text.RegularExpressions.Regex.Matches(Me.TranslationEditBox.Text, pattern).Count = matchCountSource Then

             If Me._notifier.ContainsMessage(message) Then

                 Me._notifier.RemoveMessage(message)
             End If
         ElseIf Not Me._notifier.ContainsMessage(message) Then

             Me._notifier.AddMessage(message, Lang.GetText(message))
         End If
     End Sub

     ''' <summary>
     ''' Moves to the 1-based position typed in the toolbar box; text that is not a number or is out
     ''' of range puts the current position back in the box.
     ''' </summary>
     Private Sub DoNavigationGoto()

         Dim newIndex As Integer = 0
         ' Stops the pending auto-jump so that one edit does not navigate twice.
         Me.AutoJumpToTimer.Enabled = False
         If Not Integer.TryParse(Me.ToolPositionTextBox.Text, newIndex) Then

             Me.ToolPositionTextBox.Text = Convert.ToString(Me._entries.Index + 1)
             Exit Sub
         End If

         ' Converts to a 0-based index: typing 5 selects index 4.
         newIndex -= 1
         ' Assigning Index makes the list raise its position-change events, which save the pending
         ' edit and redraw the form.
         If Me._entries.IsValidIndex(newIndex) Then

             Me._entries.Index = newIndex
         Else

             'Si ce n'est pas valide on remet le index courant
             Me.ToolPositionTextBox.Text = Convert.ToString(Me._entries.Index + 1)
         End If
     End Sub

     ''' <summary>
     ''' Shows the resource's culture and whether it is a language Addon or a personalized language
     ''' of the current company.
     ''' </summary>
     Private Sub UpdateAddonStatus()

         Me.AddonCultureToolStrip.Text = Culture.GetCultureAddonDisplayName(Me._resource)
         ' The company name is read from the application object only for resources that are not
         ' Addons.
         If TypeOf Me._resource Is Addon Then

             Me.AddonTypeToolStrip.Text = Lang.GetText(Lang.LanguageAddonLabel)
         Else

             Me.AddonTypeToolStrip.Text = String.Format(Lang.GetText(Lang.PersonalizedLanguageLabel), Foundation.Instances.Application.AppObject.Company.Name)
         End If
     End Sub

     ''' <summary>
     ''' Updates the status bar with the percentages of empty and revised entries and the number of
     ''' entries whose source has changed.
     ''' </summary>
     Private Sub UpdateTranslationStatus()

         ' The format "##0.00" always shows two decimals, for example 12.50.
         Me.EmptyResourceToolStrip.Text = String.Format(Lang.GetText(Lang.EmptyEntryStatus), GetPercentageEmptyEntries().ToString("##0.00"))
         Me.RevisedResourceToolStrip.Text = String.Format(Lang.GetText(Lang.RevisedEntryStatus), GetPercentageRevisedEntries().ToString("##0.00"))

         ' Entries that are not up to date equal the total minus the up-to-date count; for
         ' example, 120 total with 117 up to date gives 3.
         Dim CountOldEntries As Integer = Me._entries.TotalCount - Me._resource.Language.WorkProgress.Count(WorkProgessCountInfo.CountOfUpToDateSourceEntries)
         ' The label is hidden when every entry is up to date and uses the singular text for
         ' exactly one.
         If CountOldEntries <> 0 Then

             Me.SourceModifiedEntriesToolStrip.Text = If(CountOldEntries = 1, Lang.GetText(Lang.SourceTextModifiedOneEntry), String.Format(Lang.GetText(Lang.SourceTextModifiedXEntries), CountOldEntries))
             Me.SourceModifiedEntriesToolStrip.Visible = True
         Else
             Me.SourceModifiedEntriesToolStrip.Visible = False
         End If
     End Sub

     ''' <summary>
     ''' Empty share is (total minus non-empty) divided by total, times 100; for example, with 200
     ''' entries of which 150 are non-empty, (200-150)/200*100 gives 25.
     ''' </summary>
     Private Function GetPercentageEmptyEntries() As Single
         Dim totalEntriesCount As Integer = Me._entries.TotalCount
         ' The VB "/" operator divides in floating point, so integer counts do not truncate here.
         Return ((totalEntriesCount - Me._resource.Language.WorkProgress.Count(WorkProgessCountInfo.CountOfNotEmptyEntries)) / totalEntriesCount * 100)
     End Function

     ''' <summary>
     ''' Revised share is the revised count divided by the total, times 100; for example, 30 of 120
     ''' gives 25.
     ''' </summary>
     Private Function GetPercentageRevisedEntries() As Single
         Dim totalEntriesCount As Single = Me._entries.TotalCount

         Return (Me._resource.Language.WorkProgress.Count(WorkProgessCountInfo.CountOfRevisedEntries) / totalEntriesCount * 100)
     End Function

     ''' <summary>
     ''' Stores the edit box text in the current entry and marks both the file and the database copy
     ''' as changed; callers that are about to move pass False to skip the redraw.
     ''' </summary>
     Private Sub SetCurrentEntryText(ByVal refresh As Boolean)

         ' Setting Text can raise the list's EntryTextChanged, which sets the dirty flags again
         ' and redraws.
         Me._entries.CurrentItem.Text = Me.TranslationEditBox.Text
         Me._fileDirty = True
         Me._companyDirty = True
         If refresh Then Me.RefreshEntry()
     End Sub

     ''' <summary>
     ''' Asks for a language file, loads it on a worker thread under a progress bar, and installs
     ''' the result.
     ''' </summary>
     Private Sub BrowseForAddonFile()

         Dim filename As String = String.Empty

         ' The dialog starts in the user's Personal folder; the window handle is passed as a
         ' 32-bit value.
         If Foundation.Instances.Application.AppObject.Utils.ShowOpen(Me.Handle.ToInt32(), filename, EvmeVio.FileType.ftLanguage, False, Environment.GetFolderPath(Environment.SpecialFolder.Personal)) Then

             Dim task As New ModifyLanguageInterfaceTask(filename)
             TaskRunner.ExecuteWithProgressBar(task, TaskRunMode.NewThread, StatusUIDisplayMode.ProgressWithStatus, True, Lang.GetText(656))

             ' A load that fails or is cancelled leaves the current resource in place.
             Dim result As LanguageInterface = DirectCast(task.GetResult(), LanguageInterface)
             If result Is Nothing Then Exit Sub
             ' Only an Addon keeps the path it was loaded from; other resources are installed with
             ' no filename.
             If TypeOf result Is Addon Then

                 SetNewResource(result, filename)
             Else

                 SetNewResource(result)
             End If
         End If
     End Sub

     ''' <summary>
     ''' Imports through AddonHelper and replaces the current resource only when the import returns
     ''' something.
     ''' </summary>
     Private Sub ImportDLRInCompany()

         Dim dlr As LanguageResource = AddonHelper.ImportDLR()

         If dlr IsNot Nothing Then

             SetNewResource(dlr)
         End If
     End Sub

     ''' <summary>
     ''' Applies a LanguageResource to the database; returns False without a message for any other
     ''' type or for no resource.
     ''' </summary>
     Private Function ApplyDLRChanges() As Boolean

         If Me._resource Is Nothing OrElse Not TypeOf Me._resource Is LanguageResource Then
             Return False
         End If

         ' Commit both performs the write and reports success; the file dirty flag is left as it
         ' is.
         If DirectCast(Me._resource, LanguageResource).Commit Then

             Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.ApplingDLRSucceed), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
             Me._companyDirty = False
             Return True
         Else
             Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.ApplingDLRFailed), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
             Return False
         End If
     End Function

     ''' <summary>
     ''' Offers to save when the file is dirty. The return value and cancel work together: not dirty
     ''' gives True with cancel False; Yes gives SaveResource's result; No clears _fileDirty and
     ''' returns False; Cancel sets cancel True and returns True.
     ''' </summary>
     Private Function SaveIfDirty(ByRef [cancel] As Boolean) As Boolean
         Dim result As DialogResult

         If Not Me._fileDirty Then

             cancel = False
             Return True
         End If

         result = Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.SaveModifications), Me._appTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)

         ' The assignment sets cancel to whether the user pressed Cancel.
         cancel = result = DialogResult.Cancel
         If result = DialogResult.Yes Then

             Return Me.SaveResource()
         ElseIf result = DialogResult.No Then

             ' Declining discards the unsaved state for the callers that check _fileDirty
             ' afterwards.
             Me._fileDirty = False
             Return False
         End If

         ' Reached only on Cancel.
         Return True

     End Function

     ''' <summary>
     ''' For an Addon, checks the required identity fields; on failure it shows an error, opens the
     ''' property dialog once and checks again. Non-Addon resources always return False, so callers
     ''' test the type first.
     ''' </summary>
     Private Function CheckAddonProperties() As Boolean
         Dim succeed As Boolean

         If TypeOf Me._resource Is Addon Then

             succeed = Me.ValidateAddonIdent(DirectCast(Me._resource, Addon))
             If Not succeed Then
                 Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.EnterAddonProperties), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                 Me.ShowAddonProperties()
                 ' A second failure is returned to the caller as is, without opening the dialog
                 ' again.
                 succeed = Me.ValidateAddonIdent(DirectCast(Me._resource, Addon))
             End If

             Return succeed
         End If

         Return False
     End Function

     ''' <summary>
     ''' An Addon is valid only when its name, summary, details, author and website are non-empty
     ''' and at least one language is listed.
     ''' </summary>
     Private Function ValidateAddonIdent(ByVal addon As Addon) As Boolean

         Dim [id] As EvmeVio.IAddonId = addon.Identification
         Dim dev As EvmeVio.IAddonDeveloper = addon.Developer

         If String.IsNullOrEmpty([id].Name) Then Return False
         If String.IsNullOrEmpty([id].Summary) Then Return False
         If String.IsNullOrEmpty([id].Details) Then Return False
         If String.IsNullOrEmpty(dev.Author) Then Return False
         If String.IsNullOrEmpty(dev.Website) Then Return False

         ' A missing collection and an empty one are both rejected.
         Dim languages As VBA.Collection = [id].Languages
         If languages Is Nothing Then Return False
         If languages.Count = 0 Then Return False

         Return True
     End Function

     ''' <summary>
     ''' Saves the resource on a worker thread; an Addon must pass CheckAddonProperties first.
     ''' Returns True and clears _fileDirty only when the save task reports success.
     ''' </summary>
     Private Function SaveResource() As Boolean
         Dim Succeed As Boolean = True

         'Si c'est un addon il faut valider la déclaration de la license.
         If TypeOf Me._resource Is Addon Then

             ' A LanguageResource skips the property check and goes straight to saving.
             Succeed = Me.CheckAddonProperties()
         End If

         If Succeed Then

             Dim task As New SaveResourceToFileTask(Me._resource, Me._filename)
             TaskRunner.ExecuteWithProgressBar(task, TaskRunMode.NewThread, StatusUIDisplayMode.ProgressWithStatus, True, Lang.GetText(656))

             ' The filename is taken from the task before the result is checked, so it is updated
             ' even when the save fails.
             Me._filename = task.GetFilename()
             Dim result As Boolean = CType(task.GetResult(), Boolean)
             If result Then

                 'Le fichier n'est plus dirty
                 Me._fileDirty = False
                 Return True
             End If
         End If

         Return False
     End Function

#End Region

#Region "Événements fournis pour l'usage des classes héritées"

     ''' <summary>
     ''' Lets the publish dialog trigger the save-if-dirty prompt and learn the filename in use
     ''' after any save.
     ''' </summary>
     Private Sub HandleAskToSaveDirtyState(ByRef result As Boolean, ByRef filename As String)
         Dim succeed As Boolean

         ' The ByRef argument of SaveIfDirty receives the cancel flag here.
         result = Me.SaveIfDirty(succeed)
         filename = Me._filename
     End Sub

#End Region

#Region "Événement privé"

     ''' <summary>
     ''' Dispatches explorer bar clicks by item key; keys not listed are ignored.
     ''' </summary>
     Private Sub HandleTranslatorExplorerBarItemClick(ByVal sender As Object, ByVal e As Janus.Windows.ExplorerBar.ItemEventArgs) Handles TranslatorExplorerBar.ItemClick

         ' The keys must match the item keys defined on the explorer bar.
         Select Case e.Item.Key
             Case "AddonProperties"

                 Me.ShowAddonProperties()

             Case "AddonPublishing"

                 Me.PublishAddon()

             Case "ApplyAddonChanges"

                 Me.ApplyDLRChanges()

             Case "CloseApplication"

                 Me.Close()

             Case "Help"

                 Foundation.Instances.Application.AppObject.Utils.ShowHelp(3810)

             Case "TordezoWeb"

                 Me.BrowseTordezoWeb()

             Case "ForumWeb"

                 Me.BrowseForumWeb()
         End Select
     End Sub

     ''' <summary>
     ''' Hands the current list back through a ByRef argument; it is Nothing until a resource is
     ''' loaded.
     ''' </summary>
     Public Sub HandleAskForCurrentEntryList(ByRef entries As EntryList)

         entries = Me._entries
     End Sub

     ''' <summary>
     ''' A TextBox gets the clipboard operation directly; any other focused control receives the
     ''' keystroke through SendKeys instead, where "^C" means Ctrl+C.
     ''' </summary>
     Private Sub HandleCopyEvent(ByVal sender As Object, ByVal e As EventArgs) Handles MenuEditCopy.Click, ToolEditCopy.Click

         Dim activeTextBox As TextBox = TryCast(Me.ActiveControl, TextBox)

         If activeTextBox Is Nothing Then

             SendKeys.Send("^C")
         Else

             activeTextBox.Copy()
         End If
     End Sub

     ''' <summary>
     ''' Same routing as copy, with Ctrl+X for controls that are not a TextBox.
     ''' </summary>
     Private Sub HandleCutEvent(ByVal sender As Object, ByVal e As EventArgs) Handles MenuEditCut.Click, ToolEditCut.Click

         Dim activeTextBox As TextBox = TryCast(Me.ActiveControl, TextBox)

         If activeTextBox Is Nothing Then

             SendKeys.Send("^X")
         Else

             activeTextBox.Cut()
         End If
     End Sub

     ''' <summary>
     ''' Same routing as copy, with Ctrl+V for controls that are not a TextBox.
     ''' </summary>
     Private Sub HandlePasteEvent(ByVal sender As Object, ByVal e As EventArgs) Handles MenuEditPaste.Click, ToolEditPaste.Click

         Dim activeTextBox As TextBox = TryCast(Me.ActiveControl, TextBox)
         If activeTextBox Is Nothing Then

             SendKeys.Send("^V")
         Else

             activeTextBox.Paste()
         End If
     End Sub

     ''' <summary>
     ''' A text change made through the list, such as a replace, marks both copies dirty and redraws
     ''' the entry.
     ''' </summary>
     Private Sub HandleEntryListEntryTextChanged(ByVal entry As Extensibility.Languages.Resources.IEntry)

         Me._fileDirty = True
         Me._companyDirty = True
         RefreshDisplay()
     End Sub

     ''' <summary>
     ''' When the list drops its filter, the buttons, headers and toggles go back to their
     ''' unfiltered state.
     ''' </summary>
     Private Sub HandleEntryListFilterDisposed()

         RemoveFilter()
     End Sub

     ''' <summary>
     ''' Selects the first occurrence of the found text in the source or translation box, using the
     ''' comparison the search used, and moves focus there.
     ''' </summary>
     Private Sub HandleEntryListHighlightText(ByVal [source] As SearchInputSource, ByVal [textHighlight] As String, ByVal stringComp As StringComparison)

         If source = SearchInputSource.SearchInSourceSection Then

             Dim currentText As String = Me.SourceEditBox.Text
             Me.SourceEditBox.Select(currentText.IndexOf(textHighlight, 0, stringComp), textHighlight.Length)
             Me.SourceEditBox.Focus()
         Else

             Dim currentText As String = Me.TranslationEditBox.Text
             Me.TranslationEditBox.Select(currentText.IndexOf(textHighlight, 0, stringComp), textHighlight.Length)
             Me.TranslationEditBox.Focus()
         End If
     End Sub

     ''' <summary>
     ''' Runs before the list changes entry. A pending edit is stored without a redraw; an entry
     ''' left unchanged instead gets the automatic flag updates enabled in the options. The cancel
     ''' argument is never set, so the move always goes ahead.
     ''' </summary>
     Private Sub HandleBeforeEntryListIndexPositionChange(ByRef [cancel] As Boolean)

         ' String.Compare with its default options treats Nothing and an empty string as equal.
         If String.Compare(Me._entries.CurrentItem.Text, Me.TranslationEditBox.Text) <> 0 Then

             ' False skips RefreshEntry, because the position change that follows redraws the form
             ' anyway.
             Me.SetCurrentEntryText(False)
         Else

             'Si toutes les options sont désactivés on quitte la méthode
             If Not Me._autoRemoveRevisedFlag AndAlso Not Me._autoRemoveModifiedFlag Then Exit Sub
             'Si modification on met le flag à jour
             If Me._autoRemoveModifiedFlag Then Me._entries.CurrentItem.UpdateResourceVersion()
             'Si revision on retire le flag
             If Me._autoRemoveRevisedFlag Then Me._entries.CurrentItem.Revised = True
         End If
     End Sub

     ''' <summary>
     ''' Every move, whether by button, shortcut, search or goto, redraws through this handler.
     ''' </summary>
     Private Sub HandleEntryListIndexPositionChange(ByVal [index] As Integer)

         RefreshDisplay()
     End Sub

     ''' <summary>
     ''' The pattern becomes part of the filtered side's header text.
     ''' </summary>
     Private Sub HandleEntryListNewFilterApplied(ByVal [source] As SearchInputSource, ByVal [pattern] As String)

         RefreshDisplayFilter(source, pattern)
     End Sub

     ''' <summary>
     ''' Reports the result of a replace-all: zero replacements means either no match or an empty
     ''' list, and each case has its own message.
     ''' </summary>
     Private Sub HandleEntryListReplaceAllDone(ByVal [count] As Integer)

         ' A count of zero changes nothing, so the dirty flags stay as they are.
         If count = 0 Then

             If Me._entries.Count > 0 Then

                 Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.NoTextCriteria), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
             Else

                 Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.EmptyList), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
             End If
         Else

             ' Replacements edit the entries directly, so both copies are marked dirty before the
             ' redraw.
             Me._fileDirty = True
             Me._companyDirty = True
             RefreshDisplay()
             Foundation.Instances.Application.ShowMessage(String.Format(Lang.GetText(Lang.NTextModified), count), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
         End If

     End Sub

     ''' <summary>
     ''' A new source culture changes the source text shown, so the entry is redrawn.
     ''' </summary>
     Private Sub HandleEntryListSourceCultureChanged()

         Me.RefreshDisplay()
     End Sub

     ''' <summary>
     ''' The navigation handlers only move the list; the list's events handle saving and redrawing.
     ''' </summary>
     Private Sub HandleToolNavigMoveFirstClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolNavigMoveFirst.Click

         Me._entries.MoveFirst()
     End Sub

     Private Sub HandleToolNavigMovePreviousClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolNavigMovePrevious.Click

         Me._entries.MovePrevious()
     End Sub

     Private Sub HandleToolNavigMoveNextClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolNavigMoveNext.Click

         Me._entries.MoveNext()
     End Sub

     Private Sub HandleToolNavigMoveLastClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolNavigMoveLast.Click

         Me._entries.MoveLast()
     End Sub

     ''' <summary>
     ''' Uses the same logic as Enter and the auto-jump timer.
     ''' </summary>
     Private Sub HandleToolNavigGotoClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolNavigGoto.Click

         Me.DoNavigationGoto()
     End Sub

     ''' <summary>
     ''' Copies the chosen culture into the list; a filter on the source section is removed when the
     ''' culture key really changes.
     ''' </summary>
     Private Sub HandleSourceCultureComboBoxSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SourceCultureComboBox.SelectedIndexChanged
         Dim oldSourceCulture As LormeVio.ICulture = Me._entries.SourceCulture
         Dim selectedCulture As Object = Me.SourceCultureComboBox.SelectedItem

         ' A cleared selection leaves the list's source culture as it was.
         If selectedCulture IsNot Nothing AndAlso TypeOf selectedCulture Is CultureWrapper Then
             Me._entries.SourceCulture = DirectCast(selectedCulture, CultureWrapper).Culture
         End If

         ' A filter on the translation section does not depend on the source culture, so it is
         ' kept.
         If Me._entries.IsFiltered AndAlso Me._entries.FilterSource = SearchInputSource.SearchInSourceSection Then
             ' Selecting the same culture again keeps the source filter.
             If Me._entries.SourceCulture.Key <> oldSourceCulture.Key Then Me._entries.DisposeFilter()
         End If
     End Sub

     ''' <summary>
     ''' Bound to both the button and the replace menu item.
     ''' </summary>
     Private Sub HandleButtonFindAndReplaceClick(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFindAndReplace.Click, MenuNavigReplace.Click

         Me._replaceHelper.ShowFindReplaceForm()
     End Sub

     ''' <summary>
     ''' The Tag holds the button's current role: an untagged button or NewAction opens the filter
     ''' dialog, and DisposeAction, set by RefreshDisplayFilter, removes the active filter.
     ''' </summary>
     Private Sub HandleButtonFilterSourceClick(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFilterSource.Click

         ' Before any filter has run the Tag may be empty, so the button acts as a new filter.
         If Me.ButtonFilterSource.Tag Is Nothing OrElse Not TypeOf Me.ButtonFilterSource.Tag Is SearchEventAction Then

             Me.ApplyFilter(SearchInputSource.SearchInSourceSection)
             Exit Sub
         End If

         ' DisposeFilter makes the list raise FilterDisposed, which resets the buttons through
         ' RemoveFilter.
         If DirectCast(Me.ButtonFilterSource.Tag, SearchEventAction) = SearchEventAction.DisposeAction Then

             Me._entries.DisposeFilter()
         Else

             Me.ApplyFilter(SearchInputSource.SearchInSourceSection)
         End If
     End Sub

     ''' <summary>
     ''' Mirrors the source filter button for the translation section.
     ''' </summary>
     Private Sub HandleButtonFilterTranslationClick(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFilterTranslation.Click

         If Me.ButtonFilterTranslation.Tag Is Nothing OrElse Not TypeOf Me.ButtonFilterTranslation.Tag Is SearchEventAction Then

             Me.ApplyFilter(SearchInputSource.SearchInTranslationSection)
             Exit Sub
         End If

         If DirectCast(Me.ButtonFilterTranslation.Tag, SearchEventAction) = SearchEventAction.DisposeAction Then

             Me._entries.DisposeFilter()
         Else

             Me.ApplyFilter(SearchInputSource.SearchInTranslationSection)
         End If
     End Sub

     ''' <summary>
     ''' No Handles clause, so this runs only when attached somewhere else.
     ''' </summary>
     Private Sub HandleMenuNavigReplaceClick(ByVal sender As Object, ByVal e As EventArgs)

         Me._replaceHelper.ShowFindReplaceForm()
     End Sub

     ''' <summary>
     ''' Opens the filter dialog with the input source the filter helper last used.
     ''' </summary>
     Private Sub HandleMenuFilterCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuFilterCustom.Click

         Me._filterHelper.ShowFilterForm()
     End Sub

     ''' <summary>
     ''' Stores the edit only when it differs from the entry, then disables both buttons because
     ''' nothing is pending anymore.
     ''' </summary>
     Private Sub HandleAcceptTranslationButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles AcceptTranslationButton.Click

         ' The comparison is case-sensitive, so a change of case alone counts as an edit.
         If String.Compare(Me._entries.CurrentItem.Text, Me.TranslationEditBox.Text) <> 0 Then

             Me.SetCurrentEntryText(True)
         End If
         Me.AcceptTranslationButton.Enabled = False
         Me.CancelTranslationButton.Enabled = False
     End Sub

     ''' <summary>
     ''' Puts the entry's stored text back into the edit box, throwing the pending edit away.
     ''' </summary>
     Private Sub HandleCancelTranslationButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles CancelTranslationButton.Click

         Me.TranslationEditBox.Text = Me._entries.CurrentItem.Text
         Me.AcceptTranslationButton.Enabled = False
         Me.CancelTranslationButton.Enabled = False
     End Sub

     ''' <summary>
     ''' Searches the translation section from the next entry to the last for empty text, ignoring
     ''' case; there is no wrap-around to the first entry.
     ''' </summary>
     Private Sub HandleToolNavigNextEmptyClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolNavigNextEmpty.Click

         Me._entries.FindNextText(SearchInputSource.SearchInTranslationSection, String.Empty, Me._entries.Index + 1, Me._entries.Count - 1, StringComparison.InvariantCultureIgnoreCase, False)
     End Sub

     ''' <summary>
     ''' Filters on entries whose Revised value is False; ApplyFilter returns False when none match,
     ''' and the UI is then reset and the user told.
     ''' </summary>
     Private Sub HandleToolFilterNotEditedClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolFilterNotEdited.Click, MenuFilterTagNoEdited.Click

         'Si le filtre n'a pas marcher -> il n'y avait aucun résultat on supprime le filtre.
         If Not Me._entries.ApplyFilter(SearchOnEntryProperty.Revised, False) Then

             Me.RemoveFilter()
             Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.NoTextFilter), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
         End If
     End Sub

     ''' <summary>
     ''' Same pattern as the not-edited filter, on entries whose IsUpToDate value is False.
     ''' </summary>
     Private Sub HandlerToolFilterModifiedClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolFilterModified.Click, MenuFilterTagModified.Click

         'Si le filtre n'a pas marcher -> il n'y avait aucun résultat on supprime le filtre.
         If Not Me._entries.ApplyFilter(SearchOnEntryProperty.IsUpToDate, False) Then

             Me.RemoveFilter()
             Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.NoTextFilter), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
         End If
     End Sub

     ''' <summary>
     ''' Jumps to the next entry after the current one whose Revised value is False.
     ''' </summary>
     Private Sub HandleToolNavigNotEditedClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolNavigNotEdited.Click

         Me._entries.FindOnProperty(SearchOnEntryProperty.Revised, False, Me._entries.Index + 1, Me._entries.Count - 1, False)
     End Sub

     ''' <summary>
     ''' Jumps to the next entry after the current one whose IsUpToDate value is False.
     ''' </summary>
     Private Sub HandleToolNavigNextModifiedClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolNavigNextModified.Click

         Me._entries.FindOnProperty(SearchOnEntryProperty.IsUpToDate, False, Me._entries.Index + 1, Me._entries.Count - 1, False)
     End Sub

     ''' <summary>
     ''' The click has already toggled Checked, and the box means "not revised". For example, an
     ''' entry with Revised False shows checked; the click unchecks it, Checked (False) equals
     ''' Revised, so the buttons are enabled and Revised becomes True.
     ''' </summary>
     Private Sub HandleRevisedCheckBoxClick(ByVal sender As Object, ByVal e As EventArgs) Handles RevisedCheckBox.Click

         If Me._entries.CurrentItem.Revised = Me.RevisedCheckBox.Checked Then

             Me.AcceptTranslationButton.Enabled = True
             Me.CancelTranslationButton.Enabled = True
         End If
         ' Revised is written at once, before the user accepts or cancels the text.
         Me._entries.CurrentItem.Revised = Not Me.RevisedCheckBox.Checked
     End Sub

     ''' <summary>
     ''' Reacts only to the max-length option: its value is stored again and the current text is
     ''' validated anew.
     ''' </summary>
     Private Sub HandleParameterSaved(ByVal Parameter As RalleRix.CParamEditorParameter)

         ' Matches by comparing SourceValue with the setting key turned into a string.
         If Parameter.SourceValue = Convert.ToString(CObj(RalleRix.DalbeDor.dasTranslatorValidateMaximumLength)) Then

             Me._validateMaximumLength = Convert.ToBoolean(Parameter.Value)
             Me.ValidateResourceText()
         End If
     End Sub

     ''' <summary>
     ''' Enables accept and cancel only while the edit box differs from the stored translation, then
     ''' validates the text.
     ''' </summary>
     Private Sub HandleTranslationEditBoxTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TranslationEditBox.TextChanged

         Dim translation As String = Me._entries.CurrentItem.Text
         Dim textBox As String = Me.TranslationEditBox.Text

         ' AndAlso binds tighter than OrElse, so the texts count as equal when both are empty or
         ' Nothing, or when a case-sensitive comparison finds them identical.
         If String.IsNullOrEmpty(translation) AndAlso String.IsNullOrEmpty(textBox) OrElse String.Compare(translation, textBox, False) = 0 Then

             Me.AcceptTranslationButton.Enabled = False
             Me.CancelTranslationButton.Enabled = False
         Else

             Me.AcceptTranslationButton.Enabled = True
             Me.CancelTranslationButton.Enabled = True
         End If
         ' Validation runs on every change, including the one made when an entry is loaded.
         Me.ValidateResourceText()
     End Sub

     ''' <summary>
     ''' Keeps the warning pane from covering the edit box: showing the pane shrinks the box when
     ''' they overlap, and hiding it grows the box back.
     ''' </summary>
     Private Sub HandleWarningPaneVisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles WarningPane.VisibleChanged

         If Me.WarningPane.Visible Then

             'Soustrait la hauteur du tooltip de ce controle
             If (Me.TranslationEditBox.Top + Me.TranslationEditBox.Height) > Me.WarningPane.Top Then

                 ' Adjusts by the pane height minus one pixel; a 24-pixel pane changes the box by
                 ' 23.
                 Me.TranslationEditBox.Height -= Me.WarningPane.Height - 1
             End If
         Else
             ' The box grows back only if it currently ends above the pane's bottom edge.
             If (Me.TranslationEditBox.Top + Me.TranslationEditBox.Height) < (Me.WarningPane.Top + Me.WarningPane.Height) Then

                 'Ajoute la grandeur du tooltip à la hauteur
                 Me.TranslationEditBox.Height += Me.WarningPane.Height - 1
             End If
         End If
     End Sub

     ''' <summary>
     ''' Menu entry point for converting the current resource into an Addon.
     ''' </summary>
     Private Sub HandleMenuConvertDRLtoAddonClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuConvertDLRToAddon.Click

         ConvertDLRToSXL()
     End Sub

     ''' <summary>
     ''' Any save failure stays silent here apart from what SaveResource itself shows.
     ''' </summary>
     Private Sub HandleMenuSaveFileAddonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolSaveFileAddon.Click, toolStripMenuItem1.Click

         Me.SaveResource()
     End Sub

     ''' <summary>
     ''' The open shortcut also arrives here.
     ''' </summary>
     Private Sub HandleToolOpenFileAddonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolOpenFileAddon.Click

         Me.BrowseForAddonFile()
     End Sub

     ''' <summary>
     ''' Replaces the current resource only when the import returns something.
     ''' </summary>
     Private Sub HandleImportDlrMenuToolStripClick(ByVal sender As Object, ByVal e As EventArgs) Handles ImportDlrMenuToolStrip.Click

         Me.ImportDLRInCompany()
     End Sub

     ''' <summary>
     ''' Writes the resource through the same save task as SaveResource but skips the Addon property
     ''' check, and leaves _fileDirty as it was.
     ''' </summary>
     Private Sub HandleExportDlrMenuToolStripClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExportDlrMenuToolStrip.Click

         Dim task As New SaveResourceToFileTask(Me._resource, Me._filename)
         TaskRunner.ExecuteWithProgressBar(task, TaskRunMode.NewThread, StatusUIDisplayMode.ProgressWithStatus, True, Lang.GetText(656))

         ' Keeps whatever path the task used, so a later save writes to the same file.
         Me._filename = task.GetFilename()
     End Sub

     ''' <summary>
     ''' Menu entry point for applying a LanguageResource to the database.
     ''' </summary>
     Private Sub HandleApplyChangesClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuApplyChanges.Click

         Me.ApplyDLRChanges()
     End Sub

     ''' <summary>
     ''' Goes back to the welcome screen only after pending changes are resolved; the form is hidden
     ''' first and then closed.
     ''' </summary>
     Private Sub HandleOpenWelcome(ByVal sender As Object, ByVal e As EventArgs) Handles ToolOpenWelcome.Click, MenuOpenWelcome.Click

         ' A False result means the user cancelled, so the form stays open.
         If Me.CheckSaveNeeded Then

             Me.Hide()
             Program.Instance.ShowWelcome()
             ' Close raises FormClosing, which runs CheckSaveNeeded a second time, after the flags
             ' were already cleared by the first run.
             Me.Close()
         End If
     End Sub

     ''' <summary>
     ''' Closing is cancelled whenever pending work is not resolved.
     ''' </summary>
     Private Sub HandleTranslatorMainFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

         ' Every path that closes the form passes through this check.
         e.Cancel = Not Me.CheckSaveNeeded
     End Sub

     ''' <summary>
     ''' Resolves pending work before leaving: it stores any unaccepted edit, offers to apply
     ''' changes to the database when a connection exists, then offers a file save. Returns True
     ''' only when nothing was cancelled and the file is no longer dirty.
     ''' </summary>
     Private Function CheckSaveNeeded() As Boolean

         Dim result As DialogResult = DialogResult.None

         ' An enabled Accept button means the edit box holds an edit that was not accepted yet.
         If Me.AcceptTranslationButton.Enabled Then Me.SetCurrentEntryText(False)

         ' The database prompt is skipped entirely when there is no open connection.
         If Me._companyDirty AndAlso Foundation.Instances.Application.AppObject.Database.Connection IsNot Nothing Then

             Dim okToSave As Boolean = True

             ' An Addon must also pass the property check before it is committed; a failed check
             ' skips the commit without cancelling.
             If TypeOf Me._resource Is Addon Then

                 result = Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.ApplyAddonNow), Me._appTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                 okToSave = result = DialogResult.Yes
                 ' The property check can open the property dialog for the user to fill in.
                 If okToSave Then okToSave = Me.CheckAddonProperties()
             Else

                 result = Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.ApplyDLRNow), Me._appTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                 okToSave = result = DialogResult.Yes
             End If

             ' Answering No to the apply prompt skips the commit and leaves _companyDirty set.
             If okToSave Then

                 AddonHelper.CommitResourceToDatabase(Me._resource)
                 Me._companyDirty = False
             End If
         End If

         ' Cancel on the database prompt stops here, without the file prompt.
         If result = DialogResult.Cancel Then Return False

         Dim cancel As Boolean
         ' The return value of SaveIfDirty is not needed; the cancel flag and _fileDirty are
         ' checked instead.
         Me.SaveIfDirty(cancel)

         ' A failed save leaves _fileDirty set, which keeps the form open.
         Return Not cancel AndAlso Not Me._fileDirty
     End Function

     ''' <summary>
     ''' Shows the property dialog, which only does anything for an Addon.
     ''' </summary>
     Private Sub HandleAddonProperty(ByVal sender As Object, ByVal e As EventArgs) Handles MenuAddonProperty.Click

         Me.ShowAddonProperties()
     End Sub

     Private Sub HandleCloseTranslatorClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuCloseTranslator.Click

         Me.Close()
     End Sub

     ''' <summary>
     ''' Opens the same help topic as the explorer bar's Help item.
     ''' </summary>
     Private Sub HandleMenuShowHelpClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuShowHelp.Click

         Foundation.Instances.Application.AppObject.Utils.ShowHelp(3810)
     End Sub

     ''' <summary>
     ''' Focuses the translation box once the form is first shown.
     ''' </summary>
     Private Sub HandleTranslatorMainShown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown

         Me.TranslationEditBox.Focus()
     End Sub

     ''' <summary>
     ''' Opens the settings editor at the translator page, then reads all three options again so
     ''' that changes apply at once.
     ''' </summary>
     Private Sub HandleMenuOptionsClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuOptions.Click

         Foundation.Instances.Application.Settings.ShowEditor(Nothing, "Translator", "TranslatorGeneral", String.Empty)
         ' The values are read back after ShowEditor returns.
         Me._validateMaximumLength = Convert.ToBoolean(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasTranslatorValidateMaximumLength))
         Me._autoRemoveModifiedFlag = Convert.ToBoolean(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasTranslatorAutoRemoveModifiedFlag))
         Me._autoRemoveRevisedFlag = Convert.ToBoolean(Foundation.Instances.Application.Settings.GetSetting(RalleRix.DalbeDor.dasTranslatorAutoRemoveRevisedFlag))
     End Sub

     ''' <summary>
     ''' Menu entry point for publishing an Addon.
     ''' </summary>
     Private Sub HandleMenuPublishAddonClick(ByVal sender As Object, ByVal e As EventArgs) Handles MenuPublishAddon.Click

         Me.PublishAddon()
     End Sub

     ''' <summary>
     ''' Filters the translation section on an empty pattern, ignoring case.
     ''' </summary>
     Private Sub HandleToolFilterEmptyClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolFilterEmpty.Click, MenuFilterEmptyTranslation.Click

         ' The result is ignored, so an empty match shows no message here, unlike the tag filters.
         Me._entries.ApplyFilter(SearchInputSource.SearchInTranslationSection, "", StringComparison.InvariantCultureIgnoreCase)
     End Sub

     ''' <summary>
     ''' Fires after typing pauses in the position box and jumps to the typed position.
     ''' </summary>
     Private Sub HandleAutoJumpToTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles AutoJumpToTimer.Tick

         DoNavigationGoto()
     End Sub

     ''' <summary>
     ''' Each key restarts the timer, so the jump waits for a pause; Enter navigates at once.
     ''' </summary>
     Private Sub HandleToolPositionTextBoxKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ToolPositionTextBox.KeyUp

         ' Switching off before deciding resets the timer's countdown.
         Me.AutoJumpToTimer.Enabled = False
         If e.KeyCode = Keys.Enter Then

             DoNavigationGoto()
         Else

             Me.AutoJumpToTimer.Enabled = True
         End If
     End Sub

     ''' <summary>
     ''' After a change of interface language, rebuilds the filter labels, the entry display and the
     ''' status bar with the new texts.
     ''' </summary>
     Private Sub HandleRefreshLanguageEvent(ByVal onLanguageChange As Boolean) Handles MyBase.RefreshLanguageEvent

         ' The event can arrive before any resource is loaded.
         If Me._entries Is Nothing Then Exit Sub

         ' Filter headers contain translated text, so they are rebuilt from the list's stored
         ' source and pattern.
         If Me._entries.IsFiltered Then

             Me.RefreshDisplayFilter(Me._entries.FilterSource, Me._entries.FilterPattern)
         End If

         RefreshDisplay()

         'Rafraîchir les états des l'addon
         Me.UpdateAddonStatus()

     End Sub

     ''' <summary>
     ''' Brings the window to the foreground as it loads.
     ''' </summary>
     Private Sub HandleTranslatorMainLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

         Win32Helper.SetForegroundWindow(Me.Handle)
     End Sub

     ''' <summary>
     ''' Offers removal only for a LanguageResource, after a confirmation; the result of Remove
     ''' picks the message shown, and the form keeps the resource loaded either way.
     ''' </summary>
     Private Sub HandleToolRemoveDLRMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolRemoveDLRMenu.Click

         If TypeOf Me._resource Is LanguageResource AndAlso Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.RemoveDLR), Me._appTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
             If DirectCast(Me._resource, LanguageResource).Remove Then

                 Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.RemoveDLRSuccess), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
             Else

                 Foundation.Instances.Application.ShowMessage(Lang.GetText(Lang.RemoveDLRFailed), Me._appTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
             End If
         End If
     End Sub

#End Region
 End Class
End Namespace
