' Reads and writes the indexing settings as XML through XmlSerializer, loading them from a
' database parameter or from a file. Save and Load use the same parameter name, which includes the
' computer name, so each computer keeps its own configuration. The DataObjects property is
' read-only, but the collection it returns can still be changed before Save serializes it.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Text
Imports System.Globalization
Imports System.Xml.Serialization
Imports Tordezo.Foundation

Namespace Configuration

    Public Class IndexingConfiguration

        Private _dataObjects As New ObjectModel.Collection(Of DataObject)

        Public ReadOnly Property DataObjects() As ObjectModel.Collection(Of DataObject)
            Get
                Return Me._dataObjects
            End Get
        End Property

        ''' <summary>
        ''' Deserializes the XML stored under this computer's parameter, so a configuration saved on
        ''' another computer is not found here.
        ''' </summary>
        Public Shared Function Load() As IndexingConfiguration
            Dim xs As New XmlSerializer(GetType(IndexingConfiguration))
            Dim reader As StringReader

            reader = New StringReader(Instances.Application.Database.GetParam( _
            ConfigurationParameterName))
            Return DirectCast(xs.Deserialize(reader), IndexingConfiguration)
        End Function

        Public Shared Function LoadFromFile(ByVal path As String) As IndexingConfiguration
            Dim xs As New XmlSerializer(GetType(IndexingConfiguration))
            Dim reader As StreamReader

            reader = New StreamReader(path)
            Try
                Return DirectCast(xs.Deserialize(reader), IndexingConfiguration)
            Finally
                ' Disposing in Finally closes the file even when deserialization throws.
                reader.Dispose()
            End Try
        End Function

        Public Sub Save()
            Dim xs As New XmlSerializer(GetType(IndexingConfiguration))
            Dim builder As New StringBuilder

            xs.Serialize(New StringWriter(builder, CultureInfo.InvariantCulture), Me)
            Instances.Application.Database.SetParam(ConfigurationParameterName, builder.ToString)
        End Sub

        Private Shared Function ConfigurationParameterName() As String
            ' For example, a computer named PC1 uses the parameter IndexingConfiguration.PC1.
            Return "IndexingConfiguration." + My.Computer.Name
        End Function

    End Class

End Namespace
