Imports Tordezo.Foundation

''' <summary>
''' The company's other users with their messenger status, and the messages waiting for the
''' current user, all read from the company database (DynaUsers and DynaUserMessages).
''' </summary>
Public Class UserManager

#Region " Private Variables "

    Private _users As New UsersCollection

#End Region

#Region " Events "

    ''' <summary>
    ''' Raised by a refresh that asked for events, on the refreshing thread, when a user's
    ''' status changed.
    ''' </summary>
    Public Event OnlineStatusChanged(ByVal sender As Object, ByVal e As UserEventArgs)
    ''' <summary>
    ''' Raised for each new unread message put in a user's pending messages.
    ''' </summary>
    Public Event MessageReceived(ByVal sender As Object, ByVal e As UserEventArgs)

#End Region

#Region " Public Properties "

    Public ReadOnly Property Users() As UsersCollection
        Get
            Return _users
        End Get
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Reads every user but the current one with his status (NULL reads as Offline), then the
    ''' current user's unread messages, each queued once on its sender. Users no longer in the
    ''' table are marked deleted and dropped. With raiseEvents False (the first fill after a
    ''' login) status changes raise nothing.
    ''' </summary>
    Public Sub RefreshUsers(ByVal raiseEvents As Boolean)
        Dim currentUserName As String = Instances.Application.Security.CurrentUser.UserName
        Dim found As New Hashtable

        Dim table As DataTable = Instances.Application.Database.GetDataTable("SELECT UserName, DisplayName, Email, MessengerStatus FROM DynaUsers WHERE UserName <> @1 ORDER BY DisplayName", Nothing, Nothing, currentUserName)
        If table Is Nothing Then Exit Sub

        For Each row As DataRow In table.Rows
            Dim userName As String = CStr(row("UserName"))
            Dim status As User.UserStatus = User.UserStatus.Offline
            If Not row.IsNull("MessengerStatus") Then status = CType(row("MessengerStatus"), User.UserStatus)

            Dim contact As User = _users(userName)
            If contact Is Nothing Then
                contact = New User(userName, CStr(IIf(row.IsNull("DisplayName"), userName, row("DisplayName"))), CStr(IIf(row.IsNull("Email"), "", row("Email"))))
                contact.Status = status
                _users.Add(contact)
            ElseIf contact.Status <> status Then
                contact.Status = status
                If raiseEvents Then RaiseEvent OnlineStatusChanged(Me, New UserEventArgs(contact))
            End If
            found(userName) = contact
        Next

        For Each contact As User In _users.InnerList.ToArray()
            If Not found.Contains(contact.UserName) Then
                contact.Deleted = True
                _users.Remove(contact)
            End If
        Next

        ' Only user messages stay unread between two refreshes (until their conversation opens);
        ' the other kinds are marked read by the dispatch that follows the refresh.
        Dim messages As DataTable = Instances.Application.Database.GetDataTable("SELECT ID, FromUserName, SentDate, Message, SessionID, IsSystem FROM DynaUserMessages WHERE ToUserName = @1 AND ReadDate IS NULL ORDER BY ID", Nothing, Nothing, currentUserName)
        If messages Is Nothing Then Exit Sub

        For Each row As DataRow In messages.Rows
            Dim contact As User = _users(CStr(row("FromUserName")))
            If contact IsNot Nothing AndAlso Not IsPending(contact, CLng(row("ID"))) Then
                Dim sessionId As Guid = Guid.Empty
                If Not row.IsNull("SessionID") Then sessionId = New Guid(CStr(row("SessionID")))
                contact.PendingMessages.AddPendingMessage(CInt(row("ID")), sessionId, Not row.IsNull("IsSystem") AndAlso CBool(row("IsSystem")), CStr(row("Message")), CDate(row("SentDate")))
                RaiseEvent MessageReceived(Me, New UserEventArgs(contact))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stamps each message's row with the time it was read, so no refresh reads it again.
    ''' </summary>
    Public Shared Sub MarkMessagesAsRead(ByVal messages As ArrayList)
        For Each readMessage As Message In messages
            Instances.Application.Database.ExecuteNonQuery("UPDATE DynaUserMessages SET ReadDate = @1 WHERE ID = @2", Nothing, Date.Now, readMessage.Id)
        Next
    End Sub

#End Region

#Region " Private Methods "

    Private Shared Function IsPending(ByVal contact As User, ByVal messageId As Long) As Boolean
        For Each pendingMessage As Message In contact.PendingMessages.UserMessages
            If pendingMessage.Id = messageId Then Return True
        Next
        Return False
    End Function

#End Region

End Class
