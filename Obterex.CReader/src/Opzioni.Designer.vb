Public Class Opzioni
    Inherits Engine.Dati.DatiSalvaBase

    Sub New()
        MyBase.New()
        _SeparatoreTempo = ":"
        _SeparatoreDecimale = "."
        Me.LogUnaRiga = False

        Traduzioni = GetTraduzioniDefault()

        Me.MostraMessaggioStazione = True
        Me.SpegniStazione = False

        Me.NotificaNoleggioLog = True
        Me.NotificaNoleggioPopup = True
        Me.NotificaNoleggioMsgBox = False
        Me.NotificaNoleggioBeep = False
        Me.AutoLog = True
        Me.StampaMini = False
        Me.StampaMini80 = True

        Me.UsaLogo = False
        Me.Logo = ""

        Me.UsaQR = False
        Me.QR = "http://www.timing-reader.example"

        Me.StampaColori = False


        Me.NonStampareCalleRoNT = True
        Me.ApriModificaCallero = False
        Me.NonTrovataPopup = True
        Me.NonTrovataBeep = False
        Me.FileBeep = ""
        Me.FileBeepRitiro = ""

        Me.Noleggio2Log = False
        Me.Noleggio2Popup = False
        Me.Noleggio2Beep = False
        Me.Noleggio2Messaggio = False
        Me.Noleggio2Beep = False
        Me.Noleggio2File = ""

        Me.Noleggio1 = True

        Me.Noleggio2 = False
        Me.Noleggio3 = False

        Me.BeepPercorso = False
        Me.FileBeepPercorso = ""

        Me.NotificaPercorso = True

        Me.TestCards = ""

        Me.AbilitaWebServer = False
        Me.WebServer = "http://localhost:8080/"

        Me.AbilitaBackup = True
        Me.LivelliBackup = 5

        Me.Sincronizzazione = ModSincronizzazione.Disabilitato
        Me.SincScarico = 20
        Me.SincTempo = 10

        Me.StampaStimaErrore = True
        Me.MinAtletiStima = 3
        Me.StampaLudico = True
        Me.BloccaInvioDatiServer = False

        Me.CaricaNomiCom = False
        Me.UseMsgCustom = True
        Me.MsgCustom = ""
        Me.MsgFont = "Arial"
        Me.MsgFontStyle = FontStyle.Regular
        Me.MsgFontSize = 8

        Me.StampaRisposteTrail = True
        Me.StampaRisposteCorretteTrail = False

        Me.ApriFinestraMonitor = False
        Me.PulisciMonitor = True

        Me.StampaBatteria = True

        Me.AbilitaSirap = False

        Me.SirapIndirizzo = "127.0.0.1"
        Me.SirapPorta = 10000

        Me.SirapVersione = 2

        Me.SovrascriviFormatoTempo = False
        Me.SeparatoreTempo = ":"
        Me.SeparatoreDecimale = "."
    End Sub

    Public Function GetTraduzioniDefault() As Dictionary(Of String, String)
        Dim T As New Dictionary(Of String, String)

        T("INTERTEMPI") = "INTERTEMPI"
        T("Nome") = "Nome"
        T("Società") = "Società"
        T("Punti") = "Punti"
        T("Tempo") = "Tempo"
        T("Partenza") = "Partenza"
        T("Card") = "Card"
        T("Categoria") = "Categoria"
        T("Arrivo") = "Arrivo"
        T("Stampa") = "Stampa"
        T("Data") = "Data"
        T("Dati non presenti - passare in postazione computer") = "Dati non presenti - passare in postazione computer"
        T("Pett.") = "Pett."
        T("Manca") = "Manca"
        T("Sequenza non valida") = "Sequenza non valida"
        T("Scartati") = "Scartati"
        T("Situazione") = "Situazione"
        T("CL - Classificato") = "CL - Classificato"
        T("PM - Punzonatura Mancante") = "PM - Punzonatura Mancante"
        T("PE - Punzonatura Errata") = "PE - Punzonatura Errata"
        T("Punto") = "Punto"
        T("Intermedio") = "Intermedio"
        T("Progressivo") = "Progressivo"
        T("Stima Errore(s)") = "Stima Errore(s)"
        T("Percorso Corretto") = "Percorso Corretto"
        T("Attraversamenti") = "Attraversamenti"
        T("MANCA ABBINAMENTO PERCORSO") = "MANCA ABBINAMENTO PERCORSO"
        T("TEMPO PARTENZA NON PRESENTE") = "TEMPO PARTENZA NON PRESENTE"
        T("Tempo finish non corretto") = "Tempo finish non corretto"
        T("Risposta") = "Risposta"
        T("Corretta") = "Corretta"
        T("BATTERIA SCARICA DA SOSTITUIRE!") = "BATTERIA SCARICA DA SOSTITUIRE!"
        T("BATTERIA IN ESAURIMENTO") = "BATTERIA IN ESAURIMENTO"
        T("CONSIGLIATA SOSTITUZIONE BATTERIA (> 4 ANNI)") = "CONSIGLIATA SOSTITUZIONE BATTERIA (> 4 ANNI)"
        T("CONSIGLIATA SOSTITUZIONE BATTERIA (> 3 ANNI)") = "CONSIGLIATA SOSTITUZIONE BATTERIA (> 3 ANNI)"

        Return T
    End Function


    Public Function GetTraduzioniDefault(ByVal langCode As String) As Dictionary(Of String, String)
        Dim T As Dictionary(Of String, String) = GetTraduzioniDefault()

        CaricaDizionario(langCode)

        Dim chkKeys As New List(Of String)

        For Each k As String In T.Keys
            chkKeys.Add(k)
        Next
        For Each k As String In chkKeys
            T(k) = LMS.T(k)
        Next

        Return T
    End Function

    Public Function Traduci(ByVal key As String) As String
        Dim s As String = ""
        If Traduzioni.TryGetValue(key, s) Then
            Return s
        End If
        Return key
    End Function

    Public Sub SalvaFile(ByVal percorsofile As String)
        Dim writer As Xml.XmlWriter = GetWriter(percorsofile)

        writer.WriteStartDocument(True)
        writer.WriteStartElement("Program")
        writer.WriteAttributeString("type", "EVNOVO OBTEREX READER SETTING")
        writer.WriteAttributeString("version", "300")

        ToXml(writer)

        writer.WriteEndElement()
        writer.WriteEndDocument()

        writer.Close()
    End Sub

    Public Sub ApriFile(ByVal file As String)
        Dim xmlReader As New Xml.XmlDocument

        Try
            xmlReader.Load(file)
        Catch ex As Exception
            Throw ex
        End Try

        Dim myData As Xml.XmlNode = xmlReader.SelectSingleNode("Program")

        If Evnovo.Xml.XmlLib.GetAttr(myData, "type") <> "EVNOVO OBTEREX READER SETTING" Then Throw (New Exception("File non riconosciuto."))
        If Evnovo.Xml.XmlLib.GetAttr(myData, "version") <> "300" Then Throw (New Exception("File creato con una versione non compatibile."))

        FromXml(myData)
    End Sub

    Public Overrides Sub ToXml(ByVal writer As System.Xml.XmlWriter)
        MyBase.ToXml(writer)

        writer.WriteStartElement("Traduzione")
        For Each k As String In Traduzioni.Keys
            writer.WriteStartElement("t")
            writer.WriteAttributeString("k", k)
            writer.WriteAttributeString("v", Traduzioni.Item(k))
            writer.WriteEndElement()
        Next
        writer.WriteEndElement()
    End Sub

    Public Overrides Sub FromXml(ByVal data As System.Xml.XmlNode)
        MyBase.FromXml(data)

        For Each n As Xml.XmlNode In data.SelectNodes("Traduzione/t")
            Dim k As String = Evnovo.Xml.XmlLib.GetAttr(n, "k")
            If String.IsNullOrEmpty(k) Then Continue For
            Dim v As String = Evnovo.Xml.XmlLib.GetAttr(n, "v")
            Traduzioni(k) = v
        Next
    End Sub


    Private LMS As New Evnovo.Langs.LangsManager()
    Public Sub CaricaDizionario(ByVal langCode As String)
        For Each l As Obterex.Langs.LangData In Obterex.Langs.LangConfig.Instance.CurrentConfiguration.CalleRoLangs
            If l.Code = langCode Then
                If String.IsNullOrEmpty(l.File) Then
                    LMS.LoadDictionary("")
                Else
                    Dim path As String = IO.Path.Combine(Obterex.Langs.LangConfig.Instance.ConfigurationFolder, l.File)
                    LMS.LoadDictionary(path)
                End If
            End If
        Next
    End Sub


    Public Const SETTINGS_FILE As String = "setting300.xml"
    Public Traduzioni As New Dictionary(Of String, String)

    <Engine.Attributes.SaveXmlAttribute> Public Property LogUnaRiga As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property StampaColori As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property MostraMessaggioStazione As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property SpegniStazione As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property NotificaNoleggioLog As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property NotificaNoleggioPopup As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property NotificaNoleggioMsgBox As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property NotificaNoleggioBeep As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property AutoLog As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property StampaMini As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property StampaMini80 As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property UltimoFile As String
    <Engine.Attributes.SaveXmlAttribute> Public Property UsaLogo As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Logo As String
    <Engine.Attributes.SaveXmlAttribute> Public Property UsaQR As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property QR As String

    <Engine.Attributes.SaveXmlAttribute> Public Property NonStampareCalleRoNT As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property ApriModificaCallero As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property NonTrovataPopup As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property NonTrovataBeep As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property FileBeep As String
    <Engine.Attributes.SaveXmlAttribute> Public Property FileBeepRitiro As String

    <Engine.Attributes.SaveXmlAttribute> Public Property Noleggio2Log As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Noleggio2Popup As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Noleggio2Beep As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Noleggio2Messaggio As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Noleggio2File As String

    <Engine.Attributes.SaveXmlAttribute> Public Property Noleggio1 As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Noleggio2 As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Noleggio3 As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property BeepPercorso As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property FileBeepPercorso As String

    <Engine.Attributes.SaveXmlAttribute> Public Property NotificaPercorso As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property TestCards As String

    <Engine.Attributes.SaveXmlAttribute> Public Property WebServer As String
    <Engine.Attributes.SaveXmlAttribute> Public Property AbilitaWebServer As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property AbilitaBackup As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property LivelliBackup As Integer

    Private _ModSincronizzazione As ModSincronizzazione
    <Engine.Attributes.SaveXmlAttribute> Public Property Sincronizzazione As ModSincronizzazione
        Get
            Return _ModSincronizzazione
        End Get
        Set(ByVal value As ModSincronizzazione)
            _ModSincronizzazione = value
        End Set
    End Property
    <Engine.Attributes.SaveXmlAttribute> Public Property SincScarico As Integer
    <Engine.Attributes.SaveXmlAttribute> Public Property SincTempo As Integer

    <Engine.Attributes.SaveXmlAttribute> Public Property StampaStimaErrore As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property MinAtletiStima As Integer
    <Engine.Attributes.SaveXmlAttribute> Public Property StampaLudico As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property BloccaInvioDatiServer As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property StampaRisposteTrail As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property StampaRisposteCorretteTrail As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property ApriFinestraMonitor As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property PulisciMonitor As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property StampaBatteria As Boolean

    <Engine.Attributes.SaveXmlAttribute> Public Property AbilitaSirap As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property SirapIndirizzo As String
    <Engine.Attributes.SaveXmlAttribute> Public Property SirapPorta As Integer

    <Engine.Attributes.SaveXmlAttribute> Public Property SirapVersione As Integer

    <Engine.Attributes.SaveXmlAttribute> Public Property SovrascriviFormatoTempo As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property SeparatoreTempo As String
    <Engine.Attributes.SaveXmlAttribute> Public Property SeparatoreDecimale As String


    <Engine.Attributes.SaveXmlAttribute> Public Property UseMsgCustom As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property MsgCustom As String
    <Engine.Attributes.SaveXmlAttribute> Public Property MsgFont As String
    <Engine.Attributes.SaveXmlAttribute> Public Property MsgFontSize As Integer
    <Engine.Attributes.SaveXmlAttribute> Public Property MsgFontStyle As FontStyle

    <Engine.Attributes.SaveXmlAttribute> Public Property CaricaNomiCom As Boolean

End Class
