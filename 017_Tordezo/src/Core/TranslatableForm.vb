Imports System.Windows.Forms

Namespace Core
    ''' <summary>
    ''' A form whose texts follow the display language. Its controls' tags (lng=id) give their
    ''' texts in the Common project when the form loads, before its Load handlers, and again when
    ''' the display language changes. RefreshLanguageEvent is raised with False when the form
    ''' loads, so handlers fill their texts once, and with True each time the display language
    ''' changes while the form is open.
    ''' </summary>
    Public Class TranslatableForm
        Inherits Form

        Public Event RefreshLanguageEvent(ByVal onLanguageChange As Boolean)

        Public Overridable Sub RefreshLanguage(ByVal onLanguageChange As Boolean)
            If onLanguageChange Then Foundation.Resources.TranslateControl(Me, Lang.Project)
            RaiseEvent RefreshLanguageEvent(onLanguageChange)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            Foundation.Resources.TranslateControl(Me, Lang.Project)
            MyBase.OnLoad(e)
            TranslationEventWatcher.RegisterListener(Me)
            RefreshLanguage(False)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            TranslationEventWatcher.UnregisterListener(Me)
            MyBase.OnFormClosed(e)
        End Sub

    End Class
End Namespace
