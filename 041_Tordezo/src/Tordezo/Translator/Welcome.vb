Imports Tordezo.Wizard
Imports EvmeVio
Imports Tordezo.Foundation
Imports Tordezo.Common.Components
Imports Tordezo.Extensibility.Languages
Imports Tordezo.Translator.Utils

Namespace Tordezo.Translator
Public Class Welcome
    Inherits Tordezo.Core.TranslatableForm
    Implements IWizardPageHandler, IWizardPage

    Private _wizard As IWizard
    ''' <summary>
    ''' Set when loading the company DLR failed; see ModifyCompanyLanguageResources.
    ''' </summary>
    Private _createNewCompanyLanguageResources As Boolean = False

    ''' <summary>
    ''' _currentStep selects the panel, title and action of the page. _nextStep is the step
    ''' GetNextPage moves to once a forward move is allowed.
    ''' </summary>
    Private _currentStep As Welcome.Steps = Welcome.Steps.StartTranslation
    Private _nextStep As Welcome.Steps = Welcome.Steps.StartTranslation
    Private _isLastStep As Boolean = False

    Friend Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeControls()

    End Sub

#Region " Methods "


    ''' <summary>
    ''' Each call builds a new wizard form and returns what _Display reports.
    ''' </summary>
    Public Shared Function Display() As Boolean
        Using wizardForm As New Welcome
            Return wizardForm._Display
        End Using

    End Function

    Private Function _Display() As Boolean
        Application.Utils.InitializeForm(Me, "Common")
        ' The wizard always starts on the StartTranslation panel; GetNextPage and SetContext
        ' change the step afterwards.
        _currentStep = Steps.StartTranslation
        Dim result As Boolean = WizardHelper.ShowWizard(Nothing, Me)
        DisposeCultureListBox()
        Return result
    End Function


    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: InitializeControls
    '' Date: 23-08-2006
    '' Obj.: Initializes the controls on the page and fill the culture listbox
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub InitializeControls()

        ' Creating or modifying plug-ins is offered only to developers. The DLR options are
        ' checked by default, so other users can still proceed.
        CreatePluginRadioButton.Enabled = Program.Instance.IsDevelopper
        ModifyAddonRadionButton.Enabled = CreatePluginRadioButton.Enabled

        FillCultureListBox()
        EnableControls()

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: FillCultureListBox
    '' Date: 23-08-2006
    '' Obj.: Fill the culture listbox with the list of cultures
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub FillCultureListBox()
        ' Sorted is set before filling so that each item is inserted in text order. Both lists
        ' receive the same CultureWrapper instances.
        AddonCultureComboBox.Sorted = True
        DLRCultureListBox.Sorted = True

        Dim culture As CultureWrapper
        For Each culture In Translator.Culture.GetCopyableCultures
            AddonCultureComboBox.Items.Add(culture)
            DLRCultureListBox.Items.Add(culture)
        Next

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: DisposeCultureListBox
    '' Date: 23-08-2006
    '' Obj.: Dispose the culture listbox
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub DisposeCultureListBox()

        ' Clears the culture lists once the wizard has closed; the form itself is not disposed
        ' here.
        AddonCultureComboBox.Items.Clear()
        DLRCultureListBox.Items.Clear()

    End Sub

#End Region

