' Sends the records of a data object to Google Desktop as journal events, and registers or
' unregisters this program as a Google Desktop indexing component under a fixed GUID. Index walks
' the header data set to EOF and builds one event per record with a URI, title, company, type,
' timestamp and HTML content. GetRecordContent builds that content: a link to the record plus a
' hidden XML snapshot of the header row and every detail section that has rows, written through
' SerializeRow. Register and Unregister ignore the COM error for an already completed step, so
' both can be called more than once.
Option Explicit On
Option Strict On

Imports System
Imports System.Globalization
Imports System.Text
Imports EvmeVio
Imports RalleRix
Imports Tordezo.Foundation

Partial Public Class IndexingEngine

    Private Const WindowsRunRegKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    ''' <summary>
    ''' The same constant is used for registration and for creating every event, so the events stay
    ''' tied to the registered component.
    ''' </summary>
    Private Const IndexingComponentGuid As String = "{0948004B-FD5E-47d2-89AD-2D18F739A437}"

    ''' <summary>
    ''' Indexes each record from the header data set's current position up to EOF. It never calls
    ''' MoveFirst, so rows before the cursor are skipped. Null arguments raise IndexingException
    ''' before any COM object is created.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Shared Sub Index( _
        ByVal dataObjectConfiguration As Configuration.DataObject, _
        ByVal dataObject As CDataObject)
        Dim Google As Tordezo.Indexing.Engines.Google.Interop.GoogleDesktop
        Dim dataSet As IDataSet

        'Check parameters for errors
        If dataObjectConfiguration Is Nothing Then
            Throw New IndexingException("Data Object Configuration is not initialized.")
        End If
        If dataObject Is Nothing Then
            Throw New IndexingException("Data Object is not initialized.")
        End If

        ' Only the header data set drives the loop; detail rows go into each record's content
        ' instead.
        dataSet = dataObject.Sections.Header.DataSet
        Google = New Engines.Google.Interop.GoogleDesktopClass

        Do While Not dataSet.EOF
            Dim IndexingEvent As Engines.Google.Interop.IGoogleDesktopEvent
            Dim URI As String
            Dim Result As Boolean
            Dim TryCount As Integer

            ' A fresh event is created for every record; the second argument names the Google
            ' Desktop schema the event uses.
            IndexingEvent = DirectCast(Google.CreateEvent( _
            Tordezo.Indexing.IndexingEngine.IndexingComponentGuid, _
            "Google.Desktop.Journal"), Engines.Google.Interop.IGoogleDesktopEvent)
            ' The same URI is used for the uri property and as the link inside the content, so
            ' both point to the same record.
            URI = GetURI( _
                dataObject.ID, dataObjectConfiguration.FormId, _
                Instances.Application.BusinessObjectsUtils.GetSectionIDValue(dataSet.Section) _
            )
            IndexingEvent.AddProperty("uri", URI)
            ' The title is read from the member named by the configured TitleMember in the current
            ' header row.
            IndexingEvent.AddProperty("title", CStr(dataSet.Section.Members.Item( _
                dataObjectConfiguration.TitleMember).Value.CurrentValue))
            IndexingEvent.AddProperty("company", Instances.Application.AppObject.Company.Name)
            IndexingEvent.AddProperty("type", dataObject.Name)
            IndexingEvent.AddProperty("last_modified_time", GetDynaStampValue(dataSet))
            IndexingEvent.AddProperty("format", "text/html")
            IndexingEvent.AddProperty("content", GetRecordContent(URI, dataObjectConfiguration, dataObject))

            ' Each failed Send while TryCount is below 5 adds one and waits 500 ms before
            ' retrying, so a record gets six attempts and about 2.5 seconds of waiting. After that
            ' the error is shown and rethrown, and indexing of the remaining records stops.
            TryCount = 0
            Result = False
            Do
                Try
                    IndexingEvent.Send(1)
                    Result = True

                Catch ex As Exception
                    If TryCount < 5 Then
                        TryCount += 1
                        Threading.Thread.Sleep(500)
                    Else
                        MsgBox(String.Format(System.Globalization.CultureInfo.CurrentCulture, _
                            "Failed to index record '{0}'" + vbCrLf + vbCrLf + "{1}", _
                            CStr(dataSet.Section.Members.Item( _
                                dataObjectConfiguration.TitleMember).Value.CurrentValue), _
                            ex.ToString), _
                            MsgBoxStyle.Exclamation)
                        ' Throw without an argument keeps the original exception and stack trace.
                        Throw
                    End If
                End Try
            Loop While Result = False

            ' Releasing the COM wrapper on each pass frees the event right away instead of waiting
            ' for garbage collection.
            If System.Runtime.InteropServices.Marshal.IsComObject(IndexingEvent) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(IndexingEvent)
            ' Moving the cursor is what ends the loop; without it the same record would be sent
            ' again forever.
            dataSet.MoveNext()
        Loop

        If System.Runtime.InteropServices.Marshal.IsComObject(Google) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(Google)
    End Sub

    ''' <summary>
    ''' The description array alternates names and values for Title, Description and Icon, and the
    ''' first two include the application title.
    ''' </summary>
    Public Shared Sub Register()
        Dim GoogleRegisterer As New Engines.Google.Interop.GoogleDesktopIndexingComponentRegisterClass
        Dim Description() As Object = _
            New Object() { _
                "Title", String.Format(CultureInfo.CurrentCulture, _
                    "{0} Indexing Engine", _
                    Instances.Application.Title), _
                "Description", String.Format(CultureInfo.CurrentCulture, _
                    "Indexes {0} databases", _
                    Instances.Application.Title), _
                "Icon", "no icon" _
            }

        Try
            GoogleRegisterer.RegisterIndexingComponent( _
                IndexingEngine.IndexingComponentGuid, Description)
        Catch ex As System.Runtime.InteropServices.COMException
            ' Only this HRESULT is absorbed; any other COM error is rethrown to the caller.
            If ex.ErrorCode = &H80040006 Then
                'Already registered, do nothing

            Else
                Throw
            End If
        End Try
    End Sub

    Public Shared Sub Unregister()
        Dim GoogleRegisterer As New Engines.Google.Interop.GoogleDesktopIndexingComponentRegisterClass

        Try
            GoogleRegisterer.UnregisterIndexingComponent(IndexingEngine.IndexingComponentGuid)

        Catch ex As System.Runtime.InteropServices.COMException
            ' As in Register, only this HRESULT is treated as success and other COM errors are
            ' rethrown.
            If ex.ErrorCode = &H80040002 Then
                'Already unregistered, do nothing

            Else
                Throw
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds a tordezo URI whose path is the database connection string and whose query carries
    ''' the application path, action, form id, key and record ID. For example, an ID of 42 ends the
    ''' query with ID=42.
    ''' </summary>
    Private Shared Function GetURI( _
        ByVal dataObjectKey As String, _
        ByVal formId As String, _
        ByVal ID As Long) As String
        Dim builder As New UriBuilder

        With builder
            .Scheme = "tordezo"
            .Path = Instances.Application.Database.DatabaseObject.Connection.ConnectionString
            .Query = String.Format( _
                CultureInfo.CurrentCulture, _
                  "appPath={0}&action={1}&formId={2}&dataObjectKey={3}&ID={4}", _
                  Instances.Application.Path, _
                  "view", formId, dataObjectKey, ID)
        End With

        ' AbsoluteUri escapes characters that are not allowed in a URI, such as spaces in the
        ' connection string, so the returned text is not the raw joined string.
        Return builder.Uri.AbsoluteUri
    End Function

    ''' <summary>
    ''' Builds a Record XML document with a Header element holding one Row for the current header
    ''' record. The Details element is appended to the Header element, not to Record, and holds one
    ''' Detail per detail section that has rows. The XML is then wrapped in HTML.
    ''' </summary>
    Private Shared Function GetRecordContent( _
        ByVal uri As String, _
        ByVal dataObjectConfiguration As Configuration.DataObject, _
        ByVal dataObject As CDataObject) As String
        Dim document As New Xml.XmlDocument
        Dim recordElement As Xml.XmlElement
        Dim detailsElement As Xml.XmlElement
        Dim rowsNode As Xml.XmlNode
        Dim rowElement As Xml.XmlElement
        Dim sectionElement As Xml.XmlElement
        Dim content As StringBuilder

        recordElement = document.CreateElement("Record")
        recordElement.SetAttribute("Version", "1.0")
        recordElement.SetAttribute("DataObjectID", dataObjectConfiguration.DataObjectKey)
        document.AppendChild(recordElement)

        '<Header>
        sectionElement = CreateSectionElement(dataObject.Sections.Header, _
            DirectCast(recordElement.AppendChild(document.CreateElement("Header")), _
                Xml.XmlElement))

        ' The header gets one Rows element with a single Row, taken from the header data set's
        ' current position, which Index is iterating.
        rowsNode = sectionElement.AppendChild(document.CreateElement("Rows"))
        rowsNode.AppendChild(SerializeRow(dataObject.Sections.Header, _
            document.CreateElement("Row")))
        rowsNode = Nothing
        '</Header>

        '<Details>
        detailsElement = Nothing

        For Each dataSection As ISection In dataObject.Sections.Details
            If dataSection.DataSet.Count > 0 Then
                ' Details is created lazily, so a record without any detail rows gets no empty
                ' Details element.
                If detailsElement Is Nothing Then
                    detailsElement = DirectCast(sectionElement.AppendChild( _
                        document.CreateElement("Details")), Xml.XmlElement)
                End If

                '<Detail>
                rowElement = CreateSectionElement(dataSection, _
                    DirectCast(detailsElement.AppendChild( _
                        document.CreateElement("Detail")), Xml.XmlElement))

                '<Rows>
                rowElement = CType(rowElement.AppendChild(document.CreateElement("Rows")), Xml.XmlElement)

                ' Rewinding is needed because the detail cursor may start anywhere; after the loop
                ' it is left at EOF.
                dataSection.DataSet.MoveFirst()
                Do While dataSection.DataSet.EOF = False
                    rowElement.AppendChild(SerializeRow(dataSection, _
                        document.CreateElement("Row")))
                    dataSection.DataSet.MoveNext()
                Loop
                '</Rows>
                '</Detail>
            End If
        Next
        '</Details>
        '</Record>

        content = New StringBuilder
        ' The HTML shows a link back to the record and carries the XML in a hidden div, so the
        ' snapshot is part of the content without being displayed.
        content.AppendFormat("<A HREF=""{0}"">View in {1}</A><p>", _
            uri, Instances.Application.Title)
        content.Append("<div id=""recordData"" style=""position:absolute; visibility: hidden;"">")
        content.Append(GetUTF8EncodedXmlDocument(document))
        content.Append("</div>")
        Return content.ToString
    End Function

    ''' <summary>
    ''' Writes the document to memory through a UTF-8 XmlTextWriter and reads it back as a string.
    ''' Flush and the seek to the start are both needed, or ReadToEnd would return incomplete or
    ''' empty text. UTF8Encoding created without arguments writes no byte-order mark.
    ''' </summary>
    Private Shared Function GetUTF8EncodedXmlDocument(ByVal document As Xml.XmlDocument) As String
        Dim stream As New IO.MemoryStream
        Dim writer As New Xml.XmlTextWriter(stream, New UTF8Encoding)
        Dim reader As New IO.StreamReader(stream)
        Dim xmlText As String

        document.WriteTo(writer)
        writer.Flush()
        stream.Seek(0, IO.SeekOrigin.Begin)
        xmlText = reader.ReadToEnd
        reader.Close()
        Return xmlText
    End Function

    ''' <summary>
    ''' For each member that AllowMemberSerialization accepts, adds a child element named after the
    ''' member and holding its value in the section's current row. An external-ID member instead
    ''' gets the related record's unique member value, with attributes naming that member, its
    ''' source field and its data type.
    ''' </summary>
    Private Shared Function SerializeRow(ByVal section As ISection, _
        ByVal element As Xml.XmlElement) As Xml.XmlElement
        Dim relationUniqueMember As IMember = Nothing
        Dim memberElement As Xml.XmlElement = Nothing

        For Each member As IMember In section.Members
            If AllowMemberSerialization(section, member) Then
                memberElement = DirectCast(element.AppendChild( _
                    element.OwnerDocument.CreateElement(member.Name)), _
                    Xml.XmlElement)

                Select Case member.DataType
                    Case DataTypeEnum.dtExternalID
                        relationUniqueMember = GetRelationUniqueMember(member)
                        ' If the related member cannot be found or has no source field, the
                        ' element stays empty instead of being removed.
                        If Not (relationUniqueMember Is Nothing) Then
                            ' In Visual Basic, comparing a String with Nothing treats Nothing as
                            ' an empty string, so this excludes both null and empty source fields.
                            If relationUniqueMember.SourceField <> Nothing Then
                                With memberElement
                                    .InnerText = GetMemberFormattedValue(relationUniqueMember)
                                    .SetAttribute("MemberName", relationUniqueMember.Name)
                                    .SetAttribute("SourceField", relationUniqueMember.SourceField)
                                    .SetAttribute("DataType", CStr(relationUniqueMember.DataType))
                                End With
                            End If
                        End If

                    Case Else
                        memberElement.InnerText = GetMemberFormattedValue(member)
                End Select
            End If
        Next

        Return element
    End Function

    Private Shared Function GetMemberFormattedValue( _
        ByVal member As EvmeVio.IMember) As String
        ' Uses invariant culture so values look the same on every machine, e.g. 1234.5 stays
        ' 1234.5 rather than 1234,5; a null value formats as an empty string.
        Return String.Format(CultureInfo.InvariantCulture, "{0}", member.Value.CurrentValue)
    End Function

    ''' <summary>
    ''' Finds the related member by the name RetrieveDataSourceSetting writes into
    ''' relationMemberName, then looks it up in the relation member's subsection. Nothing is
    ''' returned only when that name comes back as Nothing.
    ''' </summary>
    Private Shared Function GetRelationUniqueMember(ByVal relationMember As IMember) As IMember
        Dim relationMemberName As String = String.Empty
        Dim success As Boolean

        Instances.Application.BusinessObjectsUtils.RetrieveDataSourceSetting( _
            relationMember.DataSource, Nothing, Nothing, relationMemberName, _
            String.Empty, Nothing, Nothing, Nothing, Nothing, String.Empty, True)

        If Not (relationMemberName Is Nothing) Then
            Return relationMember.SubSection(True).Members(relationMemberName)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Accepts only viewable custom or system fields, excludes pictures, lists, details, passwords,
    ''' binaries and attachments, and also excludes null values. Every other case reaches the final
    ''' False.
    ''' </summary>
    Private Shared Function AllowMemberSerialization( _
        ByVal section As ISection, _
        ByVal member As IMember) As Boolean

        If member.AllowView Then
            Select Case member.MemberType
                Case MemberTypeEnum.mtCustomField, MemberTypeEnum.mtSystemField
                    Select Case member.DataType
                        Case DataTypeEnum.dtPicture, DataTypeEnum.dtList, _
                            DataTypeEnum.dtDetail, DataTypeEnum.dtPassword, _
                            DataTypeEnum.dtBinary, DataTypeEnum.dtAttachments
                            Return False

                        Case Else
                            If member.Value.IsNull = False Then
                                Return True
                            End If
                    End Select
            End Select
        End If

        Return False
    End Function

    ''' <summary>
    ''' Tags the element with the section name and area; only detail sections also get a row count,
    ''' e.g. Rows="3" for a detail with three rows.
    ''' </summary>
    Private Shared Function CreateSectionElement(ByVal section As ISection, _
        ByVal element As Xml.XmlElement) As Xml.XmlElement

        With element
            .SetAttribute("Table", section.Name)
            .SetAttribute("TableType", section.Area.ToString)
            If section.Area = SectionArea.saDetail Then
                .SetAttribute("Rows", CStr(section.DataSet.Count))
            End If
        End With

        Return element
    End Function

End Class

''' <summary>
''' The Serializable attribute and the protected serialization constructor let this exception be
''' serialized and restored like the base Exception.
''' </summary>
<Serializable()> _
Public Class IndexingException
    Inherits Exception

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    Protected Sub New( _
        ByVal info As  _
        System.Runtime.Serialization.SerializationInfo, _
        ByVal context As _
        System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class
