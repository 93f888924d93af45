Imports System.Xml
Imports dotnetCHARTING.WinForms
Imports Tordezo.Foundation

''' <summary>
''' Holds the settings of one dashboard chart series together with the dotnetCHARTING Series that
''' draws it, and saves or loads both as XML attributes and child elements.
''' </summary>
Public Class ChartSeries
  Private _id As String

  ''' <devdoc>
  ''' Name of the chart
  ''' </devdoc>
  Private _title As String

  ''' <devdoc>
  ''' Show value of the series
  ''' </devdoc>
  Private _showValue As Boolean = True

  ''' <devdoc>
  ' Transparency level (100 transp. - 0 opac.)
  ''' </devdoc>
  Private _transparencyLevel As Integer

  ''' <devdoc>
  ''' Color
  ''' </devdoc>
  Private _color As Drawing.Color = Drawing.Color.RoyalBlue

  Private _dataSource As IDataSource   'datasource of the chart

  ''' <devdoc>
  ''' Type of the series
  ''' </devdoc>
  Private _seriesType As SeriesType = SeriesType.Column

  ''' <devdoc>
  ''' Denotes if some drilldown actions are made to this series
  ''' </devdoc>
  Private _allowDrilldown As Boolean = True

  ''' <devdoc>
  ''' Denotes if the tendency series should be drawn
  ''' </devdoc>
  Private _useTendency As Boolean

  ''' <devdoc>
  ''' Denotes if the marker should be displayed
  ''' </devdoc>
  Private _showMarker As Boolean = True

  ''' <devdoc>
  ''' Reference to the dotnetChart series
  ''' </devdoc>
  Private _series As Series

  ''' <devdoc>
  ''' List of filters for the series
  ''' </devdoc>
  Private _filters As FiltersCollection

  ''' <devdoc>
  ''' Denotes if the series is locked (will not update on events)
  ''' </devdoc>
  Private _lock As Boolean

#Region " Public Properties "

  ''' <devdoc>
  ''' Reference to the dotnetChart series
  ''' </devdoc>
  <CLSCompliant(False)>
  Public Property Series() As Series
    Get
      Return _series
    End Get
    Set(ByVal Value As Series)
      ' Assigning a new Series always clears the lock, so a replaced series takes part in event
      ' updates again.
      _series = Value
      _lock = False
    End Set
  End Property

  ''' <devdoc>
  ''' Denotes if the series is locked (will not update on events)
  ''' </devdoc>
  Public Property [Lock]() As Boolean
    Get
      Return _lock
    End Get
    Set(ByVal Value As Boolean)
      _lock = Value
    End Set
  End Property

  ''' <devdoc>
  ''' The id
  ''' </devdoc>
  Public Property ID() As String
    Get
      Return _id
    End Get
    Set(ByVal Value As String)
      _id = Value
    End Set
  End Property


  ''' <devdoc>
  ''' Name of the chart
  ''' </devdoc>
  Public Property Title() As String
    Get
      Return _title
    End Get
    Set(ByVal Value As String)
      _title = Value
    End Set
  End Property

  ''' <devdoc>
  ''' Name of the chart parsed
  ''' </devdoc>
  Public ReadOnly Property ParsedTitle() As String
    Get
      Return Instances.Application.Utils.ParseDynamicString(Instances.Application.Languages.GetLangFromXML(_title, Nothing), Nothing, Nothing, False, Nothing, True)
    End Get
  End Property

  ''' <devdoc>
  ''' Type of the series
  ''' </devdoc>
  Public Property SeriesType() As SeriesType
    Get
      Return _seriesType
    End Get
    Set(ByVal Value As SeriesType)
      _seriesType = Value
    End Set
  End Property


  ''' <devdoc>
  ''' Denotes if some drilldow actions are made to this series
  ''' </devdoc>
  Public Property AllowDrilldown() As Boolean
    Get
      Return _allowDrilldown
    End Get
    Set(ByVal Value As Boolean)
      _allowDrilldown = Value
    End Set
  End Property


  ''' <devdoc>
  ''' Show value of the series
  ''' </devdoc>
  Public Property ShowValue() As Boolean
    Get
      Return _showValue
    End Get
    Set(ByVal Value As Boolean)
      _showValue = Value
    End Set
  End Property

  ''' <devdoc>
  ''' Denotes if the marker should be displayed
  ''' </devdoc>
  Public Property ShowMarker() As Boolean
    Get
      Return _showMarker
    End Get
    Set(ByVal Value As Boolean)
      _showMarker = Value
    End Set
  End Property

  ''' <devdoc>
  ' Transparency level (100 transp. - 0 opac.)
  ''' </devdoc>
  Public Property TransparencyLevel() As Integer
    Get
      Return _transparencyLevel
    End Get
    Set(ByVal Value As Integer)
      _transparencyLevel = Value
    End Set
  End Property

  ''' <devdoc>
  ''' Color of the series
  ''' </devdoc>
  Public Property Color() As Drawing.Color
    Get
      Return _color
    End Get
    Set(ByVal Value As Drawing.Color)
      _color = Value
    End Set
  End Property


  ''' <devdoc>
  ''' Denotes if the tendency series should be drawn
  ''' </devdoc>
  Public Property UseTendency() As Boolean
    Get
      Return _useTendency
    End Get
    Set(ByVal Value As Boolean)
      _useTendency = Value
    End Set
  End Property

  ''' <devdoc>
  ''' Data source
  ''' </devdoc>
  Public Property DataSource() As IDataSource
    Get
      Return _dataSource
    End Get
    Set(ByVal Value As IDataSource)
      ' Only FreeQueryInfo and DataObjectInfo are stored; any other IDataSource is ignored and
      ' the previous source stays. This is what lets DataSourceMode treat every non-null source
      ' that is not a FreeQueryInfo as a DataObjectInfo.
      If Value Is Nothing Then
        _dataSource = Nothing
      Else
        Select Case True
          Case TypeOf Value Is FreeQueryInfo : _dataSource = Value
          Case TypeOf Value Is DataObjectInfo : _dataSource = Value
        End Select
      End If
    End Set
  End Property

  ''' <devdoc>
  ''' Data source
  ''' </devdoc>
  Public ReadOnly Property DataSourceMode() As DataBindingMode
    Get
      If _dataSource Is Nothing Then
        Return DataBindingMode.None
      Else
        If TypeOf _dataSource Is FreeQueryInfo Then
          Return DataBindingMode.FreeQueryMode
        Else  'DataObjectMode
          Return DataBindingMode.DataObjectMode
        End If
      End If
    End Get
  End Property

  ''' <devdoc>
  ''' The filter collection
  ''' </devdoc>
  Public ReadOnly Property Filters() As FiltersCollection
    Get
      Return _filters
    End Get
  End Property