#Region " Page Operations "

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: StartupTranslation
    '' Date: 23-08-2006
    '' Obj.: Get the destination page according to the selected action
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function StartupTranslation() As Boolean

        ' One of the two radio buttons is always checked (CreateResource by default), so _nextStep
        ' is always set here. Returning False simply advances to that panel.
        If CreateResourceRadioButton.Checked Then
            _nextStep = Steps.CreateResource

        ElseIf ModifyResourceRadionButton.Checked Then
            _nextStep = Steps.ModifyResource

        End If

        Return False

    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: CreateResource
    '' Date: 23-08-2006
    '' Obj.: Get the destination page according to the selected action. If the company DLR is chosen, we check the
    ''      database connection before creating it. Otherwise we go to the add-on creation page.
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function CreateResource(ByRef canChangePage As Boolean) As Boolean

        ' The plug-in path only advances to the CreateAddon panel. The DLR path checks the
        ' database connection first and may finish the wizard.
        If CreatePluginRadioButton.Checked Then
            _nextStep = Steps.CreateAddon

        ElseIf CreateDLRRadioButton.Checked Then
            Return CheckDatabase(canChangePage)

        End If

        canChangePage = True
        Return False

    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: CreateAddon
    '' Date: 23-08-2006
    '' Obj.: Create an add-on file base on a specific culture
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function CreateAddon(ByRef canChangePage As Boolean) As Boolean

        ' For a culture-based add-on, CreateNewAddon checks the selection and sets canChangePage.
        ' An empty add-on always finishes the wizard.
        If CreateAddonFromCultureRadioButton.Checked Then
            Return CreateNewAddon(canChangePage)

        ElseIf CreateEmptyAddonRadioButton.Checked Then
            canChangePage = True
            Return CreateEmptyAddon()

        Else
            canChangePage = True
            Return False

        End If

    End Function


    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: CreateDLR
    '' Date: 30-07-2006
    '' Obj.: Run the task that creates or loads the company DLR and displays the main screen
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function CreateDLR() As Boolean

        Dim modifyDLRTask As IProgressBarTickerTask = New ModifyCompanyDLRTask(Me)

        TaskRunner.ExecuteWithProgressBar( _
            modifyDLRTask, _
            TaskRunMode.CurrentThreadWithDoEvents, _
            StatusUIDisplayMode.Blocking, _
            True, _
            Lang.GetText(656))

        ' The result is the Boolean stored by ModifyCompanyLanguageResources: True once the main
        ' screen is shown, False when the wizard must stay open, for example to move on to the
        ' culture list.
        Return DirectCast(modifyDLRTask.GetResult, Boolean)

    End Function


    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: ModifyResource
    '' Date: 23-08-2006
    '' Obj.: Get the destination page according to the selected action in this page
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function ModifyResource(ByRef canChangePage As Boolean) As Boolean

        If ModifyAddonRadionButton.Checked Then
            Return BrowseForAddonFile(canChangePage)

        ElseIf ModifyDLRRadioButton.Checked Then
            Return CheckDatabase(canChangePage)

        Else
            canChangePage = True
            Return False

        End If

    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: SelectDatabase
    '' Date: 30-07-2006
    '' Obj.: Create the DLR in the current company or open another database first
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function SelectDatabase(ByRef canChangePage As Boolean) As Boolean

        If PersonalizedCurrentCieRadioButton.Checked Then
            ' Same order as in CheckDatabase: canChangePage must already be True when CreateDLR
            ' returns False for a missing DLR, so the wizard moves to the culture list.
            canChangePage = True
            Return CreateDLR()

        Else
            ' ChangeOpenDatabase closes the current database before calling OpenDatabase, because
            ' OpenDatabase returns True without prompting whenever a connection is still set.
            Return ChangeOpenDatabase(canChangePage)

        End If

    End Function


    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: ChangeOpenDatabase
    '' Date: 31-07-2006
    '' Obj.: Try to open a different database
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function ChangeOpenDatabase(ByRef canChangePage As Boolean) As Boolean

        ' Close the db
        Application.AppObject.Database.CloseDatabase()

        ' Try to open a new db
        If OpenDatabase() Then

            ' If the selection of a new db is successful then
            ' verify if it has DLR
            canChangePage = True
            Return CreateDLR()

        Else
            ' On failure the user stays on the SelectDatabase panel; the database closed above is
            ' not reopened here.
            canChangePage = False
            Return False

        End If
    End Function


