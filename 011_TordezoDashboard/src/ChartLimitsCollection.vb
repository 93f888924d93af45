''' <summary>
''' Keeps an ordered list of ChartLimit items for XML storage. Serialize appends one "Limit" child
''' per item, in list order, each filled by the item's own Serialize. Deserialize builds a
''' ChartLimit from each child element and adds it after any items already held, returning False at
''' the first child that fails.
''' </summary>
Public Class ChartLimitsCollection

	Inherits System.Collections.CollectionBase

#Region ". Construction ."

	Public Sub New()
	End Sub

#End Region

#Region ". Properties .  "

	Default Public Property Item(ByVal index As Integer) As ChartLimit
		Get
			Return CType(InnerList(index), ChartLimit)
		End Get
		Set(Value As ChartLimit)
			InnerList(index) = Value
		End Set
	End Property

#End Region

#Region ". Public Methods    .  "

	Public Sub Add(ByVal value As ChartLimit)
		InnerList.Add(value)
	End Sub

	Public Sub Remove(ByVal value As ChartLimit)
		InnerList.Remove(value)
	End Sub

	Public Function Serialize(ByVal element As Xml.XmlElement) As Xml.XmlElement
		For Each limit As ChartLimit In InnerList
			element.AppendChild(limit.Serialize(element.OwnerDocument.CreateElement("Limit")))
		Next
		Return element
	End Function

	Public Function Deserialize(ByVal element As Xml.XmlElement) As Boolean
		For Each limitElement As Xml.XmlElement In element.ChildNodes
			Dim limit As New ChartLimit
			If limit.Deserialize(limitElement) Then
				Add(limit)
			Else
				Return False
			End If
		Next
		Return True
	End Function

#End Region

End Class
