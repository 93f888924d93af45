' Holds a database connection string plus a server name and a database name, as a class nested
' inside Database. The values come either from the attributes of an XML element or straight from
' the second constructor. Afterwards each one can be read and replaced through its property.
Imports System.Xml


Namespace Foundation
    Partial Public Class Database
    Public Class ConnectionInfo

        Private _connectionString As String
        Private _server As String
        Private _database As String


        Public Sub New(ByVal element As XmlElement)
            ' Attribute names are matched without regard to case, and any other attributes are
            ' ignored. A missing attribute leaves its field Nothing, and if a name appears twice,
            ' the later value overwrites the earlier one.
            For Each a As XmlAttribute In element.Attributes
                If (0 = String.Compare(a.Name, "ConnectionString", True)) Then
                    _connectionString = a.Value
                ElseIf (0 = String.Compare(a.Name, "Server", True)) Then
                    _server = a.Value
                ElseIf (0 = String.Compare(a.Name, "Database", True)) Then
                    _database = a.Value
                End If
            Next
        End Sub

        ''' <summary>
        ''' Stores the three values as given, with no check for Nothing or empty strings.
        ''' </summary>
        Public Sub New(ByVal connectionString As String, ByVal server As String, ByVal database As String)
            _connectionString = connectionString
            _server = server
            _database = database
        End Sub


        Public Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = value
            End Set
        End Property

        Public Property Server() As String
            Get
                Return _server
            End Get
            Set(ByVal value As String)
                _server = value
            End Set
        End Property

        Public Property Database() As String
            Get
                Return _database
            End Get
            Set(ByVal value As String)
                _database = value
            End Set
        End Property

    End Class
    End Class
End Namespace
