Imports System.Xml

Namespace Core
    ''' <summary>
    ''' An object that writes itself into an XML element and reads itself back from one (the
    ''' packages and their components, actions and lists). XmlSerialize fills the element it is
    ''' given and returns it.
    ''' </summary>
    Public Interface IXmlSerializable
        Sub XmlDeserialize(ByVal element As XmlElement)
        Function XmlSerialize(ByVal element As XmlElement) As XmlElement
    End Interface
End Namespace
