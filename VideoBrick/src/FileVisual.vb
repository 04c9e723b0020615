' Keeps the display settings of a results screen and saves them to, or loads them from, an XML
' file. Every property setter sets FileModificato, so the object records unsaved changes; the
' constructor fills defaults through the fields and leaves the flag False. SalvaFile writes a root
' element with a type and a version attribute, then the object's own data, the sponsor list, the
' category list and the custom print layout. ApriFile checks the same two attributes and reads the
' parts back in the same order. Sponsors and GraficaCustom are kept as the same objects across a
' load, while Categorie is replaced by a new list.
Imports Obterex.Engine.Dati
Imports System.Xml
Imports Obterex.Engine.Attributes
Imports Obterex.Engine.Enums

''' <summary>
''' A settings object whose state lives only in the backing fields below. Its properties are plain
''' get/set pairs, and none of them checks the range of its value.
''' </summary>
Public Class FileVisual
    Inherits DatiSalvaBase

    Private _NomeGara As String
    <SaveXml()> Public Property NomeGara() As String
        Get
            Return _NomeGara
        End Get
        Set(value As String)
            _NomeGara = value
            ' Each setter sets the flag even when the new value equals the old one. Assigning a
            ' property right after construction therefore already marks the object as modified.
            FileModificato = True
        End Set
    End Property

  
    Private _ColoreSfondo As Integer
    ''' <summary>
    ''' Holds an OLE colour integer; the constructor fills it with ColorTranslator.ToOle, so a
    ''' reader must use ColorTranslator.FromOle to get the colour back.
    ''' </summary>
    <SaveXml()> Public Property ColoreSfondo() As Integer
        Get
            Return _ColoreSfondo
        End Get
        Set(value As Integer)
            _ColoreSfondo = value
            FileModificato = True
        End Set
    End Property
    Private _Font As String
    <SaveXml()> Public Property Font() As String
        Get
            Return _Font
        End Get
        Set(value As String)
            _Font = value
            FileModificato = True
        End Set
    End Property
    Private _Size As Integer
    <SaveXml()> Public Property Size() As Integer
        Get
            Return _Size
        End Get
        Set(value As Integer)
            _Size = value
            FileModificato = True
        End Set
    End Property
    Private _DescrizioneSize As Integer
    <SaveXml()> Public Property DescrizioneSize() As Integer
        Get
            Return _DescrizioneSize
        End Get
        Set(value As Integer)
            _DescrizioneSize = value
            FileModificato = True
        End Set
    End Property
    Private _TitoloSize As Integer
    <SaveXml()> Public Property TitoloSize() As Integer
        Get
            Return _TitoloSize
        End Get
        Set(value As Integer)
            _TitoloSize = value
            FileModificato = True
        End Set
    End Property
    Private _CategoriaSize As Integer
    <SaveXml()> Public Property CategoriaSize() As Integer
        Get
            Return _CategoriaSize
        End Get
        Set(value As Integer)
            _CategoriaSize = value
            FileModificato = True
        End Set
    End Property
    Private _InvertiTitoli As Boolean
    <SaveXml()> Public Property InvertiTitoli() As Boolean
        Get
            Return _InvertiTitoli
        End Get
        Set(value As Boolean)
            _InvertiTitoli = value
            FileModificato = True
        End Set
    End Property
    Private _Bold As Boolean
    <SaveXml()> Public Property Bold() As Boolean
        Get
            Return _Bold
        End Get
        Set(value As Boolean)
            _Bold = value
            FileModificato = True
        End Set
    End Property
    Private _Corsivo As Boolean
    <SaveXml()> Public Property Corsivo() As Boolean
        Get
            Return _Corsivo
        End Get
        Set(value As Boolean)
            _Corsivo = value
            FileModificato = True
        End Set
    End Property
    Private _Colore As Integer
    <SaveXml()> Public Property Colore() As Integer
        Get
            Return _Colore
        End Get
        Set(value As Integer)
            _Colore = value
            FileModificato = True
        End Set
    End Property
    Private _Logo As String
    <SaveXml()> Public Property Logo() As String
        Get
            Return _Logo
        End Get
        Set(value As String)
            _Logo = value
            FileModificato = True
        End Set
    End Property
    Private _MostraLogo As Boolean
    <SaveXml()> Public Property MostraLogo() As Boolean
        Get
            Return _MostraLogo
        End Get
        Set(value As Boolean)
            _MostraLogo = value
            FileModificato = True
        End Set
    End Property
    Private _VisualizzaSponsorCat As Boolean
    <SaveXml()> Private Property VisualizzaSponsorCat() As Boolean
        Get
            Return _VisualizzaSponsorCat
        End Get
        Set(value As Boolean)
            _VisualizzaSponsorCat = value
            FileModificato = True
        End Set
    End Property
    Private _OgniCiclo As Boolean
    ''' <summary>
    ''' Shares its field with the read-only OgniCategoria, which always returns the opposite value.
    ''' </summary>
    <SaveXml()> Public Property OgniCiclo() As Boolean
        Get
            Return _OgniCiclo
        End Get
        Set(value As Boolean)
            _OgniCiclo = value
            FileModificato = True
        End Set
    End Property

    Private _SequenzaTutti As Boolean
    ''' <summary>
    ''' Shares its field with the read-only Alternati, which is always its negation.
    ''' </summary>
    <SaveXml()> Public Property SequenzaTutti() As Boolean
        Get
            Return _SequenzaTutti
        End Get
        Set(value As Boolean)
            _SequenzaTutti = value
            FileModificato = True
        End Set
    End Property
    Private _ListePartenza As Boolean
    <SaveXml()> Public Property ListePartenza() As Boolean
        Get
            Return _ListePartenza
        End Get
        Set(value As Boolean)
            _ListePartenza = value
            FileModificato = True
        End Set
    End Property
    Private _Classifiche As Boolean
    <SaveXml()> Public Property Classifiche() As Boolean
        Get
            Return _Classifiche
        End Get
        Set(value As Boolean)
            _Classifiche = value
            FileModificato = True
        End Set
    End Property
    Private _Staffette As Boolean
    <SaveXml()> Public Property Staffette() As Boolean
        Get
            Return _Staffette
        End Get
        Set(value As Boolean)
            _Staffette = value
            FileModificato = True
        End Set
    End Property
    Private _Tempo As Integer
    <SaveXml()> Public Property Tempo() As Integer
        Get
            Return _Tempo
        End Get
        Set(value As Integer)
            _Tempo = value
            FileModificato = True
        End Set
    End Property
    Private _TempoScorrimento As Integer
    <SaveXml()> Public Property TempoScorrimento() As Integer
        Get
            Return _TempoScorrimento
        End Get
        Set(value As Integer)
            _TempoScorrimento = value
            FileModificato = True
        End Set
    End Property
    Private _MostraGriglia As Boolean
    <SaveXml()> Public Property MostraGriglia() As Boolean
        Get
            Return _MostraGriglia
        End Get
        Set(value As Boolean)
            _MostraGriglia = value
            FileModificato = True
        End Set
    End Property
    Private _ColoriInvertitiIntestazione As Boolean
    <SaveXml()> Public Property ColoriInvertitiIntestazione() As Boolean
        Get
            Return _ColoriInvertitiIntestazione
        End Get
        Set(value As Boolean)
            _ColoriInvertitiIntestazione = value
            FileModificato = True
        End Set
    End Property
    Private _Nazione As Boolean
    <SaveXml()> Public Property Nazione() As Boolean
        Get
            Return _Nazione
        End Get
        Set(value As Boolean)
            _Nazione = value
            FileModificato = True
        End Set
    End Property
    Private _AbilitaScorrimento As Boolean
    <SaveXml()> Public Property AbilitaScorrimento() As Boolean
        Get
            Return _AbilitaScorrimento
        End Get
        Set(value As Boolean)
            _AbilitaScorrimento = value
            FileModificato = True
        End Set
    End Property
    Private _Notifica As Boolean
    <SaveXml()> Public Property Notifica() As Boolean
        Get
            Return _Notifica
        End Get
        Set(value As Boolean)
            _Notifica = value
            FileModificato = True
        End Set
    End Property
    Private _Giorno As Integer
    <SaveXml()> Public Property Giorno() As Integer
        Get
            Return _Giorno
        End Get
        Set(value As Integer)
            _Giorno = value
            FileModificato = True
        End Set
    End Property
    Private _Categorie As New List(Of String)
    ''' <summary>
    ''' Has no SaveXml attribute; SalvaFile writes it separately as an array, and ApriFile rebuilds
    ''' it with GetListString. The setter replaces the list reference, while Add or Remove on the
    ''' current list leaves FileModificato untouched.
    ''' </summary>
    Public Property Categorie() As List(Of String)
        Get
            Return _Categorie
        End Get
        Set(value As List(Of String))
            _Categorie = value
            FileModificato = True
        End Set
    End Property
    Private _Decimi As Boolean
    <SaveXml()> Public Property Decimi() As Boolean
        Get
            Return _Decimi
        End Get
        Set(value As Boolean)
            _Decimi = value
            FileModificato = True
        End Set
    End Property
    ''' <summary>
    ''' The default of 5 comes from the field initializer, not from the constructor, so it is set
    ''' before New runs.
    ''' </summary>
    Private _Aggiornamento As Integer = 5
    <SaveXml()> Public Property Aggiornamento() As Integer
        Get
            Return _Aggiornamento
        End Get
        Set(value As Integer)
            _Aggiornamento = value
            FileModificato = True
        End Set
    End Property
    Private _Sponsors As New List(Of DatiSponsor)
    ''' <summary>
    ''' Read-only reference, so callers change the list in place. Adding or removing sponsors does
    ''' not raise FileModificato. ApriFile clears and refills this same instance.
    ''' </summary>
    Public ReadOnly Property Sponsors() As List(Of DatiSponsor)
        Get
            Return _Sponsors
        End Get
    End Property
    Private _UsaFile As Boolean
    <SaveXml()> Public Property UsaFile() As Boolean
        Get
            Return _UsaFile
        End Get
        Set(value As Boolean)
            _UsaFile = value
            FileModificato = True
        End Set
    End Property
    Private _Http As String
    <SaveXml()> Public Property Http() As String
        Get
            Return _Http
        End Get
        Set(value As String)
            _Http = value
            FileModificato = True
        End Set
    End Property
    Private _UnaRiga As Boolean
    <SaveXml()> Public Property UnaRiga() As Boolean
        Get
            Return _UnaRiga
        End Get
        Set(value As Boolean)
            _UnaRiga = value
            FileModificato = True
        End Set
    End Property
    Private _ModVisual As ModalitaVisual
    <SaveXml()> Public Property ModVisual() As ModalitaVisual
        Get
            Return _ModVisual
        End Get
        Set(value As ModalitaVisual)
            _ModVisual = value
            FileModificato = True
        End Set
    End Property
    Private _NoLudiche As Boolean
    <SaveXml()> Public Property NoLudiche() As Boolean
        Get
            Return _NoLudiche
        End Get
        Set(value As Boolean)
            _NoLudiche = value
            FileModificato = True
        End Set
    End Property
    Private _Frazione As Integer
    <SaveXml()> Public Property Frazione() As Integer
        Get
            Return _Frazione
        End Get
        Set(value As Integer)
            _Frazione = value
            FileModificato = True
        End Set
    End Property
    Private _Podio As Boolean
    <SaveXml()> Public Property Podio() As Boolean
        Get
            Return _Podio
        End Get
        Set(value As Boolean)
            _Podio = value
            FileModificato = True
        End Set
    End Property
    Private _PodioFlag As Boolean
    <SaveXml()> Public Property PodioFlag() As Boolean
        Get
            Return _PodioFlag
        End Get
        Set(value As Boolean)
            _PodioFlag = value
            FileModificato = True
        End Set
    End Property
    Private _ModAutomatica As Boolean
    <SaveXml()> Public Property ModAutomatica() As Boolean
        Get
            Return _ModAutomatica
        End Get
        Set(value As Boolean)
            _ModAutomatica = value
            FileModificato = True
        End Set
    End Property
    Private _Monitor As Integer
    <SaveXml()> Public Property Monitor() As Integer
        Get
            Return _Monitor
        End Get
        Set(value As Integer)
            _Monitor = value
            FileModificato = True
        End Set
    End Property

    Private _TV As Boolean
    ''' <summary>
    ''' The only attribute here with an explicit default, given as the text "False".
    ''' </summary>
    <SaveXml([Default]:="False")> Public Property TV() As Boolean
        Get
            Return _TV
        End Get
        Set(value As Boolean)
            _TV = value
            FileModificato = True
        End Set
    End Property
    Private _CloseButton As Boolean
    Public Property CloseButton() As Boolean
        Get
            Return _CloseButton
        End Get
        Set(value As Boolean)
            _CloseButton = value
            FileModificato = True
        End Set
    End Property


    Private _Grafica As Integer
    <SaveXml()> Public Property Grafica() As Integer
        Get
            Return _Grafica
        End Get
        Set(value As Integer)
            _Grafica = value
            FileModificato = True
        End Set
    End Property

    Private _GraficaCustom As Obterex.Prints.IOCPrintConfig

    ''' <summary>
    ''' Built in the constructor from the Custom print configuration. SalvaFile calls ToXml on it
    ''' without checking for Nothing, so assigning Nothing makes saving throw.
    ''' </summary>
    Public Property GraficaCustom() As Obterex.Prints.IOCPrintConfig
        Get
            Return _GraficaCustom
        End Get
        Set(value As Obterex.Prints.IOCPrintConfig)
            _GraficaCustom = value
            FileModificato = True
        End Set
    End Property

    ''' <summary>
    ''' Derived on every read from _OgniCiclo: with the constructor default OgniCiclo = True, this
    ''' returns False.
    ''' </summary>
    Public ReadOnly Property OgniCategoria() As Boolean
        Get
            Return Not _OgniCiclo
        End Get
    End Property
    ''' <summary>
    ''' Derived from _SequenzaTutti; the constructor default True makes this False.
    ''' </summary>
    Public ReadOnly Property Alternati() As Boolean
        Get
            Return Not _SequenzaTutti
        End Get
    End Property

    Private _FileModificato As Boolean
    ''' <summary>
    ''' The setter does not mark itself, so callers can clear the flag after saving. SalvaFile and
    ''' ApriFile never set it back to False themselves.
    ''' </summary>
    Public Property FileModificato() As Boolean
        Get
            Return _FileModificato
        End Get
        Set(value As Boolean)
            _FileModificato = value
        End Set
    End Property

    ''' <summary>
    ''' Assigns the fields directly rather than the properties, so building a new object does not
    ''' mark it as modified. _FileModificato is also set to False explicitly.
    ''' </summary>
    Public Sub New()
        _NomeGara = ""
        ' The button face and text colours as OLE colours: the system colours on Windows, their
        ' RGB values under Mono (whose FromOle knows no system colours).
        _ColoreSfondo = ColorTranslator.ToOle(SystemColors.Control)
        ' Default text size values follow. Category headings (30) are larger than descriptions
        ' (22), titles (18) and body text (16).
        _Font = "System Tahoma"
        _Size = 16
        _DescrizioneSize = 22
        _CategoriaSize = 30
        _TitoloSize = 18
        _InvertiTitoli = False
        _Bold = False
        _Corsivo = False
        _Colore = ColorTranslator.ToOle(SystemColors.ControlText)
        _Logo = ""
        ' Both true, so a new object starts with OgniCategoria and Alternati False.
        _SequenzaTutti = True
        _OgniCiclo = True
        _ListePartenza = True
        _Classifiche = False
        ' Tempo starts at 15 and TempoScorrimento at 1.
        _Tempo = 15
        _TempoScorrimento = 1
        _MostraGriglia = True
        _ColoriInvertitiIntestazione = True
        _FileModificato = False
        _AbilitaScorrimento = True
        _Notifica = True
        _Giorno = 1
        _Decimi = False
        _ModAutomatica = True
        _Monitor = 2
        _TV = False
        _CloseButton = True
        ' Starts with the library's Custom print layout. ApriFile only overwrites it when the file
        ' has a prints element.
        _GraficaCustom = Obterex.Prints.IOCPrintConfig.GetConfig(Obterex.Prints.IOCConfigs.Custom)
    End Sub

    ''' <summary>
    ''' Writes the whole object to one XML file. ApriFile expects the parts in the order used here:
    ''' root attributes, the object's own data, sponsors, categories, then prints.
    ''' </summary>
    Public Sub SalvaFile(percorsofile As String)
        Dim w As XmlWriter = GetWriter(percorsofile)
        ' The True argument writes standalone="yes" into the XML declaration.
        w.WriteStartDocument(True)
        w.WriteStartElement("Program")
        ' ApriFile checks this type and version pair, so changing either string means changing the
        ' accepted values there too.
        w.WriteAttributeString("type", "EVNOVO OBTEREX VIDEOBRICK")
        w.WriteAttributeString("version", "300")
        ' Writes the object's own data into the root element before the child collections, which
        ' ApriFile reads in the same order with FromXml.
        ToXml(w)
        ' The sponsors element is written even when the list is empty. ApriFile then simply finds
        ' no sponsors/sponsor nodes.
        w.WriteStartElement("sponsors")
        ' Each sponsor writes its own element; ApriFile reads them back from the sponsors/sponsor
        ' path.
        For Each s As DatiSponsor In Sponsors
            s.ToXml(w)
        Next
        w.WriteEndElement()
        ' An empty category list writes no Categorie element at all.
        If Categorie.Count > 0 Then
            WriterArray(w, "Categorie", Categorie.ToArray, Categorie.Count)
        End If
        ' Writes the print layout last. ApriFile finds it by the element name prints.
        GraficaCustom.ToXml(w)
        ' Closes the Program root element opened at the start.
        w.WriteEndElement()
        w.WriteEndDocument()
        ' Close flushes the buffered output to the file and releases it. Until then the file may
        ' be incomplete.
        w.Close()
    End Sub


    ''' <summary>
    ''' Loads a file written by SalvaFile into this existing object, replacing the sponsors and
    ''' categories. Any error in reading or in the header checks is raised as an exception, with
    ''' nothing returned.
    ''' </summary>
    Public Sub ApriFile(file As String)
        Dim d As New System.Xml.XmlDocument
        ' With no resolver, the load follows no external references such as a DTD or external
        ' entities.
        d.XmlResolver = Nothing
        Try
            d.Load(file)
        Catch ex As Exception
            Throw ex
        End Try
        ' The query is relative to the document, so it matches only a root element named Program.
        Dim root As XmlNode = d.SelectSingleNode("Program")
        ' Accepts two type strings, the one SalvaFile writes and one other. A file with any other
        ' type is rejected before any setting is touched.
        If Evnovo.Xml.XmlLib.GetAttr(root, "type") <> "EVNOVO OBTEREX VIDEOBRICK" AndAlso Evnovo.Xml.XmlLib.GetAttr(root, "type") <> "EVNOVO OBTEREX VISUAL" Then
            Throw New Exception("File non riconosciuto.")
        End If

        ' Only versions 300 (what SalvaFile writes) and 210 are accepted. A file marked 250, for
        ' example, raises an exception here before any setting changes.
        If Evnovo.Xml.XmlLib.GetAttr(root, "version") <> "300" AndAlso Evnovo.Xml.XmlLib.GetAttr(root, "version") <> "210" Then
            Throw New Exception("File creato con una versione non compatibile.")
        End If
        ' Reads the object's own data from the root element first, matching the order SalvaFile
        ' used.
        FromXml(root)
        ' Clearing first makes the load replace the sponsor list rather than add to what was
        ' already there.
        Sponsors.Clear()
        For Each n As XmlNode In root.SelectNodes("sponsors/sponsor")
            Dim sp As New DatiSponsor
            sp.FromXml(n)
            Sponsors.Add(sp)
        Next
        ' This goes through the Categorie setter, so FileModificato is True after every successful
        ' load. A caller that wants a clean state must reset it afterwards.
        Categorie = GetListString("Categorie", root)
        Dim graficaXml As XmlNode = root.SelectSingleNode("prints")
        ' Files without a prints element, such as older ones, keep the print layout the object
        ' already had.
        If graficaXml IsNot Nothing Then GraficaCustom.FromXml(graficaXml)
    End Sub
End Class