#Region "Create and Modify Company DLR"

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: ModifyCompanyLanguageResources
    '' Date: 2007-04-02
    '' Obj.: Create the Company DLR if the user asks for it and return true
    ''      Modify the Company DLR if it exists and return true
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function ModifyCompanyLanguageResources() As Boolean

        ' This consumes the single tick registered under "ModifyCompanyDLR" in
        ' ModifyCompanyDLRTask.GetTickCount; the two keys must stay identical.
        StatusAgent.TickSingleProgressBar("ModifyCompanyDLR")

        ' The flag selects one of two passes. False loads the company's existing DLR; True builds
        ' a new one from the culture picked on the CreateDLR step. Activated resets it when the
        ' SelectDatabase step is shown, and a successful creation resets it below.
        If Not _createNewCompanyLanguageResources Then

            Dim lr As LanguageResource = Nothing

            Try
                lr = New LanguageResource
                lr.Language.Deserialize()
            Catch
                ' When the company DLR cannot be deserialized, this switches to creation mode and
                ' routes the wizard to the culture list. Returning False keeps the wizard open,
                ' and the callers have already set canChangePage to True, so the wizard moves to
                ' the CreateDLR panel.
                _createNewCompanyLanguageResources = True
                _nextStep = Steps.CreateDLR
                Return False
            End Try

            If lr IsNot Nothing Then
                Program.Instance.ShowMain(lr)
                Return True
            Else
                Application.ShowMessage( _
                    Lang.GetText(1270), _
                    Application.Title, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
                Return False
            End If

        End If

        ' This is a second guard; on the CreateDLR step ValidateCreateDLR has already rejected a
        ' missing selection.
        Dim selectedCulture As CultureWrapper = DirectCast(DLRCultureListBox.SelectedItem, CultureWrapper)

        If selectedCulture Is Nothing Then
            Application.ShowMessage( _
            Lang.GetText(Lang.ChooseTemplateLanguage), _
            Application.Title, _
            MessageBoxButtons.OK, _
            MessageBoxIcon.Error, _
            MessageBoxDefaultButton.Button1)
            Return False
        End If

        ' Reset so that a later call tries to load the existing DLR first.
        _createNewCompanyLanguageResources = False
        Dim rl As New LanguageResource(selectedCulture.Culture)

        rl.Language.Deserialize()

        Program.Instance.ShowMain(rl)
        Return True


    End Function


#End Region

#Region "BrowseForAddonFile"

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: BrowseForAddonFile
    '' Date: 30-07-2006
    '' Obj.: Browse for an add-on file, then open it in the main screen
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function BrowseForAddonFile(ByRef canChangePage As Boolean) As Boolean
        Dim DLRFile As String = String.Empty

        ' Starts False so that a cancelled file dialog or a failed open keeps the user on this
        ' panel.
        canChangePage = False

        ' Try to open the DLR file to verify if file is valid
        If Application.AppObject.Utils.ShowOpen(Me.Handle.ToInt32, DLRFile, FileType.ftSXLLanguage, False, System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)) Then
            Try
                Dim task As IProgressBarTickerTask = New ModifyLanguageInterfaceTask(DLRFile)

                TaskRunner.ExecuteWithProgressBar( _
                    task, _
                    TaskRunMode.CurrentThreadWithDoEvents, _
                    StatusUIDisplayMode.Blocking, _
                    True, _
                    Lang.GetText(656))

                ' The task result is Nothing, an Addon, or another LanguageInterface; only an
                ' Addon is opened in the main screen.
                Dim languageInterface As LanguageInterface = DirectCast(task.GetResult, LanguageInterface)

                If languageInterface Is Nothing Then
                    ' With nothing loaded, the wizard moves to _nextStep, which this method does
                    ' not change.
                    canChangePage = True
                    Return False

                ElseIf Not TypeOf languageInterface Is Addon Then
                    Application.ShowMessage( _
                        Lang.GetText(Lang.FileShouldBePluginNotDLR), _
                        Application.Title, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Error)
                    Return False

                Else
                    canChangePage = True
                    Program.Instance.ShowMain(DirectCast(languageInterface, Addon), DLRFile)
                    Return True

                End If


            Catch
                ' Error Opening File
                Application.ShowMessage( _
                    Lang.GetText(Lang.FileShouldBePlugin), _
                    Application.Title, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)

            End Try

        End If

        Return False

    End Function

#End Region

