' Holder for one parsed filter: the member name as written, the IMember resolved from it, and an
' option value. FiltersCollection.Load sets the name and member, and sets the option only when the
' filter text gives one.
Imports EvmeVio

Public Class Filter
    Private _memberName As String
    Private _member As IMember
    Private _option As FilterOption
    <CLSCompliant(False)> _
    Public Property Member() As IMember
        Get
            Return Me._member
        End Get
        Set(ByVal value As IMember)
            Me._member = value
        End Set
    End Property
    Public Property MemberName() As String
        Get
            Return Me._memberName
        End Get
        Set(ByVal Value As String)
            Me._memberName = Value
        End Set
    End Property
    Public Property [Option]() As FilterOption
        Get
            Return Me._option
        End Get
        Set(ByVal Value As FilterOption)
            Me._option = Value
        End Set
    End Property
End Class
