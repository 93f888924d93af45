''' <summary>
''' Holds Conversation objects in a Hashtable keyed by the user name of each one's User, compared
''' case-sensitively. Add throws if that name is already present, and Item returns Nothing for an
''' unknown name. Remove of an absent key does nothing. Enumeration yields the conversations
''' themselves, in no fixed order.
''' </summary>
Public Class ConversationsCollection : Implements IEnumerable

    Private _conversationsHashTable As Hashtable

    Public Sub New()
        _conversationsHashTable = New Hashtable
    End Sub

    Default Public ReadOnly Property Item(ByVal userName As String) As Conversation
        Get
            Return CType(_conversationsHashTable.Item(userName), Conversation)
        End Get
    End Property

    Public Sub Add(ByVal conversation As Conversation)
        _conversationsHashTable.Add(conversation.User.UserName, conversation)
    End Sub

    Public Function Contains(ByVal userName As String) As Boolean
        Return _conversationsHashTable.ContainsKey(userName)
    End Function

    Public Sub Remove(ByVal key As String)
        _conversationsHashTable.Remove(key)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return _conversationsHashTable.Values.GetEnumerator
    End Function

    Public Function Count() As Integer
        Return _conversationsHashTable.Count
    End Function

End Class