#Region " Database Connection"

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name:    OpenDatabase
    '' Date:    31-07-2006
    '' Obj.:    Verify if a database is opened
    ''          Will try to open the database if it is not.
    ''          Will return true if a database is opened
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function OpenDatabase() As Boolean

        ' If a connection is opened
        If Application.AppObject.Database.Connection IsNot Nothing Then
            ' An existing connection counts as open; the user is asked to select a database only
            ' when Connection is Nothing.
            Return True
        End If

        ' Try to select a database
        Return Application.AppObject.Database.SelectDatabase(30, False)

    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: CheckDatabase
    '' Date: 23-08-2006
    '' Obj.: Check if the company is connected.  If no, we try to open a database and create the Company DLR. If yes, the
    ''      user will be asked to work in this company or to open another one
    ''      
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function CheckDatabase(ByRef canChangePage As Boolean) As Boolean

        ' If we don't have a connection to the database then we try to open one
        If Application.AppObject.Database.Connection Is Nothing Then

            ' If the database opens, then we continue
            If OpenDatabase() Then
                ' canChangePage is set before CreateDLR because a missing DLR makes CreateDLR
                ' return False with _nextStep set to CreateDLR, and the wizard must then move to
                ' the culture list instead of staying here.
                canChangePage = True
                Return CreateDLR()

            Else
                ' No database could be opened, so the wizard stays on the current panel.
                canChangePage = False

            End If

        Else
            'Otherwise we have a connection, so we ask the user either to change the DB or to work in the current one
            canChangePage = True
            ' Already connected: the user first chooses between the current company and another
            ' one on the SelectDatabase panel.
            _nextStep = Steps.SelectDatabase

        End If

        Return False

    End Function

#End Region

#Region " Modify Addon "

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: CreateNewAddon
    '' Date: 30-07-2006
    '' Obj.: Create an add-on from the selected culture then display the main screen
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function CreateNewAddon(ByRef canChangePage As Boolean) As Boolean

        Dim selectedCulture As CultureWrapper = DirectCast(AddonCultureComboBox.SelectedItem, CultureWrapper)

        ' Verify that is culture is selected
        If Not selectedCulture Is Nothing Then

            Dim task As IProgressBarTickerTask = New CreateAddonFromCultureTask(selectedCulture.Culture)

            TaskRunner.ExecuteWithProgressBar( _
                task, _
                TaskRunMode.CurrentThreadWithDoEvents, _
                StatusUIDisplayMode.Blocking, _
                True, _
                Lang.GetText(656))

            Program.Instance.ShowMain(DirectCast(task.GetResult, Addon))
            canChangePage = True
            Return True

        Else
            ' No culture was selected, so the message is shown and the wizard stays on the
            ' CreateAddon panel.
            canChangePage = False
            Application.ShowMessage( _
                Lang.GetText(Lang.ChooseTemplateLanguage), _
                Application.Title, _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error, _
                MessageBoxDefaultButton.Button1)
        End If

        Return False

    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: CreateEmptyAddon
    '' Date: 30-07-2006
    '' Obj.: Create an empty add-on then display the main screen
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function CreateEmptyAddon() As Boolean

        Dim task As IProgressBarTickerTask = New CreateEmptyAddonTask

        TaskRunner.ExecuteWithProgressBar( _
            task, _
            TaskRunMode.CurrentThreadWithDoEvents, _
            StatusUIDisplayMode.Blocking, _
            True, _
            Lang.GetText(656))


        Program.Instance.ShowMain(DirectCast(task.GetResult, Addon))

        Return True

    End Function

#End Region

#End Region

