' Holds the settings for one data object to index, each written as an XML attribute.
Imports System.Xml.Serialization

Namespace Configuration

	Public Class DataObject
        <XmlAttribute()> Public DataObjectKey As String
        <XmlAttribute()> Public TitleMember As String
        <XmlAttribute()> Public Criterias As String
        <XmlAttribute()> Public FormId As String
	End Class

End Namespace
