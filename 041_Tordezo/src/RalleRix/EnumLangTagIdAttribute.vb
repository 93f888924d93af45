' Attribute that tags enum members with a text id and turns that id into display text through
' Resources, using the project name taken from a LanguageProjectNameAttribute on the enum type.
' GetID and GetIDList return the ids, and GetText and GetTextList return the resolved text.
Imports Tordezo.Core

Namespace RalleRix
Public Class EnumLangTagIdAttribute
    Inherits LormeVio.EnumIntAttributeBase

    Private _projectName As String = Nothing
    ''' <summary>
    ''' Set once the enum type has been checked, so the reflection in SetProjectName runs at most
    ''' once per attribute instance, even when no project name was found.
    ''' </summary>
    Private _projectNameSet As Boolean = False

#Region "Methods"

    Public Sub New(ByVal value As System.Int32)
        MyBase.New(value)
    End Sub

    Public Shared Function GetID(ByVal enumValue As System.Enum) As Integer
        Return GetValue(Of EnumLangTagIdAttribute)(enumValue)
    End Function

    Public Shared Function GetText(ByVal enumValue As System.Enum) As String
        Dim attribute As EnumLangTagIdAttribute = Nothing
        Dim id As Integer = GetValue(Of EnumLangTagIdAttribute)(enumValue, attribute)
        ' A member without the attribute yields this marker text instead of a resource lookup.
        If attribute Is Nothing Then
            Return "*0*"
        End If
        Return attribute.GetText(enumValue.[GetType]())
    End Function

    Private Function GetText(ByVal type As System.Type) As String
        If (Me._projectNameSet = False) Then
            SetProjectName(type)
        End If
        Return Resources.GetInstance().GetText(_attributeValue, _projectName)
    End Function

    Private Sub SetProjectName(ByVal type As System.Type)
        Dim projects() As Object = type.GetCustomAttributes(GetType(LanguageProjectNameAttribute), False)
        If projects.GetLength(0) > 0 Then
            ' Without the attribute on the enum type, _projectName stays Nothing and is passed to
            ' Resources.GetText as such.
            _projectName = LanguageProjectNameAttribute.GetValue(type)
        End If
        _projectNameSet = True
    End Sub

    Public Shared Function GetIDList(Of TENUM As Structure)(ByVal enumType As System.Type) As IList(Of KeyValuePair(Of TENUM, Integer))
        Return GetValueList(Of TENUM, EnumLangTagIdAttribute)()
    End Function

    Public Shared Function GetTextList(Of TENUM)() As IList(Of KeyValuePair(Of TENUM, String))
        Dim list As IList(Of KeyValuePair(Of TENUM, String)) = New List(Of KeyValuePair(Of TENUM, String))()
        For val As Integer = 0 To GetType(TENUM).GetFields().Length - 1
            Dim objFInfo As Reflection.FieldInfo = GetType(TENUM).GetFields()(val)
            Try
                Dim oAttributes() As Object = objFInfo.GetCustomAttributes(GetType(EnumLangTagIdAttribute), False)
                If oAttributes.GetLength(0) > 0 Then
                    Dim oAttr As EnumLangTagIdAttribute = DirectCast(oAttributes(0), EnumLangTagIdAttribute)
                    ' Fields whose attribute read, value cast or text lookup throws are skipped by
                    ' the empty Catch, so the list can be shorter than the set of decorated
                    ' members.
                    list.Add(New KeyValuePair(Of TENUM, String)(DirectCast(objFInfo.GetValue(Nothing), TENUM), oAttr.GetText(GetType(TENUM))))
                End If
            Catch
            End Try
        Next
        Return list
    End Function

#End Region ' Methods

End Class
End Namespace
