' Reads a custom attribute of type TATTR placed on enum members, either for one member found by
' its field name or for every decorated member of an enum type as value/attribute pairs.
' GetEnumValueFieldName supplies the name that GetAttribute expects.
Namespace LormeVio
Public NotInheritable Class EnumAttributeHelper(Of TATTR As Attribute)

    Public Shared Function GetEnumValueFieldName(ByVal value As [Enum]) As String
        ' Returns Nothing when the value matches no declared member, such as an undefined number.
        Return System.Enum.GetName(value.[GetType](), value)
    End Function

    Public Shared Function GetAttribute(ByVal value As [Enum], ByVal enumFieldName As String) As TATTR
        ' Precondition: enumFieldName must name a field of the value's type, or objFInfo is
        ' Nothing and the next line throws.
        Dim objFInfo As Reflection.FieldInfo = value.[GetType]().GetField(enumFieldName)
        Dim attributes() As Object = objFInfo.GetCustomAttributes(GetType(TATTR), False)
        If attributes.GetLength(0) > 0 Then
            Return DirectCast(attributes(0), TATTR)
        End If
        Return Nothing
    End Function

    Public Shared Function GetAttributeList(Of TENUM)() As IList(Of KeyValuePair(Of TENUM, TATTR))
        Dim enumerator As Reflection.FieldInfo() = GetType(TENUM).GetFields()
        Dim list As IList(Of KeyValuePair(Of TENUM, TATTR)) = New List(Of KeyValuePair(Of TENUM, TATTR))()
        For index As Integer = 0 To enumerator.Length - 1
            Dim fieldInfo As Reflection.FieldInfo = enumerator(index)
            Try
                Dim attributes() As Object = fieldInfo.GetCustomAttributes(GetType(TATTR), False)
                If attributes.GetLength(0) > 0 Then
                    list.Add(New KeyValuePair(Of TENUM, TATTR)(DirectCast(fieldInfo.GetValue(Nothing), TENUM), DirectCast(attributes(0), TATTR)))
                End If
            Catch
            End Try
        Next
        Return list
    End Function
End Class
End Namespace