#Region " Interface Implementation "

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: GetControlObject
    '' Date: 23-08-2006
    '' Obj.: Gets the current view to show according to the selected action that is determined in the previous view
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function GetControlObject() As System.Windows.Forms.Control Implements Wizard.IWizardPageHandler.GetControlObject

        ' Each step is shown by returning its panel. All panels live on this form, and the
        ' designer hides every one except StartUpTranslationPanel.
        Select Case _currentStep

            Case Steps.StartTranslation
                Return StartUpTranslationPanel

            Case Steps.CreateResource
                Return CreateResourcePanel

            Case Steps.CreateAddon
                Return CreateAddonPanel

            Case Steps.CreateDLR
                Return CreateDLRPanel

            Case Steps.ModifyResource
                Return ModifyResourcePanel

            Case Steps.SelectDatabase
                Return SelectDatabasePanel

            ' A value outside Steps gives no panel.
            Case Else
                Return Nothing

        End Select

    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: Title
    '' Date: 23-08-2006
    '' Obj.: Gets the page title according to _currentStep
    ''---------------------------------------------------------------------------------------------------------------------
    Private ReadOnly Property Title() As String Implements Wizard.IWizardPage.Title

        Get
            Select Case _currentStep

                Case Steps.StartTranslation
                    Return Lang.GetText(Lang.WelcomeTranslatorActionLabel)

                Case Steps.CreateResource
                    Return Lang.GetText(Lang.WelcomeCreateResourceTitleLabel)

                Case Steps.CreateAddon
                    Return Lang.GetText(Lang.WelcomeCreateAddonTitleLabel)

                Case Steps.CreateDLR
                    Return Lang.GetText(Lang.WelcomeLangTitleLabel)

                Case Steps.ModifyResource
                    Return Lang.GetText(Lang.WelcomeModifyResourceTitleLabel)

                Case Steps.SelectDatabase
                    Return Lang.GetText(Lang.WelcomeOpenCompanyTitleLabel)

                ' Unknown steps fall back to the title of the first step.
                Case Else
                    Return Lang.GetText(Lang.WelcomeTranslatorActionLabel)

            End Select

        End Get

    End Property

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: Description
    '' Date: 23-08-2006
    '' Obj.: Gets the page description according to _currentStep
    ''---------------------------------------------------------------------------------------------------------------------
    Private ReadOnly Property Description() As String Implements IWizardPage.Description
        Get
            Select Case _currentStep

                Case Steps.StartTranslation
                    ' Text 1103 is a format string that takes the application title.
                    Return String.Format(Lang.GetText(Lang.WelcomeDescriptionLabel), Application.Title)

                Case Steps.CreateResource
                    Return Lang.GetText(Lang.WelcomeCreateResourceTitleDescription)

                Case Steps.CreateAddon
                    Return Lang.GetText(Lang.WelcomeCreateAddonDescriptionLabel)

                Case Steps.CreateDLR
                    Return Lang.GetText(Lang.WelcomeLangDescriptionLabel)

                Case Steps.ModifyResource
                    Return Lang.GetText(Lang.WelcomeModifyResourceDescriptionLabel)

                Case Steps.SelectDatabase
                    Return Lang.GetText(Lang.WelcomeOpenCompanyDescriptionLabel)

                Case Else
                    Return Nothing

            End Select
        End Get
    End Property

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: Context
    '' Date: 23-08-2006
    '' Obj.: Returns the current step of the translation
    ''---------------------------------------------------------------------------------------------------------------------
    Private ReadOnly Property Context() As Object Implements Wizard.IWizardPage.Context
        Get
            ' The step is returned boxed as the page context; SetContext casts its pageContext
            ' back to Steps.
            Return _currentStep
        End Get
    End Property

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: SetContext
    '' Date: 23-08-2006
    '' Obj.: Defines the current Wizard and Step of the translation
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub SetContext(ByVal Wizard As Wizard.IWizard, ByVal pageContext As Object) Implements Wizard.IWizardPage.SetContext
        _wizard = Wizard
        ' pageContext is expected to hold the Steps value that Context returned for this page.
        _currentStep = DirectCast(pageContext, Welcome.Steps)
    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: Activated
    '' Date: 23-08-2006
    '' Obj.: When the page is activated, prepare the form with the right information, like showing the company name on
    ''      the database selection page.
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub Activated() Implements Wizard.IWizardPage.Activated


        ' Set the text of the page
        If _currentStep = Steps.SelectDatabase Then
            ' Reset so that the choice made on this panel first tries to load the chosen company's
            ' existing DLR, even if an earlier company had none.
            _createNewCompanyLanguageResources = False
            ' This step is reached only from CheckDatabase while Connection is set, so the company
            ' name is normally available. Otherwise DatabaseTitle keeps its previous text.
            If Not Application.AppObject.Database.Connection Is Nothing Then
                DatabaseTitle.Text = String.Format(Lang.GetText(Lang.YouAreConnectedTo), Application.AppObject.Company.Name)
            End If
        End If

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: Terminate
    '' Date: 23-08-2006
    '' Obj.: When the page is desactivated
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub Terminate() Implements Wizard.IWizardPage.Terminate

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: GetNextPage
    '' Date: 23-08-2006
    '' Obj.: Gets the next page in the assistant, usually it's the same one
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub GetNextPage(ByRef page As Wizard.IWizardPage) Implements Wizard.IWizardPage.GetNextPage

        ' Every step is a panel of this same form. Moving forward only replaces _currentStep with
        ' the step chosen in BeforePageChange and returns this page again, so if _nextStep was not
        ' changed, the same panel is shown again.
        _currentStep = _nextStep

        page = Me

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: HasNextPage
    '' Date: 23-08-2006
    '' Obj.: Returns true unless the current step is the last one
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function HasNextPage() As Boolean Implements Wizard.IWizardPage.HasNextPage
        Return Not _isLastStep
    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: BeforePageChange
    '' Date: 30-07-2006
    '' Obj.: When the user hits the next button, we execute the action of the current step
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub BeforePageChange(ByVal Direction As Wizard.PageChangeEnum, ByRef canChangePage As Boolean) Implements Wizard.IWizardPage.BeforePageChange
        ' Defaults to True so that steps which never touch canChangePage, such as
        ' StartTranslation, move on. A Back move is never intercepted.
        canChangePage = True

        If Direction = PageChangeEnum.pcNext Then

            Dim result As Boolean = False
            ' Refresh the cursor to wait mode
            Me.Cursor = Cursors.WaitCursor
            ' Refresh(False) is paired with Refresh(True) below, which runs only when the wizard
            ' stays open.
            _wizard.Refresh(False)

            Select Case _currentStep
                Case Steps.StartTranslation
                    result = StartupTranslation()

                Case Steps.CreateResource
                    result = CreateResource(canChangePage)

                Case Steps.CreateAddon
                    result = CreateAddon(canChangePage)

                Case Steps.CreateDLR
                    ' The culture choice is validated here rather than through NextEnabled, since
                    ' IsPageValid never rejects a page.
                    If Not ValidateCreateDLR() Then
                        canChangePage = False
                    Else
                        result = CreateDLR()
                    End If

                Case Steps.ModifyResource
                    result = ModifyResource(canChangePage)

                Case Steps.SelectDatabase
                    result = SelectDatabase(canChangePage)

            End Select

            ' All step handlers follow this convention. True means the main screen was opened and
            ' the wizard is finished. False leaves the wizard open, and canChangePage then decides
            ' between moving to _nextStep and staying on the current panel.
            If result Then
                _wizard.Finish()
            Else
                ' Refresh the cursor
                Me.Cursor = Cursors.Default
                _wizard.Refresh(True)
            End If
        End If
    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: BackEnabled
    '' Date: 23-08-2006
    '' Obj.: Defines if the back button should be enabled or not.
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function BackEnabled() As Wizard.ButtonStateEnum Implements Wizard.IWizardPage.BackEnabled
        Return ButtonStateEnum.bsEnabled
    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: NextEnabled
    '' Date: 23-08-2006
    '' Obj.: Defines if the next button should be enabled or not.
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function NextEnabled() As Wizard.ButtonStateEnum Implements Wizard.IWizardPage.NextEnabled
        ' IsPageValid returns True unconditionally, so Next is always enabled. Missing selections
        ' are caught in BeforePageChange, which shows a message instead.
        If IsPageValid() Then
            Return ButtonStateEnum.bsEnabled
        Else
            Return ButtonStateEnum.bsDisabled
        End If
    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: FinishEnabled
    '' Date: 23-08-2006
    '' Obj.: Defines if the finshed button should be enabled or not.
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function FinishEnabled() As Wizard.ButtonStateEnum Implements Wizard.IWizardPage.FinishEnabled
        ' Each step goes on with Next; the step that opens the editor finishes the wizard itself.
        Return ButtonStateEnum.bsDisabled
    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: CancelEnabled
    '' Date: 23-08-2006
    '' Obj.: Defines if the cancel button should be enabled or not.
    ''      We always enable it cause this page should be cancel
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function CancelEnabled() As Wizard.ButtonStateEnum Implements Wizard.IWizardPage.CancelEnabled
        Return ButtonStateEnum.bsEnabled
    End Function

