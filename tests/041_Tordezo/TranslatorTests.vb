Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Tordezo.Extensibility.Languages
Imports Tordezo.Foundation
Imports Tordezo.Translator
Imports Xunit

''' <summary>
''' The company's personalized language (DLR), as the welcome wizard creates it and the editor
''' works on it, on the framework and SQL Server stand-ins. Run under xvfb-run.
''' </summary>
Public Class TranslatorTests
    Implements IClassFixture(Of TranslatorFixture), IDisposable

    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>The answers waiting for the dialogs of those class names, in order.</summary>
    Private Shared ReadOnly _answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))()

    Private ReadOnly _timer As New Timer With {.Interval = 100}

    Public Sub New(ByVal fixture As TranslatorFixture)
        AddHandler _timer.Tick, AddressOf AnswerDialogs
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
        _answers.Clear()
    End Sub

    ''' <summary>The next dialog of that class that the program opens gets the answer.</summary>
    Private Shared Sub Answer(ByVal formType As String, ByVal answer As Action(Of Form))
        _answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(formType, answer))
    End Sub

    ''' <summary>
    ''' A dialog waiting for its answer gets it; any other message box is closed at once, as its
    ''' user would with OK.
    ''' </summary>
    Private Shared Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        Dim forms As List(Of Form) = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        If _answers.Count > 0 Then
            Dim waiting As Form = forms.LastOrDefault(Function(f) f.GetType().Name = _answers.Peek().Key)
            If waiting IsNot Nothing Then
                _answers.Dequeue().Value.Invoke(waiting)
                Return
            End If
        End If
        For Each box As Form In forms.Where(Function(f) f.GetType().Name = "MessageBoxForm")
            box.Close()
        Next
    End Sub

    ''' <summary>The control of that name on the form.</summary>
    Private Shared Function Item(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>The editor's menu or tool bar item of that name.</summary>
    Private Shared Function Tool(Of T As ToolStripItem)(ByVal main As TranslatorMain, ByVal name As String) As T
        Return DirectCast(GetType(TranslatorMain).GetProperty(name, Any).GetValue(main, Nothing), T)
    End Function

    ''' <summary>Clicks the editor's menu or tool bar item of that name.</summary>
    Private Shared Sub Click(ByVal main As TranslatorMain, ByVal name As String)
        Tool(Of ToolStripItem)(main, name).PerformClick()
    End Sub

    ''' <summary>Answers the next file dialog with the file.</summary>
    Private Shared Sub ChooseFile(ByVal file As String)
        Answer("DialogForm", Sub(f)
                                 Dim dialog As Object = f.GetType().GetField("owner", Any).GetValue(f)
                                 DirectCast(GetType(FileDialog).GetField("fileNameComboBox", Any).GetValue(dialog), ComboBox).Text = file
                                 DirectCast(GetType(FileDialog).GetField("openSaveButton", Any).GetValue(dialog), Button).PerformClick()
                             End Sub)
    End Sub

    ''' <summary>Answers the next message box with Yes.</summary>
    Private Shared Sub AnswerYes()
        Answer("MessageBoxForm", Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick())
    End Sub

    ''' <summary>Types the translation and gives the warnings the editor then shows.</summary>
    Private Shared Function Warns(ByVal main As TranslatorMain, ByVal text As String) As Integer()
        Item(Of TextBox)(main, "TranslationEditBox").Text = text
        Dim notifier As Object = GetType(TranslatorMain).GetField("_notifier", Any).GetValue(main)
        Dim contains As MethodInfo = notifier.GetType().GetMethod("ContainsMessage", Any)
        Return {657, 716, 717, 718, 719}.Where(Function(id) CBool(contains.Invoke(notifier, New Object() {id}))).ToArray()
    End Function

    ''' <summary>
    ''' The DLR of the company starts from the French culture, its first text is edited and
    ''' accepted in the editor, applied to the company database, read back from it, and removed.
    ''' </summary>
    <Fact>
    Public Sub CompanyLanguageIsCreatedEditedAppliedAndRemoved()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Using main As New TranslatorMain(resource)
            main.Show()
            Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "maintenant", Item(Of TextBox)(main, "SourceEditBox").Text)
            Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "maintenant", Item(Of TextBox)(main, "TranslationEditBox").Text)

            Item(Of TextBox)(main, "TranslationEditBox").Text = "&Fichier/Ouvrir {0}" & vbCrLf & "tout de suite"
            Item(Of Button)(main, "AcceptTranslationButton").PerformClick()
            Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "tout de suite", resource.Language.Entries(0).Text)
            Assert.True(CBool(GetType(TranslatorMain).GetMethod("ApplyDLRChanges", Any).Invoke(main, Nothing)))
        End Using

        Dim stored As New LanguageResource()
        stored.Language.Deserialize()
        Assert.Equal(resource.Guid, stored.Guid)
        Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "tout de suite", stored.Language.Entries(0).Text)

        stored.Remove()
        Assert.Throws(Of Exception)(Function() New LanguageResource())
    End Sub

    ''' <summary>
    ''' The editor calls no InitializeForm: its base class shows the texts of its tags, the title's,
    ''' a menu's drop-down item's and the side bar's, on load and again when the language changes.
    ''' </summary>
    <Fact>
    Public Sub EditorShowsTheTextsOfItsTags()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Using main As New TranslatorMain(resource)
            main.Show()
            main.Text = ""
            Instances.Application.Events.RaiseDelegateLanguageChange()
            Assert.Equal("Tordezo Translator", main.Text)
            Assert.Equal("Exit the Translator", Tool(Of ToolStripItem)(main, "MenuCloseTranslator").Text)
            Assert.Equal("Translator tasks", Item(Of Janus.Windows.ExplorerBar.ExplorerBar)(main, "TranslatorExplorerBar").Groups("TaskTranslator").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Under the French add-on's culture, as the configuration names it, the editor shows the
    ''' add-on's texts of its tags, the default culture's where the add-on has none.
    ''' </summary>
    <Fact>
    Public Sub EditorShowsTheTextsOfTheDisplayCulture()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Instances.Application.Languages.SetDisplayCulture("040C")
        Try
            Using main As New TranslatorMain(resource)
                main.Show()
                Assert.Equal("Traducteur Tordezo", main.Text)
                Assert.Equal("Exit the Translator", Tool(Of ToolStripItem)(main, "MenuCloseTranslator").Text)
            End Using
        Finally
            Instances.Application.Languages.SetDisplayCulture("0409")
        End Try
    End Sub

    ''' <summary>
    ''' The editor's Source language list names each installed language once: English, whose
    ''' system resource is the language file's, and the French add-on.
    ''' </summary>
    <Fact>
    Public Sub SourceLanguagesNameEachInstalledLanguageOnce()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Using main As New TranslatorMain(resource)
            main.Show()
            Assert.Equal({"English", "Français"}, Item(Of ComboBox)(main, "SourceCultureComboBox").Items.Cast(Of Object)().Select(Function(c) c.ToString()).ToArray())
        End Using
    End Sub

    ''' <summary>Presses the wizard's Next, or closes the wizard when Next is not shown.</summary>
    Private Shared Sub PressNext(ByVal wizard As Form)
        Dim nextButton As Button = Item(Of Button)(wizard, "cmdNext")
        If nextButton.Visible Then nextButton.PerformClick() Else wizard.Close()
    End Sub

    ''' <summary>
    ''' The welcome wizard, behind the start, as a user goes through it with Next: a new
    ''' translation, the company's DLR, the current company, then the company's copyable cultures,
    ''' French chosen. It leaves the editor on the French DLR, the French add-on's texts as its source,
    ''' built on the thread that runs the wizard.
    ''' </summary>
    <Fact>
    Public Sub WelcomeWizardLeadsToTheEditor()
        Dim programType As Type = GetType(TranslatorMain).Assembly.GetType("Tordezo.Translator.Program")
        Dim program As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(programType)
        Dim forms As New Queue(Of Form)()
        programType.GetField("_appForms", Any).SetValue(program, forms)
        programType.GetField("_program", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, program)
        Dim cultures As String() = Nothing
        Answer("WizardForm", Sub(f) GetType(Form).GetMethod("OnActivated", Any).Invoke(f, New Object() {EventArgs.Empty}))
        Answer("WizardForm", AddressOf PressNext)
        Answer("WizardForm", AddressOf PressNext)
        Answer("WizardForm", AddressOf PressNext)
        Answer("WizardForm", Sub(f)
                                 Dim list As ListBox = Item(Of ListBox)(f, "DLRCultureListBox")
                                 cultures = list.Items.Cast(Of Object)().Select(Function(c) c.ToString()).ToArray()
                                 list.SelectedIndex = 0
                                 PressNext(f)
                             End Sub)
        Try
            Welcome.Display()
        Finally
            programType.GetField("_program", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, Nothing)
        End Try
        Assert.Equal({"Français"}, cultures)
        Using main As TranslatorMain = DirectCast(forms.Single(), TranslatorMain)
            main.Show()
            Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "maintenant", Item(Of TextBox)(main, "SourceEditBox").Text)
            ' Its menus' drop-downs were made on this thread, which runs its message loop.
            Assert.False(Tool(Of ToolStripItem)(main, "MenuCloseTranslator").Owner.InvokeRequired)
        End Using
    End Sub

    ''' <summary>
    ''' Closing with unsaved changes, No to the company's, Yes to the file's and no file chosen: the
    ''' save fails and the editor stays open.
    ''' </summary>
    <Fact>
    Public Sub TheEditorStaysOpenWhenItsSaveOnClosingFails()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Using main As New TranslatorMain(resource)
            main.Show()
            Item(Of TextBox)(main, "TranslationEditBox").Text = "&Fichier/Ouvrir {0}" & vbCrLf & "vite"
            Item(Of Button)(main, "AcceptTranslationButton").PerformClick()
            Answer("MessageBoxForm", Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "No").PerformClick())
            AnswerYes()
            Answer("DialogForm", Sub(f) f.Close())
            main.Close()
            Assert.True(main.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' The translation keeps the source's counts of &amp;, / and {n} and its line breaks, and stays
    ''' within 130 % of the longest text of the installed cultures; each fault shows its warning.
    ''' </summary>
    <Fact>
    Public Sub TranslationIsCheckedAgainstTheSource()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Using main As New TranslatorMain(resource)
            main.Show()
            Assert.Empty(Warns(main, "&Fichier/Ouvrir {0}" & vbCrLf & "a"))
            Assert.Equal({716}, Warns(main, "Fichier/Ouvrir {0}" & vbCrLf & "a"))
            ' The warning shows below the translation, which makes room for it.
            Dim translation As TextBox = Item(Of TextBox)(main, "TranslationEditBox"), pane As Control = Item(Of Control)(main, "WarningPane")
            Assert.True(pane.Visible)
            Assert.True(translation.Bottom <= pane.Top)
            Assert.Equal({717}, Warns(main, "&Fichier Ouvrir {0}" & vbCrLf & "a"))
            Assert.Equal({718}, Warns(main, "&Fichier/Ouvrir" & vbCrLf & "a"))
            Assert.Equal({719}, Warns(main, "&Fichier/Ouvrir {0} a"))
            Assert.Equal({657}, Warns(main, "&Fichier/Ouvrir {0}" & vbCrLf & "maintenant, tout de suite"))
        End Using
    End Sub

    ''' <summary>
    ''' The editor's jobs on the DLR started from French (entries: the French text, then three
    ''' empty): the status percentages, navigation (next empty, go to, next not revised), find,
    ''' replace all, the clipboard, the filters (empty translations; a source text through the
    ''' filter window) and the options, whose revision setting the next move follows; then, on a DLR
    ''' with a text from an older source, the next modified entry and the modified filter.
    ''' </summary>
    <Fact>
    Public Sub EditorNavigatesFindsReplacesAndFilters()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Using main As New TranslatorMain(resource)
            main.Show()
            Dim position As ToolStripItem = Tool(Of ToolStripItem)(main, "ToolPositionTextBox")
            Dim translation As TextBox = Item(Of TextBox)(main, "TranslationEditBox")
            Assert.Equal("75.00 % empty", Tool(Of ToolStripItem)(main, "EmptyResourceToolStrip").Text)

            ' Leaving an entry unchanged marks it revised (the default setting).
            Click(main, "ToolNavigNextEmpty")
            Assert.Equal("Save", Item(Of TextBox)(main, "SourceEditBox").Text)
            position.Text = "4"
            Click(main, "ToolNavigGoto")
            Assert.Equal("{0} % revised", Item(Of TextBox)(main, "SourceEditBox").Text)
            Assert.Equal("50.00 % revised", Tool(Of ToolStripItem)(main, "RevisedResourceToolStrip").Text)
            Click(main, "ToolNavigNotEdited")
            Assert.Equal("3", position.Text)

            Item(Of RadioButton)(main, "TranslationRadioButton").PerformClick()
            Item(Of ComboBox)(main, "SearchComboBox").Text = "fichier"
            Item(Of Button)(main, "FindButton").PerformClick()
            Assert.Equal("1", position.Text)
            Item(Of Button)(main, "ButtonFindAndReplace").PerformClick()
            Using replace As Form = System.Windows.Forms.Application.OpenForms.OfType(Of FindReplace)().Single()
                Item(Of ComboBox)(replace, "FindTextComboBox").Text = "Fichier"
                Item(Of ComboBox)(replace, "ReplaceComboBox").Text = "Dossier"
                Item(Of Button)(replace, "ReplaceAllButton").PerformClick()
            End Using
            Assert.Equal("&Dossier/Ouvrir {0}" & vbCrLf & "maintenant", resource.Language.Entries(0).Text)
            Assert.Equal(resource.Language.Entries(0).Text, translation.Text)

            main.ActiveControl = translation
            translation.SelectAll()
            Click(main, "MenuEditCut")
            Assert.Equal("", translation.Text)
            Click(main, "MenuEditPaste")
            Assert.Equal(resource.Language.Entries(0).Text, translation.Text)

            Click(main, "ToolFilterEmpty")
            Click(main, "ToolNavigMoveLast")
            Assert.Equal("3", position.Text)
            Item(Of Button)(main, "ButtonFilterTranslation").PerformClick()
            Assert.Equal("4", position.Text)
            Answer("Filter", Sub(f)
                                 Item(Of ComboBox)(f, "FilterTextComboBox").Text = "save"
                                 Item(Of Button)(f, "ApplyFilterButton").PerformClick()
                             End Sub)
            Item(Of Button)(main, "ButtonFilterSource").PerformClick()
            Assert.Equal("1", position.Text)
            Assert.Equal("Save", Item(Of TextBox)(main, "SourceEditBox").Text)
            Item(Of Button)(main, "ButtonFilterSource").PerformClick()

            Try
                Answer("Form", Sub(f)
                                   Item(Of CheckBox)(f, "dasTranslatorAutoRemoveRevisedFlag").Checked = False
                                   Item(Of Button)(f, "OK").PerformClick()
                               End Sub)
                Click(main, "MenuOptions")
                GetType(Control).GetMethod("OnClick", Any).Invoke(Item(Of CheckBox)(main, "RevisedCheckBox"), New Object() {EventArgs.Empty})
                Click(main, "ToolNavigMoveFirst")
                Assert.Equal("75.00 % revised", Tool(Of ToolStripItem)(main, "RevisedResourceToolStrip").Text)
            Finally
                Instances.Application.Settings.LetSetting(RalleRix.DalbeDor.dasTranslatorAutoRemoveRevisedFlag, True)
            End Try
        End Using

        ' A DLR whose third text was translated from an older source text: the next modified
        ' entry, the modified filter; leaving the entry unchanged brings it up to date.
        Dim document As New Xml.XmlDocument()
        document.LoadXml("<language schemaVersion=""2"" lcid=""040C"" guid=""{DLR}""><project name=""Common"" count=""4""><entry id=""1"" rev=""1"" ver=""1"">Ouvrir</entry><entry id=""3"" rev=""1"" ver=""1"">Enregistrer</entry><entry id=""1113"" rev=""1"" ver=""0"">{0} % vide</entry><entry id=""1114"" rev=""1"" ver=""1"">{0} % revu</entry></project></language>")
        Dim older As New LanguageResource(document)
        older.Language.Deserialize()
        Using main As New TranslatorMain(older)
            main.Show()
            Dim position As ToolStripItem = Tool(Of ToolStripItem)(main, "ToolPositionTextBox")
            Click(main, "ToolNavigNextModified")
            Assert.Equal("3", position.Text)
            Assert.True(Item(Of Label)(main, "EntrySourceModifiedLabel").Visible)
            Click(main, "ToolFilterModified")
            Assert.Equal("1", position.Text)
            Assert.Equal("{0} % empty", Item(Of TextBox)(main, "SourceEditBox").Text)
            Item(Of Button)(main, "ButtonFilterSource").PerformClick()
            Assert.Equal("3", position.Text)
            Click(main, "ToolNavigMoveFirst")
            Click(main, "ToolNavigNextModified")
            Assert.Equal("1", position.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The File jobs: the edited DLR is saved to a file, opened again, exported, imported into the
    ''' company (DynaLanguages) and removed from it; a language add-on is saved to its file and
    ''' opened again, also after the DLR, its side bar with no room for the item it hides.
    ''' </summary>
    <Fact>
    Public Sub LanguagesAreSavedOpenedImportedAndRemoved()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
            resource.Language.Deserialize()
            Using main As New TranslatorMain(resource)
                main.Show()
                Item(Of TextBox)(main, "TranslationEditBox").Text = "&Fichier/Ouvrir {0}" & vbCrLf & "vite"
                Item(Of Button)(main, "AcceptTranslationButton").PerformClick()
                ChooseFile(Path.Combine(folder, "company"))
                Click(main, "toolStripMenuItem1")
                Assert.True(File.Exists(Path.Combine(folder, "company.dlr")))

                Item(Of TextBox)(main, "TranslationEditBox").Text = ""
                Item(Of Button)(main, "AcceptTranslationButton").PerformClick()
                ChooseFile(Path.Combine(folder, "company.dlr"))
                Click(main, "ToolOpenFileAddon")
                Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "vite", Item(Of TextBox)(main, "TranslationEditBox").Text)

                ChooseFile(Path.Combine(folder, "export"))
                Click(main, "ExportDlrMenuToolStrip")
                ChooseFile(Path.Combine(folder, "export.dlr"))
                Click(main, "ImportDlrMenuToolStrip")
                Dim stored As New LanguageResource()
                stored.Language.Deserialize()
                Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "vite", stored.Language.Entries(0).Text)
                AnswerYes()
                Click(main, "ToolRemoveDLRMenu")
                Assert.Throws(Of Exception)(Function() New LanguageResource())
            End Using

            Dim addon As Addon = AddonHelper.CreateAddonFromCulture(Instances.Application.Languages.Cultures("040C"))
            addon.Identification.Name = "Français du Québec"
            addon.Identification.Summary = "French"
            addon.Identification.Details = "French texts"
            addon.Developer.Author = "Translator"
            addon.Developer.Website = "http://127.0.0.1/"
            Using main As New TranslatorMain(addon, Nothing)
                main.Show()
                ChooseFile(Path.Combine(folder, "french"))
                Click(main, "toolStripMenuItem1")
                ChooseFile(Path.Combine(folder, "french.sxl"))
                Click(main, "ToolOpenFileAddon")
                Dim opened As Addon = DirectCast(GetType(TranslatorMain).GetField("_resource", Any).GetValue(main), Addon)
                Assert.NotSame(addon, opened)
                Assert.Equal("Français du Québec", opened.Identification.Name)
                Assert.Equal(addon.Identification.ID, opened.Identification.ID)
                ' Opened on the DLR, then on the add-on again: the side bar gives the Apply item, which
                ' an add-on hides, no room.
                ChooseFile(Path.Combine(folder, "company.dlr"))
                Click(main, "ToolOpenFileAddon")
                ChooseFile(Path.Combine(folder, "french.sxl"))
                Click(main, "ToolOpenFileAddon")
                Dim tasks As Janus.Windows.ExplorerBar.ExplorerBarGroup = Item(Of Janus.Windows.ExplorerBar.ExplorerBar)(main, "TranslatorExplorerBar").Groups("TaskTranslator")
                Assert.Equal(tasks.Bounds.Bottom, tasks.Items("CloseApplication").Bounds.Top)
            End Using
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' Behind the developer licence (the stand-in refuses it), as the editor's conversion goes on
    ''' once it passes: the Converter wizard makes an add-on of the DLR, not saving the DLR first,
    ''' under the name given.
    ''' </summary>
    <Fact>
    Public Sub ConverterMakesAnAddonOfTheDLR()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Dim addon As Addon = Nothing
        Answer("WizardForm", Sub(f) GetType(Form).GetMethod("OnActivated", Any).Invoke(f, New Object() {EventArgs.Empty}))
        Answer("WizardForm", Sub(f)
                                 Item(Of RadioButton)(f, "DonotSaveDLRRadionButton").Checked = True
                                 Item(Of Button)(f, "cmdNext").PerformClick()
                             End Sub)
        Answer("WizardForm", Sub(f)
                                 Item(Of TextBox)(f, "AddonNameTextBox").Text = "Français"
                                 Item(Of Button)(f, "cmdNext").PerformClick()
                             End Sub)
        Answer("WizardForm", Sub(f)
                                 Item(Of Button)(f, "cmdNext").PerformClick()
                                 Item(Of Button)(f, "cmdFinish").PerformClick()
                             End Sub)
        Assert.True(Dialog.Converter.Display(resource, Nothing, addon))
        Assert.Equal("Français", addon.Identification.Name)
        Assert.Equal("040C", addon.Language.Lcid)
        Assert.Equal("&Fichier/Ouvrir {0}" & vbCrLf & "maintenant", addon.Language.Entries(0).Text)
    End Sub

    ''' <summary>
    ''' Behind the developer licence, the add-on properties of an add-on made from the French
    ''' culture: Accept keeps the window open while a property (the website) is missing, then takes
    ''' the properties into the add-on, its language from the list.
    ''' </summary>
    <Fact>
    Public Sub AddonPropertiesAreCheckedAndTaken()
        Dim addon As Addon = AddonHelper.CreateAddonFromCulture(Instances.Application.Languages.Cultures("040C"))
        Dim properties As Form = Nothing, keptOpen As Boolean
        Answer("AddonProperty", Sub(f)
                                    properties = f
                                    Item(Of TextBox)(f, "NameEditBox").Text = "Français"
                                    Item(Of TextBox)(f, "AbstractEditBox").Text = "French"
                                    Item(Of TextBox)(f, "DescriptionEditBox").Text = "French texts"
                                    Item(Of TextBox)(f, "AuthorEditBox").Text = "Translator"
                                    f.BeginInvoke(New Action(AddressOf Item(Of Button)(f, "PropertiesAcceptButton").PerformClick))
                                End Sub)
        Answer("MessageBoxForm", Sub(box)
                                     keptOpen = properties.Visible
                                     box.Close()
                                     Item(Of TextBox)(properties, "UrlEditBox").Text = "http://127.0.0.1/"
                                     properties.BeginInvoke(New Action(AddressOf Item(Of Button)(properties, "PropertiesAcceptButton").PerformClick))
                                 End Sub)
        Using form As New AddonProperty()
            form.Display(addon, AddonProperty.ValidationType.AllProperties)
        End Using
        Assert.True(keptOpen)
        Assert.Equal("Français", addon.Identification.Name)
        Assert.Equal("French texts", addon.Identification.Details)
        Assert.Equal("http://127.0.0.1/", addon.Developer.Website)
        Assert.Equal("040C", addon.Language.Lcid)
        Assert.Equal(EvmeVio.LicenseType.ltNoLicense, addon.Licensing.RequiresLicense)
    End Sub

    ''' <summary>The editor's Help opens the Translator's topic (3810) in the host's help viewer.</summary>
    <Fact>
    Public Sub HelpShowsTheTranslatorTopic()
        Dim resource As New LanguageResource(Instances.Application.Languages.Cultures("040C"))
        resource.Language.Deserialize()
        Dim output As TextWriter = Console.Out
        Using main As New TranslatorMain(resource), written As New StringWriter()
            Console.SetOut(written)
            Try
                Click(main, "MenuShowHelp")
            Finally
                Console.SetOut(output)
            End Try
            Assert.Equal("ShowHelp 3810", written.ToString().Trim())
        End Using
    End Sub
End Class
