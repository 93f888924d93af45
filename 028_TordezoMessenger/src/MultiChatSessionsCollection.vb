''' <summary>
''' Keeps MultiChat sessions in a Hashtable keyed by each session's SessionId, so lookup, membership
''' tests and removal all go by that Guid. Enumeration yields only the stored MultiChat values, in
''' Hashtable order. Adding a second session with an existing SessionId throws, and a missing key
''' reads as Nothing.
''' </summary>
Public Class MultiChatSessionsCollection
    Implements IEnumerable
    Private _sessions As Hashtable
    Public Sub New()
        _sessions = New Hashtable
    End Sub
    Default Public ReadOnly Property Item(ByVal sessionId As Guid) As MultiChat
        Get
            Return DirectCast(_sessions.Item(sessionId), MultiChat)
        End Get
    End Property
    Public Sub Add(ByVal session As MultiChat)
        Me._sessions.Add(session.SessionId, session)
    End Sub
    Public Function Contains(ByVal sessionId As Guid) As Boolean
        Contains = _sessions.Contains(sessionId)
    End Function
    Public Sub Remove(ByVal key As Object)
        _sessions.Remove(key)
    End Sub
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        GetEnumerator = _sessions.Values.GetEnumerator()
    End Function
    Public Function Count() As Integer
        Count = _sessions.Count
    End Function
End Class
