Namespace Tordezo.Translator.Utils
''' <summary>
''' Runs a handler when the form receives a key combination written as text, such as "ctrl+n",
''' "shift+alt+left" or "f3".
''' </summary>
Public Class ShortcutKeyHelper

    Private _form As Form
    Private _handlers As New Dictionary(Of Keys, EventHandler)

    Public Sub New(ByVal form As Form)
        _form = form
        _form.KeyPreview = True
        AddHandler _form.KeyDown, AddressOf HandleKeyDown
    End Sub

    Public Sub Add(ByVal key As String, ByVal handler As EventHandler)
        _handlers(ParseKey(key)) = handler
    End Sub

    ''' <summary>
    ''' "ctrl", "shift" and "alt" are the modifiers; the last part names the key (Keys member).
    ''' </summary>
    Public Shared Function ParseKey(ByVal key As String) As Keys
        Dim result As Keys = Keys.None
        For Each part As String In key.Split("+"c)
            Select Case part.Trim().ToLowerInvariant()
                Case "ctrl"
                    result = result Or Keys.Control
                Case "shift"
                    result = result Or Keys.Shift
                Case "alt"
                    result = result Or Keys.Alt
                Case Else
                    result = result Or DirectCast([Enum].Parse(GetType(Keys), part.Trim(), True), Keys)
            End Select
        Next
        Return result
    End Function

    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim handler As EventHandler = Nothing
        If _handlers.TryGetValue(e.KeyData, handler) Then
            e.Handled = True
            e.SuppressKeyPress = True
            handler(_form, EventArgs.Empty)
        End If
    End Sub
End Class
End Namespace
