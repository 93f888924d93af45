' Holds the settings of one data source bound to a data object: the member names, criteria,
' summary and date-split options, and an optional prebuilt free query. Setting DataObjectID,
' MemberX or MemberY clears the free query and the cached data-object metadata. Criteria and the
' summary options clear only the free query. DataObject, MemberYDataType and MemberYOutputFormat
' load that metadata lazily through LoadDataObjectInfo on first read. Serialize and Deserialize
' round-trip the state as XML attributes plus an optional FreeQueryInfo child, and GetClone copies
' an instance through that round-trip.
Imports Tordezo.Foundation

Public Class DataObjectInfo
    Implements IDataSource

    Private _dataObjectID As String = ""
    Private _memberX As String = ""
    Private _memberY As String = ""
    Private _detailSection As String = ""
    Private _summaryType As SummaryType = ChartUtils.DefaultSummaryType
    Private _dateSplitFunction As DateSplitFunction = DateSplitFunction.None
    Private _fillMissingPeriod As Boolean
    Private _criteria As String = ""
    Private _formID As String = ""
    Private _lastDataUpdatedBy As String = ""
    Private _freeQuery As FreeQueryInfo
    Private _useFreeQuery As DynaTriStateBoolean

    ''' <summary>
    ''' Marks whether the three fields below hold loaded values; until then they keep their defaults
    ''' (numeric type, empty format, no object), and ResetDataObjectInfo puts both the flag and
    ''' these values back.
    ''' </summary>
    Private _dataObjectInfoLoaded As Boolean
    Private _memberYDataType As EvmeVio.DataTypeEnum = EvmeVio.DataTypeEnum.dtNumeric
    Private _memberYOutputFormat As String = ""
    Private _dataObject As RalleRix.CDataObject

    Public Property DataObjectID() As String
        Get
            Return _dataObjectID
        End Get
        Set(ByVal Value As String)
            _dataObjectID = Value
            ' A change of data object makes both any built free query and the loaded member
            ' metadata stale, so both are cleared here.
            ResetFreeQueryInfo()
            ResetDataObjectInfo()
        End Set
    End Property

    Public Property FormID() As String
        Get
            Return _formID
        End Get
        Set(ByVal Value As String)
            _formID = Value
        End Set
    End Property

    Public Property DetailSection() As String
        Get
            Return _detailSection
        End Get
        Set(ByVal Value As String)
            _detailSection = Value
        End Set
    End Property

    Public Property MemberX() As String
        Get
            Return _memberX
        End Get
        Set(ByVal Value As String)
            _memberX = Value
            ' A MemberX change clears the free query and also the loaded metadata, so the next
            ' metadata read looks the data object up again.
            ResetFreeQueryInfo()
            ResetDataObjectInfo()
        End Set
    End Property

    Public Property MemberY() As String
        Get
            Return _memberY
        End Get
        Set(ByVal Value As String)
            _memberY = Value
            ' The loaded type and output format come from MemberY, so they must be dropped and
            ' looked up again when it changes.
            ResetFreeQueryInfo()
            ResetDataObjectInfo()
        End Set
    End Property

    ''' <summary>
    ''' Reading this property may trigger the lookup in LoadDataObjectInfo, so the first read after
    ''' a reset costs a business-object call.
    ''' </summary>
    <CLSCompliant(False)> Public ReadOnly Property DataObject() As RalleRix.CDataObject
        Get
            LoadDataObjectInfo()
            Return _dataObject
        End Get
    End Property

    <CLSCompliant(False)> Public ReadOnly Property MemberYDataType() As EvmeVio.DataTypeEnum
        Get
            LoadDataObjectInfo()
            Return _memberYDataType
        End Get
    End Property

    Public ReadOnly Property MemberYOutputFormat() As String
        Get
            LoadDataObjectInfo()
            Return _memberYOutputFormat
        End Get
    End Property

    Public Property Criteria() As String
        Get
            Return _criteria
        End Get
        Set(ByVal Value As String)
            _criteria = Value
            ' Criteria feed the free query but not the data-object metadata, so only the free
            ' query is cleared.
            ResetFreeQueryInfo()
        End Set
    End Property

    Public ReadOnly Property OrderBy() As String
        Get
            ' The text-mode search ignores case, so "order by" also matches; the returned text is
            ' everything after the first "ORDER BY ". For example, "X=1 ORDER BY Name" gives i = 5
            ' and Mid$ from 14, which is "Name".
            Dim i As Integer = InStr(_criteria, "ORDER BY ", CompareMethod.Text)

            If i > 0 Then
                OrderBy = Mid$(_criteria, i + 9)
            Else
                OrderBy = ""
            End If
        End Get
    End Property

    Public Property LastDataUpdatedBy() As String
        Get
            Return _lastDataUpdatedBy
        End Get
        Set(ByVal Value As String)
            _lastDataUpdatedBy = Value
        End Set
    End Property

    Public Property SummaryType() As SummaryType
        Get
            Return _summaryType
        End Get
        Set(ByVal Value As SummaryType)
            _summaryType = Value
            ResetFreeQueryInfo()
        End Set
    End Property

    Public Property DateSplitFunction() As DateSplitFunction
        Get
            Return _dateSplitFunction
        End Get
        Set(ByVal Value As DateSplitFunction)
            _dateSplitFunction = Value
            ResetFreeQueryInfo()
        End Set
    End Property

    Public Property FillMissingPeriod() As Boolean
        Get
            Return _fillMissingPeriod
        End Get
        Set(ByVal Value As Boolean)
            _fillMissingPeriod = Value
            ResetFreeQueryInfo()
        End Set
    End Property

    Public Property UseFreeQuery() As DynaTriStateBoolean
        Get
            Return _useFreeQuery
        End Get
        Set(ByVal Value As DynaTriStateBoolean)
            _useFreeQuery = Value
        End Set
    End Property

    Public Property FreeQuery() As FreeQueryInfo
        Get
            Return _freeQuery
        End Get
        Set(ByVal Value As FreeQueryInfo)
            _freeQuery = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the instance by serializing it into a detached element and deserializing into a new
    ''' one. Cached metadata is not copied, so the clone reloads it on demand. LastDataUpdatedBy
    ''' survives only when Criteria is non-empty. The free query survives only when UseFreeQuery is
    ''' not Unknown, because Serialize stamps the current DBMS that Deserialize checks.
    ''' </summary>
    Public ReadOnly Property GetClone() As DataObjectInfo
        Get
            Dim objClone As DataObjectInfo
            Dim document As New Xml.XmlDocument

            objClone = New DataObjectInfo()

            objClone.Deserialize(Me.Serialize(document.CreateElement("DataSource")))

            Return objClone
        End Get
    End Property

    ''' <summary>
    ''' When a free query exists, its own parameter check decides the result. Otherwise the criteria
    ''' and LastDataUpdatedBy are checked through ChartUtils.
    ''' </summary>
    Public Function CompareCriteriaParameters() As Boolean
        If _freeQuery Is Nothing Then
            CompareCriteriaParameters = ChartUtils.CompareCriteriaParameters(_criteria, _lastDataUpdatedBy)
        Else
            CompareCriteriaParameters = _freeQuery.CompareQueryParameters()
        End If
    End Function

    ''' <summary>
    ''' Looks up the data object by ID, then looks up MemberY in its header section to read the type
    ''' and output format. The flag is set even when the ID is empty or a lookup returns Nothing, so
    ''' a failed lookup keeps the defaults and is not retried until a reset.
    ''' </summary>
    Private Sub LoadDataObjectInfo()
        If Not _dataObjectInfoLoaded Then
            If _dataObjectID <> "" Then
                _dataObject = CType(Instances.Application.BusinessObjectsUtils, RalleRix._CBusinessObjectUtils).GetDataObject(_dataObjectID)

                If Not _dataObject Is Nothing AndAlso _memberY <> "" Then
                    Dim member As EvmeVio.IMember

                    member = CType(Instances.Application.BusinessObjectsUtils, RalleRix._CBusinessObjectUtils).GetMember(_dataObject.Sections.Header, _memberY)
                    If Not member Is Nothing Then
                        _memberYDataType = member.DataType
                        _memberYOutputFormat = member.OutputFormat
                    End If
                End If
            End If

            _dataObjectInfoLoaded = True
        End If
    End Sub

    Private Sub ResetFreeQueryInfo()
        _freeQuery = Nothing
        ' Unknown makes Serialize leave out UseFreeQuery, FreeQueryDBMS and the FreeQueryInfo
        ' child.
        _useFreeQuery = DynaTriStateBoolean.Unknown
    End Sub

    Private Sub ResetDataObjectInfo()
        _dataObjectInfoLoaded = False
        _memberYDataType = EvmeVio.DataTypeEnum.dtNumeric
        _memberYOutputFormat = ""
        _dataObject = Nothing
    End Sub

    ''' <summary>
    ''' Two sources are equal when the ID, detail section, members, criteria and form match
    ''' case-insensitively under the invariant culture, and the summary, date-split and fill
    ''' settings match exactly. LastDataUpdatedBy and the free-query fields are not compared.
    ''' Nothing, another IDataSource type or any mismatch falls through to the default False.
    ''' </summary>
    Public Function Compare(ByVal dataSource As IDataSource) As Boolean Implements IDataSource.Compare
        If dataSource Is Nothing Then
            Return False
        ElseIf TypeOf dataSource Is DataObjectInfo Then
            With CType(dataSource, DataObjectInfo)
                If String.Compare(.DataObjectID, _dataObjectID, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso String.Compare(.DetailSection, _detailSection, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso String.Compare(.MemberX, _memberX, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso String.Compare(.MemberY, _memberY, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso String.Compare(.Criteria, _criteria, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso String.Compare(.FormID, _formID, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso .SummaryType = _summaryType AndAlso .DateSplitFunction = _dateSplitFunction AndAlso .FillMissingPeriod = _fillMissingPeriod Then
                    Return True
                End If
            End With
        End If
    End Function

    ''' <summary>
    ''' The result is True when a data object is set and either MemberX is set or the chart type is
    ''' a gauge style. Otherwise it is the default False. For example, ID "A" with empty MemberX on
    ''' a non-gauge chart gives False.
    ''' </summary>
    Public Function IsValidDataSourceChart(ByVal charType As ChartType) As Boolean Implements IDataSource.IsValidDataSourceChart
        If DataObjectID <> "" Then
            If MemberX = "" Then
                If ChartUtils.IsGaugeChartStyle(charType) Then
                    Return True
                End If
            ElseIf ChartUtils.IsGaugeChartStyle(charType) Then
                Return True
            Else
                Return True
            End If
        End If
    End Function

    Public Function IsValidDataSourceDataGrid() As Boolean Implements IDataSource.IsValidDataSourceDataGrid
        IsValidDataSourceDataGrid = (DataObjectID <> "")
    End Function

    Public Function Serialize(ByVal element As System.Xml.XmlElement) As System.Xml.XmlElement Implements IDataSource.Serialize
        With element
            ' DataObjectID and SummaryType are always written. The other attributes are written
            ' only when they differ from their empty or default values, and a missing attribute
            ' leaves the field unchanged in Deserialize.
            .SetAttribute("DataObjectID", _dataObjectID)
            If _formID <> "" Then .SetAttribute("FormID", _formID)
            If _detailSection <> "" Then .SetAttribute("DetailSection", _detailSection)
            If _memberX <> "" Then .SetAttribute("MemberX", _memberX)
            If _memberY <> "" Then .SetAttribute("MemberY", _memberY)
            If _criteria <> "" Then
                .SetAttribute("Criteria", _criteria)
                ' LastDataUpdatedBy is tied to the criteria and is written only alongside them.
                If _lastDataUpdatedBy <> "" Then .SetAttribute("LastDataUpdatedBy", _lastDataUpdatedBy)
            End If
            .SetAttribute("SummaryType", CStr(_summaryType))
            If _dateSplitFunction <> DateSplitFunction.None Then .SetAttribute("DateSplitFunction", CStr(_dateSplitFunction))
            ' CInt(True) is -1 in Visual Basic, so this writes "-1", which Deserialize turns back
            ' into True because any nonzero number converts to True.
            If _fillMissingPeriod = True Then .SetAttribute("FillMissingPeriod", CStr(CInt(_fillMissingPeriod)))
            If _useFreeQuery <> DynaTriStateBoolean.Unknown Then
                .SetAttribute("UseFreeQuery", CStr(_useFreeQuery))
                ' Stamps the DBMS of the current database so that Deserialize can discard a free
                ' query that was built for a different DBMS.
                .SetAttribute("FreeQueryDBMS", CStr(Instances.Application.Database.DBMS))

                If Not _freeQuery Is Nothing Then .AppendChild(_freeQuery.Serialize(element.OwnerDocument.CreateElement("FreeQueryInfo")))
            End If
        End With

        Return element
    End Function

    Public Function Deserialize(ByVal element As System.Xml.XmlElement) As Boolean Implements IDataSource.Deserialize
        Dim bFreeQueryDBMSDefined As Boolean
        Dim dbms As SysaFen.DBMSEnum

        ' Unrecognised attributes are ignored. Numeric attributes go through CInt, so text that is
        ' not a number raises a conversion error.
        For Each attribute As Xml.XmlAttribute In element.Attributes
            Select Case attribute.Name
                Case "DataObjectID"
                    _dataObjectID = attribute.Value
                Case "FormID"
                    _formID = attribute.Value
                Case "DetailSection"
                    _detailSection = attribute.Value
                Case "MemberX"
                    _memberX = attribute.Value
                Case "MemberY"
                    _memberY = attribute.Value
                Case "SummaryType"
                    _summaryType = CType(CInt(attribute.Value), SummaryType)
                Case "DateSplitFunction"
                    _dateSplitFunction = CType(CInt(attribute.Value), DateSplitFunction)
                Case "FillMissingPeriod"
                    _fillMissingPeriod = CType(attribute.Value, Boolean)
                Case "Criteria"
                    _criteria = attribute.Value
                Case "LastDataUpdatedBy"
                    _lastDataUpdatedBy = attribute.Value
                Case "UseFreeQuery"
                    _useFreeQuery = CType(CInt(attribute.Value), DynaTriStateBoolean)
                Case "FreeQueryDBMS"
                    dbms = CType(CInt(attribute.Value), SysaFen.DBMSEnum)
                    bFreeQueryDBMSDefined = True
            End Select
        Next attribute

        For Each node As Xml.XmlElement In element.ChildNodes
            Select Case node.Name
                Case "FreeQueryInfo"
                    ' An empty FreeQueryInfo is created first and then filled from the child
                    ' element.
                    _freeQuery = New FreeQueryInfo("")
                    _freeQuery.Deserialize(node)
            End Select
        Next node

        ' The free query is kept only when a DBMS was stored and it equals the current database's
        ' DBMS. For example, data saved under one DBMS and loaded under another ends with
        ' UseFreeQuery Unknown and no FreeQuery.
        If Not bFreeQueryDBMSDefined Or dbms <> Instances.Application.Database.DBMS Then
            _useFreeQuery = DynaTriStateBoolean.Unknown
            _freeQuery = Nothing
        End If
    End Function

End Class
