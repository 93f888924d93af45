' Keeps an ordered list of ChartSeries and hands XML work on to each series. Serialize appends one
' Series element per item. Deserialize clears the list and rebuilds it from those elements, so the
' two round-trip. ValuesData emits only the data points of every series.
Imports System.Xml

Public Class ChartSeriesCollection
  Inherits System.Collections.CollectionBase

  Default Public Property Item(ByVal index As Integer) As ChartSeries
    Get
      Return CType(InnerList.Item(index), ChartSeries)
    End Get
    Set(ByVal Value As ChartSeries)
      InnerList.Item(index) = Value
    End Set
  End Property

  Public Sub Add(ByVal value As ChartSeries)
    InnerList.Add(value)
  End Sub

  Public Sub Insert(ByVal value As ChartSeries, ByVal index As Integer)
    InnerList.Insert(index, value)
  End Sub

  Public Sub Remove(ByVal value As ChartSeries)
    InnerList.Remove(value)
  End Sub

  Public Function ValuesData() As String
    Dim doc As XmlDocument
    Dim element As XmlElement
    Dim series As ChartSeries
    Dim result As String

    doc = New XmlDocument
    element = doc.CreateElement("Series")
    ' Each series adds one SeriesData element of data points to a root element that is never
    ' attached to the document.
    For Each series In InnerList
      element.AppendChild(series.SerializeSeriesValues(doc.CreateElement("SeriesData")))
    Next

    ' InnerXml drops the Series wrapper, so the result is the SeriesData fragments joined with no
    ' single root.
    result = element.InnerXml
    Return result
  End Function

  Public Function Serialize(ByVal element As XmlElement, ByVal serializeData As Boolean) As XmlElement
    Dim series As ChartSeries
    For Each series In InnerList
      element.AppendChild(series.Serialize(element.OwnerDocument.CreateElement("Series"), serializeData))
    Next
    Return element
  End Function

  Public Function Deserialize(ByVal element As XmlElement, ByVal deserializeChartData As Boolean) As Boolean
    Dim childElement As XmlElement
    Dim newSeries As ChartSeries

    ' Clearing first makes a load replace the current series instead of appending to them.
    Me.Clear()
    For Each childElement In element.ChildNodes
      Select Case childElement.Name
        Case "Series"
          newSeries = New ChartSeries()
          ' A failing series stops the load and returns False, but the series already added stay
          ' in the list.
          If Not newSeries.Deserialize(childElement, deserializeChartData) Then Return False
          Me.Add(newSeries)
      End Select
    Next

    Return True
  End Function

End Class
