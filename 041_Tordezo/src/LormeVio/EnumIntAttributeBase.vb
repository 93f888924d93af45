' Base for attributes that attach one integer to enum members, with shared helpers that read that
' integer back through EnumAttributeHelper, either for a single value or for every decorated
' member of an enum.
Namespace LormeVio
Public Class EnumIntAttributeBase
    Inherits System.Attribute
    Protected _attributeValue As Integer = 0

    Protected Sub New()
    End Sub

    Public Sub New(ByVal value As Integer)
        _attributeValue = value
    End Sub

    Protected Shared Function GetValue(Of TATTR As EnumIntAttributeBase)(ByVal enumValue As [Enum]) As Integer
        Dim attribute As TATTR
        Return GetValue(Of TATTR)(enumValue, attribute)
    End Function

    ''' <summary>
    ''' Returns 0 and sets attribute to Nothing when the value has no member name or no TATTR
    ''' attribute, so callers use attribute to tell that case from an attribute that holds 0.
    ''' </summary>
    Protected Shared Function GetValue(Of TATTR As EnumIntAttributeBase)(ByVal enumValue As [Enum], ByRef attribute As TATTR) As Integer
        Dim fieldName As String = EnumAttributeHelper(Of TATTR).GetEnumValueFieldName(enumValue)
        If fieldName IsNot Nothing Then
            attribute = EnumAttributeHelper(Of TATTR).GetAttribute(enumValue, fieldName)
            If attribute IsNot Nothing Then
                Return attribute._attributeValue
            End If
        End If
        attribute = Nothing
        Return 0
    End Function

    ''' <summary>
    ''' Gives the same pairs as GetAttributeList, but with each attribute reduced to its stored
    ''' integer.
    ''' </summary>
    Protected Shared Function GetValueList(Of TENUM As Structure, TATTR As EnumIntAttributeBase)() As IList(Of KeyValuePair(Of TENUM, Integer))
        Dim list As IList(Of KeyValuePair(Of TENUM, Integer)) = New List(Of KeyValuePair(Of TENUM, Integer))()
        For Each attrInfo As KeyValuePair(Of TENUM, TATTR) In EnumAttributeHelper(Of TATTR).GetAttributeList(Of TENUM)()
            list.Add(New KeyValuePair(Of TENUM, Integer)(attrInfo.Key, attrInfo.Value._attributeValue))
        Next
        Return list
    End Function
End Class
End Namespace
