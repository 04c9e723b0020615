' Holds a named list of strings and round-trips it through XML: ToXml writes a config element with
' a nome attribute and one el child per string, and FromXml reads that same shape back.
Imports System.Xml

Public Class ExcelConfig
    Public Nome As String = ""
    Public Elementi As New List(Of String)

    Public Sub ToXml(writer As XmlWriter)
        writer.WriteStartElement("config")
        writer.WriteAttributeString("nome", Nome)
        For Each x In Elementi
            writer.WriteStartElement("el")
            writer.WriteString(x)
            writer.WriteEndElement()
        Next
        writer.WriteEndElement()
    End Sub
    Public Sub FromXml(ByVal node As XmlNode)
        Nome = Evnovo.Xml.XmlLib.GetAttr(node, "nome")
        ' Cleared first so that loading replaces the list instead of appending to it.
        Elementi.Clear()
        For Each nd As XmlNode In node.SelectNodes("el")
            Elementi.Add(nd.InnerText)
        Next
    End Sub
    Public Overrides Function ToString() As String
        Return Nome
    End Function
End Class
