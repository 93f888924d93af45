' Typed list of dashboard indicators that writes them as Chart and DataGrid child elements of an
' XML element and rebuilds them from such elements.
Imports System.Xml

Public Class Indicators
  Inherits CollectionBase

#Region " Public Indexer "

  ''' <summary>
  ''' Casts the item when it is read; an index out of range throws from the underlying list.
  ''' </summary>
  <CLSCompliant(False)> Default Public Property Item(ByVal index As Integer) As IIndicator
    Get
      Return DirectCast(InnerList.Item(index), IIndicator)
    End Get
    Set(ByVal Value As IIndicator)
      InnerList.Item(index) = Value
    End Set
  End Property

#End Region

#Region " Public Methods "

  ''' <summary>
  ''' Adds through InnerList, so CollectionBase's OnInsert and OnValidate hooks are not called.
  ''' </summary>
  <CLSCompliant(False)> Public Sub Add(ByVal value As IIndicator)
    InnerList.Add(value)
  End Sub

  <CLSCompliant(False)> Public Sub Remove(ByVal value As IIndicator)
    ' Removes the first equal item; removing an item that is not in the list does nothing.
    InnerList.Remove(value)
  End Sub

#Region " Serialization "

  Public Function Serialize(ByVal element As System.Xml.XmlElement) As System.Xml.XmlElement
    For Each indicator As Tordezo.Dashboard.IIndicator In Me.InnerList
      ' The element name is chosen by indicator type; an indicator of any other type is skipped
      ' and writes nothing.
      Select Case indicator.Type
        Case Tordezo.Dashboard.IndicatorType.Chart
          element.AppendChild(indicator.Serialize(element.OwnerDocument.CreateElement("Chart")))
        Case Tordezo.Dashboard.IndicatorType.DataGrid
          element.AppendChild(indicator.Serialize(element.OwnerDocument.CreateElement("DataGrid")))
      End Select
    Next indicator
    Return element
  End Function

  Public Function Deserialize(ByVal element As System.Xml.XmlElement, _
                              ByVal deserializeChartData As Boolean) As Boolean

    ' Children with other names are ignored. Reading stops at the first child that fails and
    ' returns False, and the indicators read before it stay in the collection.
    For Each e As System.Xml.XmlElement In element.ChildNodes
      Select Case e.Name
        Case "Chart"

          Dim chart As New Chart
          If chart.Deserialize(e, deserializeChartData) = False Then
            Return False
          End If
          Me.Add(chart)

        Case "DataGrid"
          Dim dataGrid As New Tordezo.Dashboard.DataGrid
          If dataGrid.Deserialize(e, deserializeChartData) = False Then
            Return False
          End If
          Me.Add(dataGrid)
      End Select
    Next
    Return True
  End Function

#End Region

#End Region

End Class