#End Region

#Region " Control Event "

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: EnableControls
    '' Date: 23-08-2006
    '' Obj.: Enable or disable cotrols in the page
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub EnableControls()

        ' The combo box is usable only while the culture-based option is chosen; its
        ' CheckedChanged handler keeps this in sync.
        AddonCultureComboBox.Enabled = CreateAddonFromCultureRadioButton.Checked

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: IsPageValid
    '' Date: 23-08-2006
    '' Obj.: Returns if information in the page are valid 
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function IsPageValid() As Boolean

        Return True

    End Function

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: CreateAddonFromCultureRadioButton_CheckedChanged
    '' Date: 23-08-2006
    '' Obj.: When chosing to create a addon from a base culture
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub CreateAddonFromCultureRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        EnableControls()

    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: DLRCultureListboxDoubleClick
    '' Date: 30-07-2006
    '' Obj.: When doubleclicking on a culture it's like pressing next
    ''---------------------------------------------------------------------------------------------------------------------
    Private Sub DLRCultureListBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _wizard.MoveNext()
    End Sub

    ''---------------------------------------------------------------------------------------------------------------------
    '' Name: ValidateCreateDLR
    '' Date: 30-06-2006
    '' Obj.: We validate if the user selected a culture to translate.
    ''---------------------------------------------------------------------------------------------------------------------
    Private Function ValidateCreateDLR() As Boolean
        ' A Nothing selection also covers an empty list.
        Dim selectedCulture As CultureWrapper = DirectCast(DLRCultureListBox.SelectedItem, CultureWrapper)
        If selectedCulture Is Nothing Then

            Application.ShowMessage( _
                Lang.GetText(Lang.ChooseTemplateLanguage), _
                Application.Title, _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Error, _
                MessageBoxDefaultButton.Button1)
            Return False
        Else
            Return True
        End If
    End Function

