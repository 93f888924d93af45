Namespace RalleRix
''' <summary>
''' Names the language project in which the EnumLangTagIdAttribute ids of an enum type are looked
''' up.
''' </summary>
<AttributeUsage(AttributeTargets.Enum, AllowMultiple:=False)> _
Public Class LanguageProjectNameAttribute
    Inherits Attribute

    Private _projectName As String

    Public Sub New(ByVal projectName As String)
        _projectName = projectName
    End Sub

    ''' <summary>
    ''' Nothing when the type carries no project name.
    ''' </summary>
    Public Shared Function GetValue(ByVal type As System.Type) As String
        Dim projects() As Object = type.GetCustomAttributes(GetType(LanguageProjectNameAttribute), False)
        If projects.GetLength(0) = 0 Then Return Nothing
        Return DirectCast(projects(0), LanguageProjectNameAttribute)._projectName
    End Function
End Class
End Namespace
