Imports System.IO
Imports System.Xml
Imports Obterex.Engine.Attributes
Imports Obterex.Engine.Dati

''' <summary>
''' Crono's settings, kept as XML (root "opzioni") in the user's data folder.
''' </summary>
Public Class Opzioni
    Inherits DatiSalvaBase

    <SaveXml()> Public Property UsaWebServer As Boolean = False
    <SaveXml()> Public Property WebServer As String = "http://localhost:8080/"
    <SaveXml()> Public Property BloccaWebServer As Boolean = False
    ''' <summary>
    ''' The character that, typed in the barcode box, takes a split.
    ''' </summary>
    <SaveXml()> Public Property CharSplit As Char = "+"c
    <SaveXml()> Public Property MostaLog As Boolean = False
    <SaveXml()> Public Property MostraErroriMsgBox As Boolean = True
    <SaveXml()> Public Property AutoSaveLog As Boolean = False
    <SaveXml()> Public Property CreaTempo As Boolean = False
    <SaveXml()> Public Property SalvaDecimi As Boolean = False

    Public ReadOnly Property PercorsoFile As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Evnovo\Crono4", "opzioni.xml")
        End Get
    End Property

    ''' <summary>
    ''' Reads the settings; a missing or unreadable file leaves the defaults.
    ''' </summary>
    Public Sub ApriFile(percorso As String)
        If Not IO.File.Exists(percorso) Then Return
        Dim doc As New XmlDocument
        Try
            doc.Load(percorso)
        Catch ex As XmlException
            Return
        End Try
        FromXml(doc.SelectSingleNode("opzioni"))
    End Sub

    Public Sub SalvaFile(percorso As String)
        Directory.CreateDirectory(Path.GetDirectoryName(percorso))
        Using writer As XmlWriter = GetWriter(percorso)
            writer.WriteStartElement("opzioni")
            ToXml(writer)
            writer.WriteEndElement()
        End Using
    End Sub

End Class
