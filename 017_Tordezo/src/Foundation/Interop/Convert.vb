' Converts managed login data and navigable XML into the COM-side CLoginInfo and MSXML types
' through one shared instance.
Option Explicit On 

Imports RalleRix
Imports Tordezo.Foundation.Security

Namespace Foundation.Interop
<System.CLSCompliant(False)> Public Class Convert

    Private Shared _instance As Convert

    ''' <summary>
    ''' Private, so GetInstance is the only way in.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Shared Function GetInstance() As Convert
        ' Created on the first call and reused afterwards.
        If _instance Is Nothing Then
            _instance = New Convert()
        End If
        Return _instance
    End Function

    ''' <summary>
    ''' Returns a new CLoginInfo per call, copying four fields unchanged.
    ''' </summary>
    Public Function ToLoginInfo(ByVal LoginInfo As LoginInfo) As CLoginInfo
        Dim mLoginInfo As CLoginInfo
        mLoginInfo = New CLoginInfo
        With mLoginInfo
            .UserName = LoginInfo.UserName
            .Password = LoginInfo.Password
            .PasswordIsHashed = LoginInfo.PasswordIsHashed
            .UserType = LoginInfo.UserType
        End With

        Return mLoginInfo
    End Function
    Public Function ToXMLDocument(ByVal navigable As System.Xml.XPath.IXPathNavigable) As MSXML2.IXMLDOMDocument2
        Dim mDocument As MSXML2.IXMLDOMDocument2
        mDocument = Instances.Application.AppObject.Utils.CreateXMLDocument(True, False)
        ' XML crosses as text: the navigator's outer XML is serialized, then reparsed by MSXML.
        mDocument.loadXML(navigable.CreateNavigator().OuterXml)

        Return mDocument
    End Function
End Class
End Namespace
