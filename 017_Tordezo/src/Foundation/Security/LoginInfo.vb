' Holds one login's credentials and access flags, read once from the attributes of an XML element
' and then exposed through plain read/write properties. Parsing happens only in the constructor,
' and the properties do no checking or conversion.
Imports System
Imports System.Xml
Imports Tordezo.Foundation
Namespace Foundation.Security
Public Class LoginInfo

#Region " Fields Declarations "
    Private _username As String
    Private _password As String
    Private _userType As UserType
    Private _passwordIsHashed As Boolean
    Private _grantDashboardAccess As Boolean
#End Region

#Region " Constructors "
    Public Sub New(ByVal element As XmlElement)
        Dim attr As XmlAttribute
        For Each attr In element.Attributes
            ' Select Case 0 takes the first Case whose case-insensitive String.Compare returns 0,
            ' so "username" matches UserName. Attributes with other names are ignored, and absent
            ' ones leave fields at Nothing or False.
            Select Case 0
                Case String.Compare(attr.Name, "UserName", True)
                    _username = attr.Value
                Case String.Compare(attr.Name, "Password", True)
                    _password = attr.Value
                Case String.Compare(attr.Name, "UserType", True)
                    ' The value must be integer text, or Convert.ToInt32 throws. Any integer is
                    ' cast, even one UserType does not define.
                    Me.UserType = CType(Convert.ToInt32(attr.Value), UserType)
                Case String.Compare(attr.Name, "PasswordIsHashed", True)
                    ' Convert.ToBoolean accepts only "True" or "False" in any case, so "1" throws.
                    _passwordIsHashed = Convert.ToBoolean(attr.Value)
                Case String.Compare(attr.Name, "GrantDashboardAccess", True)
                    _grantDashboardAccess = Convert.ToBoolean(attr.Value)
            End Select
        Next
    End Sub
#End Region

#Region " Public Property Procedures "
    Public Property UserName() As String
        Get
            Return _username
        End Get
        Set(ByVal Value As String)
            _username = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return _password
        End Get
        Set(ByVal Value As String)
            _password = Value
        End Set
    End Property

    Public Property UserType() As UserType
        Get
            Return _userType
        End Get
        Set(ByVal Value As UserType)
            _userType = Value
        End Set
    End Property

    Public Property PasswordIsHashed() As Boolean
        Get
            Return _passwordIsHashed
        End Get
        Set(ByVal Value As Boolean)
            _passwordIsHashed = Value
        End Set
    End Property

    Public Property GrantDashboardAccess() As Boolean
        Get
            Return _grantDashboardAccess
        End Get
        Set(ByVal Value As Boolean)
            _grantDashboardAccess = Value
        End Set
    End Property
#End Region

End Class
End Namespace
