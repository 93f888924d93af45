' Edits an add-on's identification, developer and language properties in a modal dialog. Display
' stores the add-on and validation mode, fills the language list and shows the form;
' HandleAddonPropertyLoad then copies existing values into the controls through Post. On accept,
' ValidateProperties checks the required fields, and only if it passes does Fetch write the
' control values back into the add-on, filling defaults for a new id and looking up a developer
' prefix when one is needed. The dialog closes only when both steps succeed; error messages are
' keyed by control name and rebuilt when the language refreshes.
Imports Tordezo.Core
Imports Tordezo.Foundation
Imports System.ComponentModel
Imports Tordezo.Extensibility.Languages
Imports Tordezo.Extensibility.Languages.Publishing
Imports Tordezo.Translator.Utils
Imports BelraRen

Namespace Tordezo.Translator
Public Class AddonProperty
    Inherits TranslatableForm

#Region " Nested types "

    ''' <summary>
    ''' Selects the required fields: PartialProperties checks only name and language, while
    ''' AllProperties also checks summary, description, author and website.
    ''' </summary>
    Public Enum ValidationType
        AllProperties = 1
        PartialProperties = 2
    End Enum

#End Region

    Private _validationType As ValidationType

    ''' <summary>
    ''' Keys are control Name values; the validation helpers index by the checked control's name, so
    ''' a control without an entry here makes the lookup throw KeyNotFoundException.
    ''' </summary>
    Private _errorMessages As Dictionary(Of String, String)
    Private _addon As Addon

    ''' <summary>
    ''' Both fields and the language list must be in place before ShowDialog, because Post and
    ''' validation read them while the form is open; ShowDialog blocks until the form closes.
    ''' </summary>
    Public Sub Display(ByVal addon As Addon, ByVal valiationType As ValidationType)
        _addon = addon
        _validationType = valiationType
        Me.RetrieveLanguages()
        Me.ShowDialog()
    End Sub

    Public Sub New()
        Me.InitializeComponent()

        Me.InitializeErrorMessages()
    End Sub

