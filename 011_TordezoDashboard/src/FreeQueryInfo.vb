' Describes a free-text query data source for a dashboard indicator and saves it as attributes on
' an XML element. The query text and four optional settings identify the source. Compare uses
' those five values to decide whether two sources are the same. LastDataUpdatedBy is used only
' when saving, loading and in CompareQueryParameters. Serialize and Deserialize use the same
' attribute names, so an element written by one can be read back by the other. Deserializing onto
' an existing instance keeps any value whose attribute is absent.
Imports System.Xml

Public Class FreeQueryInfo
  Implements IDataSource

  ''' <summary>
  ''' The query defaults to an empty string, so IsValidDataSourceDataGrid returns False for a source
  ''' built without arguments.
  ''' </summary>
  Public Sub New(Optional ByVal query As String = "")
    _query = query
  End Sub

#Region " Public Property "

  Public Property Query() As String
    Get
      Return _query
    End Get
    Set(ByVal Value As String)
      _query = Value
    End Set
  End Property

  Public Property DataObjectID() As String
    Get
      Return Me._dataObjectID
    End Get
    Set(ByVal Value As String)
      Me._dataObjectID = Value
    End Set
  End Property

  Public Property FormID() As String
    Get
      Return Me._formID
    End Get
    Set(ByVal Value As String)
      Me._formID = Value
    End Set
  End Property

  Public Property DrilldownCriteria() As String
    Get
      Return _drilldownCriteria
    End Get
    Set(ByVal Value As String)
      _drilldownCriteria = Value
    End Set
  End Property

  Public Property OutputFormat() As String
    Get
      Return _outputFormat
    End Get
    Set(ByVal Value As String)
      _outputFormat = Value
    End Set
  End Property

  Public Property LastDataUpdatedBy() As String
    Get
      Return _lastDataUpdatedBy
    End Get
    Set(ByVal Value As String)
      _lastDataUpdatedBy = Value
    End Set
  End Property
#End Region

#Region " public methods "

  ''' <summary>
  ''' Passes the query and the stored LastDataUpdatedBy value to ChartUtils and returns its answer
  ''' unchanged.
  ''' </summary>
  Public Function CompareQueryParameters() As Boolean
    Return ChartUtils.CompareCriteriaParameters(_query, _lastDataUpdatedBy)

  End Function
  ''' <summary>
  ''' Nothing, or any IDataSource that is not a FreeQueryInfo, is never equal. Comparison ignores
  ''' case under the invariant culture, so a query of "select a" matches "SELECT A".
  ''' LastDataUpdatedBy is not compared.
  ''' </summary>
  Public Function Compare(ByVal dataSource As IDataSource) As Boolean Implements IDataSource.Compare

    If dataSource Is Nothing Then
      Return False
    End If

    If TypeOf dataSource Is FreeQueryInfo Then
      With CType(dataSource, FreeQueryInfo)
        If String.Compare(.Query, _query, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso _
               String.Compare(.DrilldownCriteria, Me._drilldownCriteria, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso _
               String.Compare(.DataObjectID, _dataObjectID, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso _
               String.Compare(.OutputFormat, _outputFormat, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso _
               String.Compare(.FormID, _formID, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
          Return True
        End If
      End With
    End If
    Return False
  End Function

  ''' <summary>
  ''' Accepts every chart type; the argument is not examined.
  ''' </summary>
  Public Function IsValidDataSourceChart(ByVal charType As ChartType) As Boolean Implements IDataSource.IsValidDataSourceChart

    Return True
  End Function

  Public Function IsValidDataSourceDataGrid() As [Boolean] Implements [IDataSource].IsValidDataSourceDataGrid

    ' VB string comparison treats Nothing as equal to an empty string, so a Nothing query also
    ' counts as invalid here.
    Return Me.Query <> ""
  End Function


#Region "Serialization"

  ''' <summary>
  ''' Query is always written, even when empty. The other attributes are left out when they are
  ''' empty or Nothing, which Deserialize handles because it only sets the values it finds.
  ''' </summary>
  Public Function Serialize(ByVal element As System.Xml.XmlElement) As System.Xml.XmlElement Implements IDataSource.Serialize
    element.SetAttribute("Query", _query)
    If _dataObjectID <> "" Then
      element.SetAttribute("DataObjectID", _dataObjectID)
    End If
    If _formID <> "" Then
      element.SetAttribute("FormID", _formID)
    End If
    If _drilldownCriteria <> "" Then
      element.SetAttribute("DrillDownCriteria", _drilldownCriteria)
    End If
    If _outputFormat <> "" Then
      element.SetAttribute("OutputFormat", _outputFormat)
    End If
    If _lastDataUpdatedBy <> "" Then
      element.SetAttribute("LastDataUpdatedBy", _lastDataUpdatedBy)
    End If
    Return element
  End Function

  ''' <summary>
  ''' Attribute names match case-sensitively, including the mixed-case "DrillDownCriteria", and
  ''' unknown attributes are ignored. The method returns True whatever the element contains.
  ''' </summary>
  Public Function Deserialize(ByVal element As System.Xml.XmlElement) As Boolean Implements IDataSource.Deserialize
    Dim attribute As System.Xml.XmlAttribute
    For Each attribute In element.Attributes
      Select Case attribute.Name
        Case "Query"
          _query = attribute.Value
        Case "DataObjectID"
          _dataObjectID = attribute.Value
        Case "FormID"
          _formID = attribute.Value
        Case "DrillDownCriteria"
          _drilldownCriteria = attribute.Value
        Case "OutputFormat"
          _outputFormat = attribute.Value
        Case "LastDataUpdatedBy"
          _lastDataUpdatedBy = attribute.Value
      End Select
    Next attribute

    Return True
  End Function

#End Region

#End Region


#Region " Member variables "
  Dim _query As String = ""
  ''' <summary>
  ''' These two fields have no initializer, so they start as Nothing rather than an empty string
  ''' like the others.
  ''' </summary>
  Dim _dataObjectID As String
  Dim _formID As String
  Dim _drilldownCriteria As String = ""
  Dim _outputFormat As String = ""
  Dim _lastDataUpdatedBy As String = ""
#End Region

End Class
