' XmlNode.Attributes.Item("name") binds to XmlNamedNodeMap.Item(Integer), whose string argument
' cannot convert: this gives the by-name lookup the callers mean.
Imports System.Runtime.CompilerServices
Module XmlAttributeLookup
    <Extension()>
    Public Function Item(ByVal attributes As System.Xml.XmlAttributeCollection, ByVal name As String) As System.Xml.XmlAttribute
        Return attributes.ItemOf(name)
    End Function
End Module
