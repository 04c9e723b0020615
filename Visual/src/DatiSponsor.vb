Imports Obterex.Engine.Dati
Imports Obterex.Engine.Attributes

''' <summary>
''' One sponsor entry: a name, a file and a display time. Unlike FileVisual, its setters never set
''' FileModificato, so editing a sponsor alone does not mark the settings as changed.
''' </summary>
Public Class DatiSponsor
    Inherits DatiSalvaBase

    Private _Nome As String = ""
    Private _File As String = ""
    ''' <summary>
    ''' Default display time for a new sponsor. Tempo has no range check, so zero or negative values
    ''' are stored as given.
    ''' </summary>
    Private _Tempo As Integer = 5

    <SaveXmlAttribute()>
    Public Property Nome As String
        Get
            Return _Nome
        End Get
        Set(value As String)
            _Nome = value
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property File As String
        Get
            Return _File
        End Get
        Set(value As String)
            _File = value
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Tempo As Integer
        Get
            Return _Tempo
        End Get
        Set(ByVal value As Integer)
            _Tempo = value
        End Set
    End Property


    ''' <summary>
    ''' Wraps the base output in a "sponsor" element, which ApriFile looks for under "sponsors".
    ''' Renaming it here breaks reading.
    ''' </summary>
    Public Overrides Sub ToXml(ByVal writer As Xml.XmlWriter)
        writer.WriteStartElement("sponsor")
        MyBase.ToXml(writer)
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Returns Nome, so a sponsor appears by its name wherever it is turned into text, such as in
    ''' Windows Forms list controls. With an empty name it shows as an empty string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Nome
    End Function
End Class