#Region " Validation "

    ''' <summary>
    ''' A new dictionary replaces the old one on every call, so a language refresh swaps in freshly
    ''' translated messages instead of failing on duplicate keys.
    ''' </summary>
    Private Sub InitializeErrorMessages()
        _errorMessages = New Dictionary(Of String, String)(6)
        Me._errorMessages.Add(Me.NameEditBox.Name, Lang.GetText(Lang.MustProvideName))
        Me._errorMessages.Add(Me.AbstractEditBox.Name, Lang.GetText(Lang.MustProvideSummary))
        Me._errorMessages.Add(Me.LanguageComboBox.Name, Lang.GetText(Lang.MustProvideLanguage))
        Me._errorMessages.Add(Me.AuthorEditBox.Name, Lang.GetText(Lang.MustProvideAuthor))
        Me._errorMessages.Add(Me.UrlEditBox.Name, Lang.GetText(Lang.MustProvideWebsite))
        Me._errorMessages.Add(Me.DescriptionEditBox.Name, Lang.GetText(Lang.MustProvideDescription))
    End Sub
    Private Sub HandleEmptyEditBoxValidation(ByVal sender As Object, ByVal errorList As List(Of String))
        Dim editControl As Control

        editControl = CType(sender, Control)

        ' Whitespace-only text counts as empty, e.g. "   " trims to length 0 and adds that
        ' control's message.
        If editControl.Text.Trim().Length = 0 Then
            '
            ' Get the specific error message
            '
            errorList.Add(_errorMessages(editControl.Name))
        End If
    End Sub
    Private Sub HandleEmptyComboBoxValidation(ByVal sender As Object, ByVal errorList As List(Of String))
        Dim comboControl As ComboBox

        comboControl = CType(sender, ComboBox)

        ' Only SelectedItem is checked, so typed text with no selected item still fails.
        If comboControl.SelectedItem Is Nothing Then
            '
            ' Get the specific error message
            '
            errorList.Add(_errorMessages(comboControl.Name))
        End If
    End Sub
    Private Function ValidateProperties() As Boolean
        Dim errorList As List(Of String)

        errorList = New List(Of String)

        HandleEmptyEditBoxValidation(Me.NameEditBox, errorList)
        HandleEmptyComboBoxValidation(Me.LanguageComboBox, errorList)

        If _validationType = ValidationType.AllProperties Then
            HandleEmptyEditBoxValidation(Me.AbstractEditBox, errorList)
            HandleEmptyEditBoxValidation(Me.DescriptionEditBox, errorList)
            HandleEmptyEditBoxValidation(Me.AuthorEditBox, errorList)
            HandleEmptyEditBoxValidation(Me.UrlEditBox, errorList)
        End If

        ' Only the first error is shown, in check order, so an empty name plus an empty author
        ' reports just the name message.
        If errorList.Count > 0 Then
            Instances.Application.ShowMessage(errorList(0), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            Return False
        End If

        Return True
    End Function
#End Region

    Private Sub HandlePropertiesAcceptButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If ValidateProperties() Then
            If Fetch() Then
                Me.Close()
            End If
        End If
    End Sub
    Private Sub HandlerPropertiesCancelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub Post()
        Dim id As EvmeVio.IAddonId
        Dim developer As EvmeVio.IAddonDeveloper
        Dim selectedCulture As CultureWrapper = Nothing

        id = _addon.Identification
        developer = _addon.Developer

        ' An empty ID marks an add-on that Fetch has not yet set up, so a new add-on leaves the
        ' text boxes blank.
        If id.ID <> String.Empty Then
            '
            ' Fill the text boxes
            '
            Me.NameEditBox.Text = id.Name
            Me.AbstractEditBox.Text = id.Summary
            Me.DescriptionEditBox.Text = id.Details
            Me.AuthorEditBox.Text = developer.Author
            Me.UrlEditBox.Text = developer.Website
        End If

        If id.Languages Is Nothing OrElse id.Languages.Count = 0 Then
            Me.LanguageComboBox.SelectedItem = Nothing
        Else
            ' The entry at index 1 is converted to a string and looked up among the supported
            ' cultures; if no culture matches, the combo selection is left as it was.
            If Culture.SupportedCulturesDictionary().TryGetValue(id.Languages.Item(1).ToString(), selectedCulture) Then
                Me.LanguageComboBox.SelectedItem = selectedCulture
                ' After a successful lookup the found culture is normally not Nothing, so this
                ' disables the combo and keeps an already assigned language fixed.
                Me.LanguageComboBox.Enabled = (selectedCulture Is Nothing) ' Disable culture if it has been set now
            End If
        End If

    End Sub
    Private Function Fetch() As Boolean
        Dim id As EvmeVio.IAddonId
        Dim server As BelraRen.CScriptHelper
        Dim webHelper As Tordezo.Extensibility.Languages.Publishing.Helper
        Dim developer As EvmeVio.IAddonDeveloper

        Dim customPrefix As String
        Dim prefix As String
        Dim tmp, key As Object

        id = _addon.Identification
        server = New CScriptHelper
        webHelper = New Tordezo.Extensibility.Languages.Publishing.Helper(Nothing)

        developer = _addon.Developer

        '
        ' Default id data setup
        '
        If id.ID = String.Empty Then
            ' Format "b" gives braced GUID strings; an existing ID, key and version are never
            ' replaced.
            id.ID = Guid.NewGuid().ToString("b")
            id.PrivateKey = Guid.NewGuid().ToString("b")
            id.Version = "1.0.0"
        End If
        '
        ' Default add-on category is set to "Common"
        '
        If Not (id.Category IsNot Nothing AndAlso id.Category <> String.Empty) Then
            id.Category = Instances.Application.Languages.BuildLangsXML(CType(706, Integer), "Common", RalleRix.DataLocationEnum.dlApplication)
        End If
        '
        ' Default developer data setup
        '
        If developer IsNot Nothing AndAlso developer.DevCode IsNot Nothing AndAlso developer.DevPrefix IsNot Nothing Then
            ' 
            ' Nothing to do
            '
        Else
            customPrefix = Instances.Application.BusinessObjectsUtils.CustomPrefix
            ' A non-empty custom prefix requires a license and fetches a prefix for the customer
            ' code and entered name; a failed lookup returns False before name, summary and
            ' languages are written, so the dialog stays open.
            If Not String.IsNullOrEmpty(customPrefix) Then
                _addon.Licensing.RequiresLicense = EvmeVio.LicenseType.ltRequired
                developer.DevCode = Convert.ToString(Instances.Application.Licensing.ProductInfo.Customer)

                prefix = String.Empty

                If webHelper.RetrieveModuleID(developer.DevCode, Me.NameEditBox.Text, prefix) Then
                    developer.DevPrefix = prefix
                Else
                    Return False
                End If
            Else
                _addon.Licensing.RequiresLicense = EvmeVio.LicenseType.ltNoLicense
            End If
        End If

        id.Name = Me.NameEditBox.Text
        id.Summary = Me.AbstractEditBox.Text
        id.Details = Me.DescriptionEditBox.Text

        '
        ' The framework information
        '
        id.FrameworkVersion = Instances.Application.AppObject.FrameworkVersion
        id.FrameworkMinVersion = Instances.Application.AppObject.FrameworkMinVersion

        ' ValidateProperties always requires a selected language, so SelectedItem holds a
        ' CultureWrapper by the time Fetch runs.
        _addon.Language.Lcid = CType(Me.LanguageComboBox.SelectedItem, CultureWrapper).Culture.LCIDHex

        '
        ' Add-ons targeted languages
        '
        id.Languages = server.CreateCollection()

        ' Missing.Value fills the remaining optional arguments of the collection's Add call.
        tmp = System.Reflection.Missing.Value
        key = _addon.Language.Lcid
        id.Languages.Add(key, tmp, tmp, tmp)

        '
        ' Developer information
        '
        developer.Author = Me.AuthorEditBox.Text
        developer.Website = Me.UrlEditBox.Text

        Return True
    End Function
    Private Sub RetrieveLanguages()
        Dim cultureItem As CultureWrapper

        ' Keep the items sorted as they get added
        Me.LanguageComboBox.Sorted = True

        ' Populate the language combo box with the avalaible languages
        For Each cultureItem In Culture.SupportedCulturesDictionary().Values
            Me.LanguageComboBox.Items.Add(cultureItem)
        Next
    End Sub
    Private Sub HandleAddonPropertyLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The form is brought to the front before Post fills the controls.
        Win32Helper.SetForegroundWindow(Me.Handle)
        Me.Post()
    End Sub

#Region " Language "

    ''' <summary>
    ''' The flag is not used; only the validation messages are rebuilt here.
    ''' </summary>
    Private Sub HandleRefreshLanguageEvent(ByVal onLanguageChange As Boolean)
        ' Keep the error messages in the current language
        Me.InitializeErrorMessages()
    End Sub

#End Region

End Class
End Namespace
