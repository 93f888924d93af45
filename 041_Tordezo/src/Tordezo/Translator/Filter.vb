' Shows a modal filter dialog whose controls are wired to a caller-supplied SearchHelper, which
' handles the filter text, options and buttons. Display has to store the helper before
' InitializeControls hands it each control. The form itself only adds closing on Apply, Cancel or
' Enter in the filter text box, and brings itself to the foreground when it loads.
Imports System.Windows.Forms
Imports Tordezo.Translator.Utils

Namespace Tordezo.Translator
Public Class Filter
    Inherits Tordezo.Core.TranslatableForm

    Private _helper As SearchHelper
    Friend Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Does not return until the dialog closes, because ShowDialog is modal.
    ''' </summary>
    Public Sub Display( _
        ByVal helper As SearchHelper)

        _helper = helper
        InitializeControls()
      
        ' Display dialog
        ShowDialog()
       
    End Sub

    Private Sub InitializeControls()
      
        _helper.SetHandlerFilterTextComboBox(FilterTextComboBox)
        _helper.SetHandlerApplyFilterButton(ApplyFilterButton)
        _helper.SetHandlerDisposeFilterButton(CancelFilterButton)
        _helper.SetHandlerMatchCaseCheckBox(MatchCaseCheckBox)
        _helper.SetHandlerMatchWholeWordCheckBox(MatchWholeWordCheckBox)
        _helper.SetHandlerSourceRadioButton(SourceRadioButton)
        _helper.SetHandlerTranslationRadioButton(TranslationRadionButton)

        ' These close handlers are added after the helper's wiring of the same buttons, so closing
        ' happens in addition to whatever the helper attached.
        AddHandler ApplyFilterButton.Click, AddressOf HandleCloseButtonClick
        AddHandler CancelFilterButton.Click, AddressOf HandleCloseButtonClick
        AddHandler FilterTextComboBox.KeyDown, AddressOf HandleCloseOnEnterKeyPressed
    End Sub


    Private Sub HandleCloseButtonClick( _
        ByVal sender As Object, ByVal e As System.EventArgs)

        Close()
    End Sub

    Private Sub HandleCloseOnEnterKeyPressed( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Only Enter closes the dialog; every other key is left to the combo box.
        If e.KeyCode = Keys.Enter Then

            HandleCloseButtonClick(sender, e)
        End If

    End Sub

  

    Private Sub HandleFilterLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Win32Helper.SetForegroundWindow(Me.Handle)
    End Sub
End Class
End Namespace
