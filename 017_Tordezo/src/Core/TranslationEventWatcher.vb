Imports RalleRix

Namespace Core
    ''' <summary>
    ''' Passes the framework's language change on to the registered Translatable objects and
    ''' TranslatableForm forms. Application.InitFramework attaches it, Application.Dispose
    ''' detaches it.
    ''' </summary>
    Public NotInheritable Class TranslationEventWatcher

        ''' <summary>
        ''' Holds each registered Translatable and TranslatableForm once, since Register skips an
        ''' object already present. DisposeHandler empties it.
        ''' </summary>
        Private Shared _listeners As New List(Of Object)
        ''' <summary>
        ''' The events object the handlers were added to, or Nothing when none are attached.
        ''' AttachHandler adds nothing twice, and DisposeHandler removes the handlers from that same
        ''' object.
        ''' </summary>
        Private Shared _events As CAppEvents

        Private Sub New()
        End Sub

        Public Shared Sub AttachHandler()
            If _events Is Nothing Then
                _events = Application.GetInstance().Events
                ' Both events call the same handler, so each time either one is raised, every
                ' listener refreshes.
                AddHandler _events.AfterLanguageChanged, AddressOf LanguageChanged
                AddHandler _events.DelegateLanguageChange, AddressOf LanguageChanged
            End If
        End Sub

        Public Shared Sub DisposeHandler()
            If _events IsNot Nothing Then
                RemoveHandler _events.AfterLanguageChanged, AddressOf LanguageChanged
                RemoveHandler _events.DelegateLanguageChange, AddressOf LanguageChanged
                _events = Nothing
            End If
            ' Runs even when no handlers were attached, so listeners never outlive a dispose.
            _listeners.Clear()
        End Sub

        Public Shared Sub RegisterListener(ByVal listener As Translatable)
            Register(listener)
        End Sub

        Public Shared Sub RegisterListener(ByVal listener As TranslatableForm)
            Register(listener)
        End Sub

        Public Shared Sub UnregisterListener(ByVal listener As Object)
            _listeners.Remove(listener)
        End Sub

        Private Shared Sub Register(ByVal listener As Object)
            If Not _listeners.Contains(listener) Then
                _listeners.Add(listener)
            End If
        End Sub

        ''' <summary>
        ''' Each listener is told once; a listener may unregister itself while being told.
        ''' </summary>
        Private Shared Sub LanguageChanged()
            ' Iterates over a copy, so a listener that unregisters during RefreshLanguage does not
            ' change the list being walked.
            For Each listener As Object In _listeners.ToArray()
                ' A late-bound call on Object. True makes a TranslatableForm translate its
                ' controls again before raising its event.
                listener.RefreshLanguage(True)
            Next
        End Sub

    End Class
End Namespace
