Namespace Core
    ''' <summary>
    ''' A non-visual object whose texts follow the display language: once registered with
    ''' TranslationEventWatcher, it raises RefreshLanguageEvent(True) when the language changes.
    ''' </summary>
    Public Class Translatable

        Public Event RefreshLanguageEvent(ByVal onLanguageChange As Boolean)

        Public Overridable Sub RefreshLanguage(ByVal onLanguageChange As Boolean)
            RaiseEvent RefreshLanguageEvent(onLanguageChange)
        End Sub

    End Class
End Namespace
