' Stand-in for the spreadsheet control library (written from this repository's callers): object XML.
Imports System.Xml

Namespace FarPoint.Win
    ''' <summary>An object that writes itself to, and reads itself from, the stand-in's XML.</summary>
    Public Interface ISerializeSupport
        Function Serialize(ByVal w As XmlTextWriter) As Boolean
        Function Deserialize(ByVal r As XmlNodeReader) As Boolean
    End Interface

    ''' <summary>Turns an ISerializeSupport object into XML text and back.</summary>
    Public NotInheritable Class Serializer
        ''' <summary>The object's XML inside an element of the given name.</summary>
        Public Shared Function GetObjectXml(ByVal obj As ISerializeSupport, ByVal name As String) As String
            Dim sw As New IO.StringWriter()
            Dim w As New XmlTextWriter(sw)
            w.WriteStartElement(name)
            obj.Serialize(w)
            w.WriteEndElement()
            w.Flush()
            Return sw.ToString()
        End Function
        ''' <summary>Reads the object back from XML made by GetObjectXml.</summary>
        Public Shared Function SetObjectXml(ByVal obj As ISerializeSupport, ByVal xml As String, ByVal name As String) As Boolean
            Dim doc As New XmlDocument()
            doc.LoadXml(xml)
            Dim node As XmlNode = doc.SelectSingleNode(name)
            If node Is Nothing Then Return False
            Dim r As New XmlNodeReader(node)
            r.Read()
            Return obj.Deserialize(r)
        End Function
    End Class
End Namespace