#End Region

#Region " Constructor "
  ''' <devdoc>
  ''' Creates a new instance of a ChartSeries
  ''' </devdoc>
  Public Sub New(Optional ByVal title As String = "")
    'create reference arrays
    Me._id = Guid.NewGuid.ToString("B")
    ' After construction Series and Filters are never Nothing, and the ID is a new GUID in
    ' braces ("B" format).
    Me._title = title
    Me._series = New Series
    Me._filters = New FiltersCollection
  End Sub
#End Region


#Region " Serialization "

  ''' <summary>
  ''' Booleans are written as CInt values, True as "-1" and False as "0". Deserialize reads them
  ''' back with CType to Boolean, which turns any nonzero number into True. Color is stored as a
  ''' signed ARGB integer.
  ''' </summary>
  Public Function Serialize(ByVal element As XmlElement, ByVal serializeData As Boolean) As XmlElement
    With element
      .SetAttribute("ID", Me._id)
      .SetAttribute("Title", Me._title)
      .SetAttribute("SeriesType", CInt(Me._seriesType))
      .SetAttribute("AllowDrillDown", CInt(Me._allowDrilldown))
      .SetAttribute("ShowValue", CInt(Me._showValue))
      .SetAttribute("ShowMarker", CInt(Me._showMarker))
      .SetAttribute("TransparencyLevel", Me._transparencyLevel)
      .SetAttribute("Color", Me._color.ToArgb)
      .SetAttribute("UseTendency", CInt(Me._useTendency))

      Select Case DataSourceMode
        Case DataBindingMode.FreeQueryMode
          ' The child element name must match the Case labels in Deserialize, because that name
          ' picks the data source class to create.
          .AppendChild(_dataSource.Serialize(element.OwnerDocument.CreateElement("FreeQueryInfo")))
        Case DataBindingMode.DataObjectMode
          .AppendChild(_dataSource.Serialize(element.OwnerDocument.CreateElement("DataObjectInfo")))
      End Select

      'serialize data
      If serializeData Then
        ' Values are only written on request and always come after the data source element.
        ' Deserialize relies on that order.
        element.AppendChild(Me.SerializeSeriesValues(element.OwnerDocument.CreateElement("SeriesData")))
      End If

    End With
    Return element
  End Function


  ''' <summary>
  ''' Attributes that are missing keep their current or default values, and unknown attributes and
  ''' child elements are skipped. A value that does not convert, such as a non-numeric SeriesType,
  ''' makes CType throw. When the method returns at all, it returns True.
  ''' </summary>
  Public Function Deserialize(ByVal element As XmlElement, ByVal deserializeData As Boolean) As Boolean
    Dim attribute As XmlAttribute
    Dim childElement As XmlElement
    Dim parseCriteriaOK As Boolean

    For Each attribute In element.Attributes
      Select Case attribute.Name
        Case "ID"
          Me._id = attribute.Value
        Case "Title"
          Me._title = attribute.Value
        Case "SeriesType"
          Me._SeriesType = CType(attribute.Value, TordeZo.Dashboard.SeriesType)
        Case "AllowDrillDown"
          Me._allowDrilldown = CType(attribute.Value, Boolean)
        Case "ShowValue"
          Me._showValue = CType(attribute.Value, Boolean)
        Case "ShowMarker"
          Me._showMarker = CType(attribute.Value, Boolean)
        Case "TransparencyLevel"
          Me._transparencyLevel = CType(attribute.Value, Integer)
        Case "Color"
          Me._color = Drawing.Color.FromArgb(CType(attribute.Value, Integer))
        Case "UseTendency"
          Me._usetendency = CType(attribute.Value, Boolean)
      End Select
    Next

    ' Child elements are read in document order. parseCriteriaOK is set only by a data source
    ' element, so a SeriesData element that has no data source element before it is never
    ' loaded.
    For Each childElement In element.ChildNodes
      Select Case childElement.Name
        Case "FreeQueryInfo"
          _dataSource = New FreeQueryInfo()
          With CType(_dataSource, FreeQueryInfo)
            .Deserialize(childElement)
            parseCriteriaOK = .CompareQueryParameters()
          End With
        Case "DataObjectInfo"
          _dataSource = New DataObjectInfo
          With CType(_dataSource, DataObjectInfo)
            .Deserialize(childElement)
            parseCriteriaOK = .CompareCriteriaParameters()
          End With
        Case "SeriesData"
          ' Stored values are loaded only when the caller asks for them and the data source's
          ' parameter check passes. Otherwise the series keeps its current elements.
          If deserializeData And parseCriteriaOK Then Me.DeserializeSeriesValues(childElement)
      End Select
    Next

    Return True
  End Function

  Friend Function SerializeSeriesValues(ByVal element As XmlElement) As XmlElement
    Dim elementData As Element
    Dim currentCulture As Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture

    ' The thread culture is switched so that YValue doubles are written in invariant form, for
    ' example 1234.5 as "1234.5" rather than "1234,5". The caller's culture is put back
    ' afterwards.
    System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
    For Each elementData In Me._series.Elements
      With CType(element.AppendChild(element.OwnerDocument.CreateElement("Element")), XmlElement)
        .SetAttribute("YValue", elementData.YValue)
        .SetAttribute("Name", elementData.Name)
      End With
    Next
    System.Threading.Thread.CurrentThread.CurrentCulture = currentCulture
    Return element
  End Function

  Private Sub DeserializeSeriesValues(ByVal element As XmlElement)
    Dim attribute As XmlAttribute
    Dim childElement As XmlElement
    Dim newElement As Element
    Dim currentCulture As Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture

    ' Reads with the same invariant culture that SerializeSeriesValues wrote with, so decimal
    ' separators round-trip.
    System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture

    ' Existing elements are cleared first. A SeriesData element with no Element children leaves
    ' the series empty, and an Element missing an attribute keeps that property's default.
    Me._series.Elements.Clear()
    Try
      For Each childElement In element.ChildNodes
        Select Case childElement.Name
          Case "Element"
            newElement = New Element
            For Each attribute In childElement.Attributes
              Select Case attribute.Name
                Case "YValue"
                  newElement.YValue = CType(attribute.Value, Double)
                Case "Name"
                  newElement.Name = attribute.Value
              End Select
            Next
            Me._series.Elements.Add(newElement)
        End Select
      Next
    Finally
      System.Threading.Thread.CurrentThread.CurrentCulture = currentCulture
    End Try
  End Sub

#End Region

End Class
