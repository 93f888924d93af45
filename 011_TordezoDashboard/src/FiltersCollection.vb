' Typed list of Filter objects built from text. Load scans a string for %Filter(...) tokens, turns
' each into a Filter whose member is resolved against the given section, and appends them in the
' order found.
Imports EvmeVio
Imports Tordezo.Foundation

Public Class FiltersCollection
    Inherits CollectionBase

    Public Default Property Item(ByVal index As Integer) As Filter
        Get
            Return CType(MyBase.InnerList.Item(index), Filter)
        End Get
        Set(ByVal value As Filter)
            MyBase.InnerList.Item(index) = value
        End Set
    End Property
    Public Sub Add(ByVal value As Filter)
        MyBase.InnerList.Add(value)
    End Sub
    Public Sub Remove(ByVal value As Filter)
        MyBase.InnerList.Remove(value)
    End Sub
    <CLSCompliant(False)> _
    Public Sub Load(ByVal value As String, ByVal dataObjectHeader As ISection)
        Dim [end] As Integer = -1
        Dim j As Integer = 1

        Try
            ' Stops when no further token is found or when a token has no closing parenthesis;
            ' each pass resumes searching from the last ')'.
            Do While [end] <> 0 And j <> 0
                [end] = InStr(j, value, "%Filter(", CompareMethod.Text)
                If [end] > 0 Then
                    j = InStr([end], value, ")", CompareMethod.Text)
                    If j > 0 Then
                        ' Example: in "x %Filter(Sales, 2) y", [end]=3 and j=19, so the zero-based
                        ' start 3+8-1=10 and the length 19-3-8=8 give "Sales, 2".
                        Dim filterText As String = value.Substring(([end] + 8) - 1, (j - [end]) - 8)
                        filterText = Replace(filterText, """", "")
                        filterText = Replace(filterText, ")", "")
                        Dim vals() As String = Split(filterText, ",")
                        Dim Item As Filter = New Filter
                        Item.MemberName = vals(0).Trim
                        Item.Member = Instances.Application.BusinessObjectsUtils.GetMember(dataObjectHeader, Item.MemberName)
                        If vals.Length > 1 Then
                            ' Without a second value, the Filter keeps the default FilterOption.
                            Item.Option = CType(vals(1).Trim, FilterOption)
                        End If
                        Me.Add(Item)
                    End If
                End If
            Loop
        Catch ex As Exception
            ' Any failure, such as option text that cannot convert, is passed to the application's
            ' exception handler; filters added before it stay in the list.
            Instances.Application.ThrowException(ex)
        End Try
    End Sub
End Class
