' Runs a multi-step wizard that can save a DLR file, asks for an add-on short name, and then
' converts the DLR into an SXL add-on, which it hands back to the caller. One Converter instance
' serves as every wizard page. The Steps value in _currentStep selects which panel, title,
' description and button states are reported; GetNextPage advances it and SetContext restores it
' from the page context. Moving forward goes through BeforePageChange, which validates or acts on
' the current step before the step changes. During the conversion the same instance is the task
' runner's status UI, forwarding text and progress to the progress page built for the
' ReadyToConvert step.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Imports Tordezo.Foundation
Imports Tordezo.Foundation.Graphics

Imports Tordezo.Common.Components
Imports Tordezo.Wizard
Imports Tordezo.Extensibility.Languages
Imports System.Windows.Forms
Imports System.Drawing

Imports TordezoForm = Tordezo.Core.TranslatableForm

Namespace Tordezo.Translator.Dialog
	
	Public Class Converter
		Implements IWizardPageHandler
		Implements IWizardPage
		Implements IStatusAgentUI
        Implements ITaskRunnerControlUI
		
		''' <summary>
		''' Set by SetContext and Nothing until the wizard has attached this page, which is why
		''' DonotSaveDLRRadionButton_CheckedChanged checks it before use.
		''' </summary>
		Private _wizard As IWizard
		Private _resource As LanguageResource
		''' <summary>
		''' Built anew by GetControlObject for the ReadyToConvert step and read by the status
		''' callbacks, which do nothing while it is Nothing.
		''' </summary>
		Private _progressPage As SimpleProgressPage
		
		''' <summary>
		''' Current wizard step; the Steps values are consecutive, so GetNextPage can advance simply
		''' by adding one.
		''' </summary>
		Private _currentStep As Steps = Steps.SaveDLR
        ''' <summary>
        ''' Result of the conversion task. It stays Nothing unless the ReadyToConvert step ran, and
        ''' is handed back through the ByRef addon argument of Display.
        ''' </summary>
        Private _addon As Addon = Nothing
		
		#Region "Wizard Static Hooks"
        ''' <summary>
        ''' Private so instances come only from Display; EnableControls at the end aligns the file
        ''' name box and browse button with the radio buttons' initial state.
        ''' </summary>
        Private Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            'Translate the form
            Instances.Application.Utils.InitializeForm(Me, "Common")

            ' AddHandler the OpenDialog Button
            AddHandler OpenDialogButton.Click, AddressOf FileDialogButtonClick
            EnableControls()
        End Sub
		
		'Static method to display the form.
		Public Shared Function Display(ByVal ressource As LanguageInterface, ByVal filename As String, ByRef addon As Addon) As Boolean
			' Each call builds a fresh Converter, so no step or result carries over between runs.
			Dim convert As New Converter

            Return convert._Display(ressource, filename, addon)
        End Function
		#End Region
        ' Actual display
        Private Function _Display(ByVal resource As LanguageInterface, ByVal filename As String, ByRef addon As Addon) As Boolean
            ' A non-Nothing filename preselects not saving and starts at NameDLR, skipping the
            ' save step; otherwise saving is preselected and the wizard starts at SaveDLR.
            If Not filename Is Nothing Then
                DonotSaveDLRRadionButton.Checked = True
                _currentStep = Steps.NameDLR
            Else
                SaveDLRRadionButton.Checked = True
                _currentStep = Steps.SaveDLR
            End If
            ' The cast requires the LanguageInterface passed in to be a LanguageResource,
            ' otherwise CType throws an InvalidCastException.
            _resource = CType(resource, LanguageResource)

            ' Blocks until the wizard closes; _addon is read afterwards, so addon comes back as
            ' Nothing if the conversion step was never run.
            Dim result As Boolean = WizardHelper.ShowWizard(Nothing, Me)
            addon = _addon
            Return result
        End Function

        Private Sub FileDialogButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            ' Resource text forms the description half of the dialog filter, and the pattern half
            ' is fixed to *.dlr.
            Dim DLRfilter As String = Core.Resources.GetInstance().ResourcesManager.GetString(965, "foundation")
			
			' open save dialog, asking to replace existing file.
			Using dlg As New SaveFileDialog
				dlg.Filter = DLRfilter + "|*.dlr"
				dlg.FileName = DLRFilenameTextBox.Text
				' No overwrite prompt here because PerformActionForThisStep asks about replacing
				' an existing file when the user moves past the save step.
				dlg.OverwritePrompt = False
			
				' specify default directory
				dlg.InitialDirectory = Instances.Application.GetDataPath(False)
			
				' execute dialog
				If dlg.ShowDialog() = DialogResult.OK Then
					DLRFilenameTextBox.Text = dlg.FileName
				End If
			End Using
        End Sub
		
		''' <summary>
		''' Runs only when moving forward, and returning False keeps the wizard on the current step.
		''' SaveDLR and NameDLR are validated with message boxes, while ReadyToConvert actually runs
		''' the conversion and then returns True.
		''' </summary>
		Private Function PerformActionForThisStep() As Boolean
			If _currentStep = Steps.SaveDLR Then
				If SaveDLRRadionButton.Checked AndAlso Not IsValidFilename() Then
					Instances.Application.ShowMessage(Lang.GetText(Lang.SpecifyDLRFilename), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
					Return False
				End If
				' Moving on needs no prompt when nothing is saved or when the text, passed through
				' AddonHelper.SetRightExtension with .dlr, names no existing file; otherwise the
				' user's Yes or No decides.
				If DonotSaveDLRRadionButton.Checked OrElse Not File.Exists(AddonHelper.SetRightExtension(DLRFilenameTextBox.Text, ".dlr")) Then
					Return True
				End If
				' ask user if we can overwrite existing file
				Return (Instances.Application.ShowMessage(Lang.GetText(Lang.OverwriteFile), Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
			End If
			If _currentStep = Steps.NameDLR Then
				If String.IsNullOrEmpty(AddonNameTextBox.Text) Then
					Instances.Application.ShowMessage(Lang.GetText(Lang.SpecifyAddonShortName), Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
					Return False
				End If
			ElseIf _currentStep = Steps.ReadyToConvert Then
				' _progressPage exists only if GetControlObject has already run for this step; its
				' text is cleared before the task starts reporting.
				If Not _progressPage Is Nothing Then
					_progressPage.Text = ""
				End If
				' The wizard is refreshed with False before the blocking task run and with True
				' after it.
				_wizard.Refresh(False)
				' The task gets the save choice, the raw file name text, the language resource and
				' the short name; TaskRunner runs it on a new thread with this instance as control
				' UI, and its result is cast to Addon.
				Dim task As IProgressBarTickerTask = New Utils.ConvertDLRToSXLTask(SaveDLRRadionButton.Checked, DLRFilenameTextBox.Text, _resource, AddonNameTextBox.Text)
				_addon = CType(TaskRunner.ExecuteWithProgressBar(task, TaskRunMode.NewThread, StatusUIDisplayMode.Normal, True, Me), Addon)
				_wizard.Refresh(True)
			End If
			Return True
		End Function
		
		#Region "IWizardPage Members"
		
		''' <summary>
		''' Always hands back this same instance; only the step changes, so the wizard asks the same
		''' object again for panel, title and button states.
		''' </summary>
		Sub GetNextPage(ByRef page As IWizardPage) Implements IWizardPage.GetNextPage
			_currentStep += 1
			
			page = Me
		End Sub
		
		Function HasNextPage() As Boolean Implements IWizardPage.HasNextPage
			' Done is the last step, so no page follows it.
			Return _currentStep < Steps.Done
		End Function
		
		Sub SetContext(ByVal Wizard As IWizard, ByVal pageContext As Object) Implements IWizardPage.SetContext
			' The page context is the Steps value that Context returned, so a stored context maps
			' straight back to its step.
			_currentStep = CType(pageContext, Steps)
			_wizard = Wizard
		End Sub
		
		Sub Activated() Implements IWizardPage.Activated
		End Sub
		
		''' <summary>
		''' Only Next runs validation or the conversion; any other direction is always allowed.
		''' </summary>
		Sub BeforePageChange(ByVal Direction As PageChangeEnum, ByRef canChangePage As Boolean) Implements IWizardPage.BeforePageChange
			If Direction = PageChangeEnum.pcNext Then
				canChangePage = PerformActionForThisStep()
			Else
				canChangePage = True
			End If
		End Sub
		
		''' <summary>
		''' Any step after ReadyToConvert falls through to the last text.
		''' </summary>
		ReadOnly Property Title() As String Implements IWizardPage.Title
			Get
				If _currentStep = Steps.SaveDLR Then
					Return Lang.GetText(1164)
				End If
				If _currentStep = Steps.NameDLR Then
                    Return Lang.GetText(1165)
                End If
                If _currentStep = Steps.ReadyToConvert Then
                    Return Lang.GetText(1266)
                End If
                Return Lang.GetText(1267)
			End Get
        End Property

        ''' <summary>
        ''' Only SaveDLR and NameDLR have a description; the other steps return Nothing.
        ''' </summary>
        ReadOnly Property Description() As String Implements IWizardPage.Description
            Get
                If _currentStep = Steps.SaveDLR Then
                    Return Lang.GetText(1158)
                End If
                If _currentStep = Steps.NameDLR Then
                    Return Lang.GetText(1166)
                End If
                If _currentStep = Steps.ReadyToConvert Then
                    Return Nothing
                End If
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Context() As Object Implements IWizardPage.Context
            Get
                Return _currentStep
            End Get
        End Property

        ''' <summary>
        ''' A new progress page is built each time ReadyToConvert is shown and kept in _progressPage
        ''' so the IStatusAgentUI members can update it; the Done step gets a new text page.
        ''' </summary>
        Function GetControlObject() As System.Windows.Forms.Control Implements IWizardPageHandler.GetControlObject
            If _currentStep = Steps.SaveDLR Then
                Return SaveDLRPanel
            End If
            If _currentStep = Steps.NameDLR Then
                Return AddonNamePanel
            End If
            If _currentStep = Steps.ReadyToConvert Then
                _progressPage = New SimpleProgressPage(Lang.GetText(1268))
                Return _progressPage
            End If
            Return New SimpleTextPage(Lang.GetText(1269))
        End Function

        ''' <summary>
        ''' Back is disabled at Done, which is only reached after the conversion step has passed
        ''' BeforePageChange.
        ''' </summary>
        Private Function BackEnabled() As ButtonStateEnum Implements IWizardPage.BackEnabled
            If _currentStep = Steps.Done Then
                Return ButtonStateEnum.bsDisabled
            End If
            Return ButtonStateEnum.bsEnabled
        End Function

        ''' <summary>
        ''' Next follows IsPageValid, so it depends on the current text box and radio button
        ''' contents.
        ''' </summary>
        Private Function NextEnabled() As ButtonStateEnum Implements IWizardPage.NextEnabled
            If IsPageValid() Then
                Return ButtonStateEnum.bsEnabled
            End If
            Return ButtonStateEnum.bsDisabled
        End Function

        ''' <summary>
        ''' Finish is offered only at Done, and Cancel below is offered everywhere except Done, so
        ''' the two never overlap.
        ''' </summary>
        Private Function FinishEnabled() As ButtonStateEnum Implements IWizardPage.FinishEnabled
            If _currentStep = Steps.Done Then
                Return ButtonStateEnum.bsEnabled
            End If
            Return ButtonStateEnum.bsDisabled
        End Function

        Private Function CancelEnabled() As ButtonStateEnum Implements IWizardPage.CancelEnabled
            If _currentStep <> Steps.Done Then
                Return ButtonStateEnum.bsEnabled
            End If
            Return ButtonStateEnum.bsDisabled
        End Function

        Private Sub Terminate() Implements IWizardPage.Terminate
        End Sub
		#End Region

        Private Sub SaveDLRPanel_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
            DLRFilenameTextBox.Focus()
        End Sub

        Private Sub AddonNamePanel_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
            AddonNameTextBox.Focus()
        End Sub
		
		''' <summary>
		''' If this runs while _Display sets the radio buttons, no wizard is attached yet, so only
		''' the control states are updated.
		''' </summary>
		Private Sub DonotSaveDLRRadionButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
			EnableControls()
			If _wizard Is Nothing Then
				Exit Sub
			End If
			_wizard.Refresh(True)
		End Sub
		
		''' <summary>
		''' The browse button follows the text box, so both are usable only while saving is
		''' selected.
		''' </summary>
		Private Sub EnableControls()
			DLRFilenameTextBox.Enabled = SaveDLRRadionButton.Checked
			OpenDialogButton.Enabled = DLRFilenameTextBox.Enabled
		End Sub
		
		''' <summary>
		''' A lighter check for enabling Next that only needs non-empty text; the full path check in
		''' IsValidFilename runs when Next is pressed.
		''' </summary>
		Private Function IsPageValid() As Boolean
			If _currentStep = Steps.SaveDLR Then
				Return DonotSaveDLRRadionButton.Checked OrElse DLRFilenameTextBox.Text.Length > 0
        	End If
			If _currentStep = Steps.NameDLR Then
				Return AddonNameTextBox.Text.Length > 0
			End If
			Return True
		End Function

		''' <summary>
		''' Empty and non-rooted paths are rejected before the pattern check.
		''' </summary>
		Private Function IsValidFilename() As Boolean
            If DLRFilenameTextBox.Text.Length = 0 Then
                Return False
            End If
            If Not Path.IsPathRooted(DLRFilenameTextBox.Text) Then
                Return False
            End If

            ' Accepts an optional drive letter plus backslash or a leading double backslash, then
            ' backslash-separated segments that contain none of / : * ? | < > or a double quote
            ' and neither start nor end with a dot or space, with . and .. allowed as directory
            ' segments. For example, C:\data\out.dlr matches but C:\data\out. does not.
            Const Regex_Drive_Root_Dir_File As String = "^(([a-zA-Z]:|\\)\\)?(((\.)|(\.\.)|([^\\/:\*\?""\|<>\. ](([^\\/:\*\?""\|<>\. ])|([^\\/:\*\?""\|<>]*[^\\/:\*\?""\|<>\. ]))?))\\)*[^\\/:\*\?""\|<>\. ](([^\\/:\*\?""\|<>\. ])|([^\\/:\*\?""\|<>]*[^\\/:\*\?""\|<>\. ]))?$"

            Return (New Regex(Regex_Drive_Root_Dir_File)).Match(DLRFilenameTextBox.Text).Success
        End Function

		Private Sub AnyTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
			_wizard.Refresh(True)
		End Sub

        Private Sub ShowCancelButton(ByVal state As Boolean, ByVal taskRunner As TaskRunner) Implements ITaskRunnerControlUI.ShowCancelButton
        End Sub

        ''' <summary>
        ''' The task runner takes its status agent from here, which is this instance, so progress
        ''' reaches the IStatusAgentUI members below.
        ''' </summary>
        Private ReadOnly Property StatusAgentUI() As IStatusAgentUI Implements ITaskRunnerControlUI.StatusAgentUI
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Updates that arrive before GetControlObject has created the progress page are dropped.
        ''' </summary>
        Private Sub SetText(ByVal text As String) Implements IStatusAgentUI.SetText
            If Not _progressPage Is Nothing Then
                _progressPage.ProgressText = text
            End If
        End Sub

        Private Sub SetExtraText(ByVal text As String) Implements IStatusAgentUI.SetExtraText
            ' Nothing
        End Sub

        ''' <summary>
        ''' Reports support only for single-bar mode, which is why SetProgressBarValue ignores its
        ''' index.
        ''' </summary>
        Private Function SetProgressBarCount(ByVal count As ProgressBarCount) As Boolean Implements IStatusAgentUI.SetProgressBarCount
            Return (count = ProgressBarCount.Single)
        End Function

        Private Sub SetProgressBarValue(ByVal index As Integer, ByVal progressValue As Double) Implements IStatusAgentUI.SetProgressBarValue
            If Not _progressPage Is Nothing Then
                _progressPage.Progress = progressValue
            End If
        End Sub

        Private Sub SetRemainingTime(ByVal text As String) Implements IStatusAgentUI.SetRemainingTime
            ' Nothing
        End Sub

        Private Sub Show(ByVal owner As Form, ByVal waited As Boolean) Implements IStatusAgentUI.Show
            ' Nothing
        End Sub

        Private Sub Close() Implements IStatusAgentUI.Close
            ' Nothing
        End Sub

        'Possible Steps for converting DLR to SXL
        Private Enum Steps
            ''' <summary>
            ''' Values start at 1 and must stay consecutive and in order, since GetNextPage adds one
            ''' and HasNextPage compares against Done.
            ''' </summary>
            SaveDLR = 1
            NameDLR = 2
            ReadyToConvert = 3
            Done = 4
        End Enum
		
	End Class
End Namespace
