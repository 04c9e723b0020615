Imports System.Xml
Imports Obterex.Engine.Dati

''' <summary>
''' The race's courses, with the categories run on each, as an IOF 2.0.3 CourseData file.
''' </summary>
Public Class ExpIof

    Public Shared Instance As New ExpIof

    Private Sub New()
    End Sub

    Public Sub ExportPercorsi(file As String)
        Dim gara = MyEngine.Instance.Gara
        Try
            Using w = XmlWriter.Create(file, New XmlWriterSettings With {.Indent = True})
                w.WriteStartElement("CourseData")
                w.WriteStartElement("IOFVersion")
                w.WriteAttributeString("version", "2.0.3")
                w.WriteEndElement()
                For Each codice In gara.Percorsi.Values.SelectMany(Function(p) p.SequenzaPunti.Take(p.NumeroPunti)).Distinct().OrderBy(Function(c) c)
                    w.WriteStartElement("Control")
                    w.WriteElementString("ControlCode", codice.ToString)
                    w.WriteEndElement()
                Next
                Dim id = 0
                For Each p In gara.Percorsi.Values
                    id += 1
                    w.WriteStartElement("Course")
                    w.WriteElementString("CourseName", p.Nome)
                    w.WriteElementString("CourseId", id.ToString)
                    For Each cat In gara.Categorie.Values.Where(Function(c) c.Percorso = p.Nome OrElse c.Percorsi.Contains(p.Nome))
                        w.WriteElementString("ClassShortName", cat.Nome)
                    Next
                    w.WriteStartElement("CourseVariation")
                    w.WriteElementString("CourseVariationId", "0")
                    w.WriteElementString("CourseLength", p.LunghezzaM.ToString)
                    w.WriteElementString("CourseClimb", p.DislivelloM.ToString)
                    For i = 0 To p.NumeroPunti - 1
                        w.WriteStartElement("CourseControl")
                        w.WriteElementString("Sequence", (i + 1).ToString)
                        w.WriteElementString("ControlCode", p.SequenzaPunti(i).ToString)
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            End Using
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

End Class