#End Region

    ''' <summary>
    ''' Runs ModifyCompanyLanguageResources under a progress-bar dialog. CreateDLR reads its Boolean
    ''' result back through GetResult.
    ''' </summary>
    Private Class ModifyCompanyDLRTask
        Implements IProgressBarTickerTask, ITask

        Private _welcome As Welcome
        Private _result As Boolean = False

        Friend Sub New(ByVal welcome As Welcome)
            _welcome = welcome
        End Sub

        ''' <summary>
        ''' The keys registered here must match the names ticked while Execute runs.
        ''' "ModifyCompanyDLR" is ticked once at the start of ModifyCompanyLanguageResources.
        ''' </summary>
        Private Sub GetTickCount(ByVal SPBTC As SingleProgressBarTickContext) Implements IProgressBarTicker.GetTickCount
            'For the addition of the resource entries
            SPBTC.AddTicks("ModifyCompanyDLR", 1)

            'For the exploration of the database
            SPBTC.AddTicks("LoadResourceEntry", 40)
        End Sub

        Private Sub Execute(ByVal subTask As Object) Implements ITask.Execute
            ' The whole DLR load or creation runs inside the progress task, including its message
            ' boxes and the call to ShowMain.
            _result = _welcome.ModifyCompanyLanguageResources
        End Sub

        Private Function GetResult() As Object Implements ITask.GetResult
            Return _result
        End Function

        Private Function GetSubTasks() As Object() Implements ITask.GetSubTasks
            'No sub task
            Return Nothing
        End Function

        Private ReadOnly Property Name() As String Implements ITask.Name
            Get
                Return Lang.GetText(1219)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' These are the step identifiers held in _currentStep and _nextStep and passed to the wizard
    ''' as page context. Each maps to one panel in GetControlObject.
    ''' </summary>
    Private Enum Steps
        StartTranslation = 0
        CreateResource = 1
        CreateAddon = 2
        CreateDLR = 3
        ModifyResource = 4
        SelectDatabase = 5
    End Enum

End Class
End Namespace
