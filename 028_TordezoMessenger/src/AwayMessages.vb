' Keeps a user's list of away messages, stored as one XML string in the AwayMessages column of
' DynaUsers. AwayMessage is a single entry with its text and a default flag, and it converts to
' and from a Message element. AwayMessages.Load reads the column for the current user, rebuilds
' the list and picks the default entry. Save writes the list back under the user GUID it is given.
' DefaultMessage is set only by Load.
#Region " Imports "

Imports System.Xml
Imports System.Collections.Generic

Imports Tordezo.Foundation.Instances

#End Region

Public Class AwayMessage

#Region " Members "

    Private _message As String
    Private _default As Boolean

#End Region

#Region " Constructors "

    Public Sub New()
    End Sub

    Public Sub New(ByVal message As String)
        _message = message
    End Sub

    Public Sub New(ByVal message As String, ByVal isDefault As Boolean)
        _message = message
        _default = isDefault
    End Sub

    Public Sub New(ByVal xmlElement As XmlElement)
        _message = xmlElement.GetAttribute("Value")
        ' The string attribute is converted implicitly to Boolean. Serialize writes the flag as a
        ' number, and this conversion reads any nonzero number back as True.
        _default = xmlElement.GetAttribute("Default")
    End Sub

#End Region

#Region " Properties "

    Public Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property

    Public Property IsDefault() As Boolean
        Get
            Return _default
        End Get
        Set(ByVal value As Boolean)
            _default = value
        End Set
    End Property

#End Region

#Region " Methods "

    Public Function Serialize(ByVal xmlDoc As XmlDocument) As XmlElement
        Dim message As XmlElement = xmlDoc.CreateElement("Message")
        message.SetAttribute("Value", _message)
        ' CInt(True) is -1 in Visual Basic, so the attribute is stored as "-1" or "0".
        message.SetAttribute("Default", CInt(_default))
        Return message
    End Function

    Public Overrides Function ToString() As String
        Return _message
    End Function

#End Region

End Class

Public Class AwayMessages

#Region " Members "

    ''' <summary>
    ''' Entries are saved and reloaded in this order. Messages hands out this list directly, so Save
    ''' persists any edits callers make to it. Those edits do not update DefaultMessage.
    ''' </summary>
    Private _messages As LinkedList(Of AwayMessage)
    Private _defaultMessage As AwayMessage

#End Region

#Region " Constructor "

    Public Sub New()
        _messages = New LinkedList(Of AwayMessage)
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property Messages() As LinkedList(Of AwayMessage)
        Get
            Return _messages
        End Get
    End Property

    Public ReadOnly Property DefaultMessage() As AwayMessage
        Get
            Return _defaultMessage
        End Get
    End Property

#End Region

#Region " Methods "

    Public Sub Load()
        ' The list and default are reset so that a reload neither appends to old entries nor keeps
        ' a stale default.
        _messages.Clear()
        _defaultMessage = Nothing

        Dim sql As String = "SELECT AwayMessages FROM DynaUsers WHERE UserGuid = @1"
        Dim result As DataTable = Application.Database.GetDataTable(sql, Nothing, Nothing, Application.Security.CurrentUser.GUID)
        ' When there is no row or the column is null, the list stays empty and DefaultMessage
        ' stays Nothing.
        If result IsNot Nothing AndAlso result.Rows.Count > 0 AndAlso Not result.Rows(0).IsNull("AwayMessages") Then
            Deserialize(result.Rows(0)("AwayMessages"))
        End If
    End Sub

    Public Sub Save(ByVal userGUID As String)
        Dim cmd As IDbCommand = Nothing
        Dim db As Tordezo.Core.Database = Application.Database
        Dim affectedRows As Integer

        ' The whole list goes into the column as one XML string, passed as a single parameter.
        Dim xml As String = Serialize()

        cmd = db.Connection.CreateCommand
        cmd.CommandText = "UPDATE DynaUsers SET AwayMessages = @1 WHERE UserGuid = @2"
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add(db.GetNewParameterObject("@1", xml))
        cmd.Parameters.Add(db.GetNewParameterObject("@2", userGUID))
        If Application.Database.ExecuteNonQuery(cmd, affectedRows) Then
        End If
    End Sub

    Private Sub Deserialize(ByVal xml As String)
        Dim doc As New XmlDocument
        doc.LoadXml(xml)

        Dim child As XmlElement
        Dim message As AwayMessage
        ' Only the children of the root are read, so the root element's name is not checked.
        For Each child In doc.DocumentElement.ChildNodes
            message = New AwayMessage(child)
            _messages.AddLast(message)
            ' When several entries are flagged as default, the last one read becomes the default.
            If message.IsDefault Then
                _defaultMessage = message
            End If
        Next child
    End Sub

    Private Function Serialize() As String
        Dim doc As New XmlDocument
        doc.AppendChild(doc.CreateElement("Messages"))

        Dim message As AwayMessage
        For Each message In _messages
            doc.DocumentElement.AppendChild(message.Serialize(doc))
        Next message

        ' InnerXml returns the markup without an XML declaration, which is the same form
        ' Deserialize parses.
        Return doc.InnerXml
    End Function

#End Region

End Class
