' Holds display settings (font, text sizes, colours, logo, timings, content choices) and saves
' them to and loads them from an XML file. Each settable property writes its backing field and
' raises FileModificato. The constructor fills the fields directly and leaves that flag False.
' SalvaFile writes a Program root with a type and a version marker, then the base class's ToXml
' output, a sponsors block and, when not empty, the category list. ApriFile checks both markers
' and reads the same layout back in that order, so the two methods must be changed together.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Attributes

''' <summary>
''' GetWriter, ToXml, FromXml, WriterArray and GetListString come from DatiSalvaBase. Categorie and
''' Sponsors carry no SaveXmlAttribute and are written and read by hand in SalvaFile and ApriFile.
''' </summary>
Public Class FileVisual
    Inherits DatiSalvaBase

    Private _NomeGara As String
    ''' <summary>
    ''' _ColoreSfondo and _Colore hold OLE colour integers, as produced by ColorTranslator.ToOle in
    ''' the constructor, not ARGB values.
    ''' </summary>
    Private _ColoreSfondo As Integer
    Private _Font As String
    Private _Size As Integer
    Private _DescrizioneSize As Integer
    Private _TitoloSize As Integer
    Private _CategoriaSize As Integer
    Private _InvertiTitoli As Boolean
    Private _Bold As Boolean
    Private _Corsivo As Boolean
    Private _Colore As Integer
    Private _Logo As String
    Private _MostraLogo As Boolean
    Private _VisualizzaSponsorCat As Boolean
    Private _OgniCiclo As Boolean
    Private _SequenzaTutti As Boolean
    Private _ListePartenza As Boolean
    Private _Classifiche As Boolean
    Private _Staffette As Boolean
    ''' <summary>
    ''' _Tempo and _TempoScorrimento are plain integers with no range check in their setters; the
    ''' constructor starts them at 15 and 1.
    ''' </summary>
    Private _Tempo As Integer
    Private _TempoScorrimento As Integer
    Private _MostraGriglia As Boolean
    Private _ColoriInvertitiIntestazione As Boolean
    Private _Nazione As Boolean
    Private _AbilitaScorrimento As Boolean
    Private _Notifica As Boolean
    Private _Giorno As Integer
    ''' <summary>
    ''' _Categorie and _Sponsors start as empty lists, so SalvaFile can count and loop over them
    ''' before anything has been loaded.
    ''' </summary>
    Private _Categorie As New List(Of String)
    Private _Decimi As Boolean
    ''' <summary>
    ''' _Aggiornamento gets its default of 5 here rather than in the constructor. Fields the
    ''' constructor does not touch, such as _Http, _Staffette and _ModVisual, keep the language
    ''' defaults: Nothing, False and the enum's zero value.
    ''' </summary>
    Private _Aggiornamento As Integer = 5
    Private _Sponsors As New List(Of DatiSponsor)
    Private _UsaFile As Boolean
    Private _Http As String
    Private _UnaRiga As Boolean
    Private _ModVisual As Enums.ModalitaVisual
    Private _NoLudiche As Boolean
    Private _Accorpate As Boolean
    Private _TempoAssoluto As Boolean

    <SaveXmlAttribute()>
    Public Property NomeGara As String
        Get
            Return _NomeGara
        End Get
        Set(value As String)
            _NomeGara = value
            ' Each setter raises FileModificato even when the new value equals the old one, so
            ' assigning the same value still marks the settings as changed.
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property ColoreSfondo As Integer
        Get
            Return _ColoreSfondo
        End Get
        Set(value As Integer)
            _ColoreSfondo = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Font As String
        Get
            Return _Font
        End Get
        Set(ByVal value As String)
            _Font = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Size As Integer
        Get
            Return _Size
        End Get
        Set(ByVal value As Integer)
            _Size = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property DescrizioneSize As Integer
        Get
            Return _DescrizioneSize
        End Get
        Set(ByVal value As Integer)
            _DescrizioneSize = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property TitoloSize As Integer
        Get
            Return _TitoloSize
        End Get
        Set(ByVal value As Integer)
            _TitoloSize = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property CategoriaSize As Integer
        Get
            Return _CategoriaSize
        End Get
        Set(ByVal value As Integer)
            _CategoriaSize = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property InvertiTitoli As Boolean
        Get
            Return _InvertiTitoli
        End Get
        Set(ByVal value As Boolean)
            _InvertiTitoli = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Bold As Boolean
        Get
            Return _Bold
        End Get
        Set(ByVal value As Boolean)
            _Bold = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Corsivo As Boolean
        Get
            Return _Corsivo
        End Get
        Set(ByVal value As Boolean)
            _Corsivo = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Colore As Integer
        Get
            Return _Colore
        End Get
        Set(ByVal value As Integer)
            _Colore = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Logo As String
        Get
            Return _Logo
        End Get
        Set(value As String)
            _Logo = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property MostraLogo As Boolean
        Get
            Return _MostraLogo
        End Get
        Set(ByVal value As Boolean)
            _MostraLogo = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Private Property VisualizzaSponsorCat As Boolean
        Get
            Return _VisualizzaSponsorCat
        End Get
        Set(ByVal value As Boolean)
            _VisualizzaSponsorCat = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property OgniCiclo As Boolean
        Get
            Return _OgniCiclo
        End Get
        Set(ByVal value As Boolean)
            _OgniCiclo = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property SequenzaTutti As Boolean
        Get
            Return _SequenzaTutti
        End Get
        Set(ByVal value As Boolean)
            _SequenzaTutti = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property ListePartenza As Boolean
        Get
            Return _ListePartenza
        End Get
        Set(ByVal value As Boolean)
            _ListePartenza = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Classifiche As Boolean
        Get
            Return _Classifiche
        End Get
        Set(ByVal value As Boolean)
            _Classifiche = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Staffette As Boolean
        Get
            Return _Staffette
        End Get
        Set(ByVal value As Boolean)
            _Staffette = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Tempo As Integer
        Get
            Return _Tempo
        End Get
        Set(ByVal value As Integer)
            _Tempo = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property TempoScorrimento As Integer
        Get
            Return _TempoScorrimento
        End Get
        Set(ByVal value As Integer)
            _TempoScorrimento = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property MostraGriglia As Boolean
        Get
            Return _MostraGriglia
        End Get
        Set(ByVal value As Boolean)
            _MostraGriglia = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property ColoriInvertitiIntestazione As Boolean
        Get
            Return _ColoriInvertitiIntestazione
        End Get
        Set(ByVal value As Boolean)
            _ColoriInvertitiIntestazione = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Nazione As Boolean
        Get
            Return _Nazione
        End Get
        Set(ByVal value As Boolean)
            _Nazione = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property AbilitaScorrimento As Boolean
        Get
            Return _AbilitaScorrimento
        End Get
        Set(ByVal value As Boolean)
            _AbilitaScorrimento = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Notifica As Boolean
        Get
            Return _Notifica
        End Get
        Set(ByVal value As Boolean)
            _Notifica = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Giorno As Integer
        Get
            Return _Giorno
        End Get
        Set(ByVal value As Integer)
            _Giorno = value
            FileModificato = True
        End Set
    End Property

    ''' <summary>
    ''' The setter swaps the whole list and marks the change, but Add or Remove on the returned list
    ''' leave FileModificato untouched.
    ''' </summary>
    Public Property Categorie As List(Of String)
        Get
            Return _Categorie
        End Get
        Set(ByVal value As List(Of String))
            _Categorie = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Decimi As Boolean
        Get
            Return _Decimi
        End Get
        Set(ByVal value As Boolean)
            _Decimi = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Aggiornamento As Integer
        Get
            Return _Aggiornamento
        End Get
        Set(ByVal value As Integer)
            _Aggiornamento = value
            FileModificato = True
        End Set
    End Property

    ''' <summary>
    ''' Read-only, so the list instance stays the same for the object's life; ApriFile refills it in
    ''' place, and edits made through it leave FileModificato unchanged.
    ''' </summary>
    Public ReadOnly Property Sponsors As List(Of DatiSponsor)
        Get
            Return _Sponsors
        End Get
    End Property

    <SaveXmlAttribute()>
    Public Property UsaFile As Boolean
        Get
            Return _UsaFile
        End Get
        Set(ByVal value As Boolean)
            _UsaFile = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Http As String
        Get
            Return _Http
        End Get
        Set(ByVal value As String)
            _Http = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property UnaRiga As Boolean
        Get
            Return _UnaRiga
        End Get
        Set(ByVal value As Boolean)
            _UnaRiga = value
            FileModificato = True
        End Set
    End Property
    <SaveXmlAttribute()>
    Public Property ModVisual As Enums.ModalitaVisual
        Get
            Return _ModVisual
        End Get
        Set(ByVal value As Enums.ModalitaVisual)
            _ModVisual = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property NoLudiche As Boolean
        Get
            Return _NoLudiche
        End Get
        Set(ByVal value As Boolean)
            _NoLudiche = value
            FileModificato = True
        End Set
    End Property

    <SaveXmlAttribute()>
    Public Property Accorpate As Boolean
        Get
            Return _Accorpate
        End Get
        Set(ByVal value As Boolean)
            _Accorpate = value
            FileModificato = True
        End Set
    End Property
    <SaveXmlAttribute()>
    Public Property TempoAssoluto As Boolean
        Get
            Return _TempoAssoluto
        End Get
        Set(ByVal value As Boolean)
            _TempoAssoluto = value
            FileModificato = True
        End Set
    End Property

    ''' <summary>
    ''' Has no field of its own and changes only through OgniCiclo; with the default OgniCiclo =
    ''' True it returns False.
    ''' </summary>
    Public ReadOnly Property OgniCategoria As Boolean
        Get

            Return Not _OgniCiclo
        End Get

    End Property

    ''' <summary>
    ''' Mirror of SequenzaTutti: the default True gives Alternati = False, and setting SequenzaTutti
    ''' to False makes it True.
    ''' </summary>
    Public ReadOnly Property Alternati As Boolean
        Get
            Return Not _SequenzaTutti
        End Get
    End Property

    ''' <summary>
    ''' Auto-implemented, so its backing field _FileModificato is what the constructor clears.
    ''' </summary>
    Public Property FileModificato As Boolean

    ''' <summary>
    ''' Writes the backing fields instead of the properties, so a new object starts with
    ''' FileModificato False.
    ''' </summary>
    Public Sub New()
        _NomeGara = ""
        ' The button face colour as an OLE colour: the system colour &H8000000F on Windows, its
        ' RGB value under Mono (whose FromOle knows no system colours).
        _ColoreSfondo = ColorTranslator.ToOle(SystemColors.Control)
        _Font = "System Tahoma"
        _Size = 16
        _DescrizioneSize = 22
        _CategoriaSize = 30
        _TitoloSize = 18
        _InvertiTitoli = False
        _Bold = False
        _Corsivo = False
        ' The button text colour, the same way.
        _Colore = ColorTranslator.ToOle(SystemColors.ControlText)
        _Logo = ""
        ' Both start True, which makes Alternati and OgniCategoria start False.
        _SequenzaTutti = True
        _OgniCiclo = True
        _ListePartenza = True
        _Classifiche = False
        _Tempo = 15
        _TempoScorrimento = 1
        _MostraGriglia = True
        _ColoriInvertitiIntestazione = True
        _FileModificato = False
        _AbilitaScorrimento = True
        _Notifica = True
        _Giorno = 1
        _Decimi = False
        _Accorpate = False
        _TempoAssoluto = False
    End Sub

    ''' <summary>
    ''' Writes the whole settings object to percorsofile; the element order here is the order
    ''' ApriFile expects.
    ''' </summary>
    Public Sub SalvaFile(ByVal percorsofile As String)

        Dim writer As Xml.XmlWriter = GetWriter(percorsofile)

        ' The True argument makes the XML declaration say standalone="yes".
        writer.WriteStartDocument(True)
        writer.WriteStartElement("Program")

        ' ApriFile compares these two attribute values verbatim; if either string changes here
        ' without the same change there, files written by this method are refused on reopening.
        writer.WriteAttributeString("type", "EVNOVO OBTEREX VISUAL")
        writer.WriteAttributeString("version", "210")

        ToXml(writer)

        ' The sponsors element is written even with no sponsors; the resulting empty block is read
        ' back by ApriFile as zero entries.
        writer.WriteStartElement("sponsors")

        For Each d In Sponsors
            d.ToXml(writer)
        Next

        writer.WriteEndElement()

        ' Skipped when the list is empty, so a file may have no Categorie entry at all; ApriFile
        ' still calls GetListString for it.
        If Categorie.Count > 0 Then WriterArray(writer, "Categorie", Categorie.ToArray, Categorie.Count)

        ' Closes Program; Close then flushes and releases the file. Saving does not clear
        ' FileModificato.
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()

    End Sub


    ''' <summary>
    ''' Replaces this object's settings with those read from file. Errors surface as exceptions; one
    ''' raised after FromXml leaves the object partly updated.
    ''' </summary>
    Public Sub ApriFile(ByVal file As String)

        Dim xmlDoc As New Xml.XmlDocument

        Try
            ' Any read or parse failure from Load reaches the caller as an exception.
            xmlDoc.Load(file)
        Catch ex As Exception
            Throw ex
        End Try

        Dim programma As Xml.XmlNode = xmlDoc.SelectSingleNode("Program")

        ' The type check runs first, so a foreign file gets the unrecognised-file message even if
        ' its version also differs; only an exact match of both strings lets loading continue.
        If Evnovo.Xml.XmlLib.GetAttr(programma, "type") <> "EVNOVO OBTEREX VISUAL" Then Throw New Exception("File non riconosciuto.")
        If Evnovo.Xml.XmlLib.GetAttr(programma, "version") <> "210" Then Throw New Exception("File creato con una versione non compatibile.")

        ' FromXml runs before sponsors and categories are read, so a failure in it leaves both
        ' lists as they were.
        FromXml(programma)

        ' Cleared before refilling, so loading into a used object replaces the old sponsors
        ' instead of adding to them.
        Sponsors.Clear()

        ' Each sponsor node under sponsors becomes a new DatiSponsor filled by its own FromXml; an
        ' empty sponsors block leaves the list empty.
        For Each n As Xml.XmlNode In programma.SelectNodes("sponsors/sponsor")
            Dim s As New DatiSponsor
            s.FromXml(n)
            Sponsors.Add(s)
        Next


        ' Assigned through the property setter, so FileModificato is True once ApriFile returns,
        ' whatever FromXml left it at.
        Categorie = GetListString("Categorie", programma)


    End Sub

End Class
