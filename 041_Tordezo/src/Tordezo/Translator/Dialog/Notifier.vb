' Shows keyed messages one at a time on a status pane and cycles through them with a timer-driven
' fade. The first message added starts the cycle: each message fades in by raising the text alpha,
' stays fully opaque for three seconds, fades out, and then SetNextMessage selects the following
' key. On every tick the fade handlers check that the active key still exists, so a removed
' message is dropped on the next tick. Emptying the dictionary stops the timer and hides the pane,
' and the tooltip holds the full text of the active message.
Imports Tordezo.Common.Components
Imports Tordezo.Foundation.Graphics
Imports System.Windows.Forms
Imports System.Drawing

Namespace Tordezo.Translator.Dialog
	
	' The Notifier controls the messages displayed in miniature-size at the bottom of the main window.
	Friend Class Notifier
		Dim _pane As Pane
		Dim _tooltip As ToolTip
		
		Dim _tickHandler As EventHandler
		''' <summary>
		''' Messages by key; -1 serves as the "no message" marker, so it cannot be used as a key.
		''' </summary>
		Dim _messages As New Dictionary(Of Integer, String)
		''' <summary>
		''' Single timer shared by fade-in and fade-out; StartFader swaps which handler it drives.
		''' </summary>
		Dim _fader As New Timer
		Dim _activeMessageKey As Integer = 0
		Dim _activeMessageText As String = String.Empty
		
		Sub New(ByVal pane As Pane, ByVal tooltip As ToolTip)
			MyBase.New()
			
			_pane = pane
			_tooltip = tooltip
			
			InitializePane()
		End Sub
		
		''' <summary>
		''' Dictionary.Add throws on a duplicate key, so an existing key must be removed before it
		''' is reused.
		''' </summary>
		Sub AddMessage(ByVal key As Integer, ByVal text As String)		
			_messages.Add(key, text)			
			OnMessageAdd()
		End Sub
		
		Sub RemoveMessage(ByVal key As Integer)
			_messages.Remove(key)
			OnMessageRemove()
		End Sub
		
		Sub ClearMessages()
			_messages.Clear()
			OnMessageRemove()
		End Sub
		
		Function ContainsMessage(ByVal key As Integer) As Boolean
			Return _messages.ContainsKey(key)
		End Function
		
		#Region "Message selection"
		Private Sub InitializePane()
			_pane.Image = Glyphs.Info
			_pane.Text = String.Empty
		End Sub
		
		Private Function SetNextMessage() As Boolean
			Return SetNextMessage(_activeMessageKey)
		End Function
		
		''' <summary>
		''' Returns the key after current in the dictionary's enumeration order and wraps to the
		''' first. Either -1 or a key that is not present yields the first key; for example, keys 3
		''' and 7 with current 7 give 3. With no messages the tooltip is cleared and False is
		''' returned.
		''' </summary>
		Private Function SetNextMessage(ByVal current As Integer) As Boolean
			Dim found As Boolean = (current = -1)			
			Dim nextMessage As Integer = -1
						
			For Each key As Integer In _messages.Keys
				If found Then
					nextMessage = key
					Exit For
				ElseIf nextMessage = -1 Then
					nextMessage = key
				End If
				
				found = (current = key)				
			Next	
			
			_activeMessageKey = nextMessage
			
			If _activeMessageKey = -1 Then
				_tooltip.SetToolTip(_pane, String.Empty)
				Return False
			End If	
						
			_activeMessageText = _messages(_activeMessageKey)
			_tooltip.SetToolTip(_pane, _activeMessageText)
			' Alpha goes to zero while the pane colour's RGB is kept, so the fade-in starts from
			' invisible.
			_pane.ForeColor = Color.FromArgb(0, _pane.ForeColor)
			_pane.Text = String.Empty
			_pane.Visible = True
			Return True
		End Function
		#End Region
						
		''' <summary>
		''' The previous Tick handler is detached first so only one stays attached; a Nothing
		''' handler or a zero interval leaves the timer stopped.
		''' </summary>
		Private Sub StartFader(ByVal interval As Integer, ByVal handler As EventHandler)
			_fader.Stop()
			
			If Not _tickHandler Is Nothing Then
				RemoveHandler _fader.Tick, _tickHandler
			End If
			
			_tickHandler = handler
			
			If Not handler Is Nothing AndAlso interval <> 0 Then
				AddHandler _fader.Tick, _tickHandler
				_fader.Interval = interval
				_fader.Start()
			End If			
		End Sub
		
		Private Sub FadeInMessage(ByVal sender As Object, ByVal e As EventArgs)
			' The active message was removed, so the cycle restarts from the first remaining
			' message, or stops if none remain.
			If Not _messages.ContainsKey(_activeMessageKey) Then
				If SetNextMessage(-1) Then
					StartFader(100, AddressOf FadeInMessage)
				End If
				Exit Sub
			End If
				
			' Alpha rises by 25 per 100 ms tick (25, 50 and so on up to 250) and is clamped to 255
			' on the eleventh tick; the fade-out is then scheduled 3000 ms later.
			Dim next_a As Integer = _pane.ForeColor.A + 25
			
			If next_a >= 255 Then
				next_a = 255
			End If
			
			_pane.ForeColor = Color.FromArgb(next_a, _pane.ForeColor)
			_pane.Text = _activeMessageText
			
			If next_a = 255 Then
				StartFader(3000, AddressOf FadeOutMessage)
			End If
			
		End Sub
		
		Private Sub FadeOutMessage(ByVal sender As Object, ByVal e As EventArgs)
			If Not _messages.ContainsKey(_activeMessageKey) Then
				If SetNextMessage(-1) Then
					StartFader(100, AddressOf FadeInMessage)
				End If
				Exit Sub
			End If
			
			Dim next_a As Integer = _pane.ForeColor.A
			
			' The first tick after the three-second hold finds alpha 255 and restarts the timer at
			' 100 ms for the fade steps.
			If next_a = 255 Then
				_fader.Stop()
				_fader.Interval = 100
				_fader.Start()
			End If
						
			next_a -= 25
			
			If next_a <= 0 Then
				next_a = 0
			End If
			
			_pane.ForeColor = Color.FromArgb(next_a, _pane.ForeColor)
			_pane.Text = _activeMessageText		
			' From 255 the alpha falls 230, 205 and so on to 5, then 0; only at zero is the next
			' message selected and faded in.
			If next_a <> 0 OrElse Not SetNextMessage() Then
				Exit Sub
			End If
			StartFader(100, AddressOf FadeInMessage)
			
		End Sub
		
		Private Sub OnMessageAdd()
            ' Only the first message starts the cycle; later ones are picked up when the current
            ' fade-out ends.
            If _messages.Count <> 1 OrElse Not SetNextMessage(-1) Then
                Exit Sub
            End If
            StartFader(100, AddressOf FadeInMessage)
		End Sub
		
		''' <summary>
		''' Removing a non-active message leaves the cycle running, and a removed active key is
		''' caught by the fade handlers on their next tick.
		''' </summary>
		Private Sub OnMessageRemove()
			If _messages.Count = 0 Then
				_fader.Stop()
				_pane.Visible = False
			End If
		End Sub
		
	End Class
End Namespace
