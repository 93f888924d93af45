' Shows a modeless find-and-replace window whose buttons and text boxes are wired to a
' caller-supplied SearchHelper. Display stores the helper before wiring, then returns False at
' once, because Show does not wait for the window to close.
Imports System.Windows.Forms
Imports Tordezo.Translator.Utils

Namespace Tordezo.Translator
Public Class FindReplace
    Inherits Tordezo.Core.TranslatableForm

    Private _helper As SearchHelper
    Friend Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Function Display( _
        ByVal helper As SearchHelper) As Boolean

        _helper = helper

        InitializeControls()

        ' Display dialog
        Show()

  
        Return False
    End Function

    Private Sub InitializeControls()
        
        _helper.SetHandlerFindTextButton(FindButton)
        _helper.SetHandlerReplaceButton(ReplaceButton)
        _helper.SetHandlerReplaceAllButton(ReplaceAllButton)
        _helper.SetHandlerFindTextComboBox(FindTextComboBox)
        _helper.SetHandlerReplaceTextComboBox(ReplaceComboBox)
        _helper.SetHandlerMatchCaseCheckBox(MatchCaseCheckBox)
        _helper.SetHandlerMatchWholeWordCheckBox(MatchWholeWordCheckBox)
        ' This window has no source or translation choice, so the search target is fixed to the
        ' translation section here.
        _helper.InputSource = SearchInputSource.SearchInTranslationSection

        AddHandler CloseButton.Click, AddressOf HandleCloseButtonClick
    End Sub


    Private Sub HandleCloseButtonClick( _
        ByVal sender As Object, ByVal e As System.EventArgs)
        Close()
    End Sub


    ''' <summary>
    ''' Brings the window to the front when it first loads.
    ''' </summary>
    Private Sub HandleFindReplaceLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Win32Helper.SetForegroundWindow(Me.Handle)
    End Sub
End Class
End Namespace
