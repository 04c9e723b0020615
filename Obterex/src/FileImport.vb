Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Net

''' <summary>
''' Changes and times that reach the race from outside: from the web server (Alge times, changes of
''' card, state, category and course, Obterex Start changes), from timing backups and from course
''' files.
''' </summary>
Public Class FileImport

    Public Shared Instance As New FileImport

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub New()
    End Sub

    Private Function NonTrovato(pettorale As Integer) As ErroreImport
        Return New ErroreImport(TipoErrore.Errore, LM.T("Pettorale {0} non trovato", pettorale), Nothing)
    End Function

    Private Function Fatto(atleta As DatiAtleta, testo As String) As ErroreImport
        Return New ErroreImport(TipoErrore.Info, LM.T("Pettorale {0}: {1}", atleta.Pettorale, testo), atleta)
    End Function

#Region "Web server"

    ''' <summary>
    ''' An Alge finish time of the clock (the race start is taken off), or a radio passage.
    ''' </summary>
    Public Function ImportaAlgeFinalTime(data As AlgeData) As ErroreImport
        Dim atleta = Gara.GetAtletaFromPettorale(data.Pettorale)
        If atleta Is Nothing Then Return NonTrovato(data.Pettorale)
        Dim tempo = data.Tempo - Gara.TempoPartenza
        If data.PuntoRadio Then
            atleta.PuntiRadio(data.CodicePunto) = tempo
            atleta.CalcolaTempiRelativiPuntiRadio(Gara)
            Return Fatto(atleta, LM.T("punto {0} {1}", data.CodicePunto, Engine.Utils.Instance.TsToString(tempo)))
        End If
        ImportBackupMicrogate(data.Pettorale, data.Tempo, False, True)
        Return Fatto(atleta, LM.T("arrivo {0}", Engine.Utils.Instance.TsToString(tempo)))
    End Function

    Public Function ImportaChangeCard(data As ChangeData) As ErroreImport
        Dim atleta = Gara.GetAtletaFromPettorale(data.Pettorale)
        If atleta Is Nothing Then Return NonTrovato(data.Pettorale)
        If data.Card1 > 0 Then atleta.CalleRo = data.Card1
        If data.Card2 > 0 Then atleta.CalleRo2 = data.Card2
        Return Fatto(atleta, LM.T("Si-Card {0} {1}", atleta.CalleRo, atleta.CalleRo2))
    End Function

    Public Function ImportaChangeState(data As ChangeData) As ErroreImport
        Dim atleta = Gara.GetAtletaFromPettorale(data.Pettorale)
        If atleta Is Nothing Then Return NonTrovato(data.Pettorale)
        atleta.Situazione = data.State
        atleta.CalcolaTempoTotale(Gara)
        Return Fatto(atleta, Helpers.Instance.GetDescrizioneStato(data.State))
    End Function

    Public Function ImportaChangeClass(data As ChangeData) As ErroreImport
        Dim atleta = Gara.GetAtletaFromPettorale(data.Pettorale)
        If atleta Is Nothing Then Return NonTrovato(data.Pettorale)
        If Gara.GetCategoria(data.Name) Is Nothing Then Return New ErroreImport(TipoErrore.Errore, LM.T("Categoria '{0}' non trovata", data.Name), atleta)
        atleta.Categoria = data.Name
        Return Fatto(atleta, LM.T("categoria {0}", data.Name))
    End Function

    Public Function ImportaChangeCourse(data As ChangeData) As ErroreImport
        Dim atleta = Gara.GetAtletaFromPettorale(data.Pettorale)
        If atleta Is Nothing Then Return NonTrovato(data.Pettorale)
        If Gara.GetPercorso(data.Name) Is Nothing Then Return New ErroreImport(TipoErrore.Errore, LM.T("Percorso '{0}' non trovato", data.Name), atleta)
        atleta.Percorso = data.Name
        Return Fatto(atleta, LM.T("percorso {0}", data.Name))
    End Function

    ''' <summary>
    ''' The start-list changes made with Obterex Start; the first problem found is reported.
    ''' </summary>
    Public Function ImportaObterexStart(data As ObterexStartData) As ErroreImport
        Dim errori = Impex.ImportObterexStart.Instance.Import(data.Changes, Gara)
        If errori.Count > 0 Then Return New ErroreImport(TipoErrore.Warning, errori(0).Messaggio, Nothing)
        Return New ErroreImport(TipoErrore.Info, LM.T("Obterex Start: {0} modifiche", data.Changes.Count), Nothing)
    End Function

#End Region

#Region "Tempi"

    ''' <summary>
    ''' A time from a Microgate or Alge backup: the start (partenza) or the finish of a bib, of the
    ''' clock (assoluto, the race start is taken off) or from the race start.
    ''' </summary>
    Public Sub ImportBackupMicrogate(pettorale As Integer, tempo As TimeSpan, partenza As Boolean, assoluto As Boolean)
        Dim atleta = Gara.GetAtletaFromPettorale(pettorale)
        If atleta Is Nothing Then Return
        If assoluto Then tempo -= Gara.TempoPartenza
        If partenza Then
            atleta.TempoPartenza = tempo
        Else
            atleta.TempoArrivo = tempo
            If atleta.Situazione = TypeSituazione.PAR OrElse atleta.Situazione = TypeSituazione.NPA Then atleta.Situazione = TypeSituazione.CLA
        End If
        atleta.CalcolaTempoTotale(Gara)
    End Sub

    ''' <summary>
    ''' Finish times of the clock from an Alge file (bib;time a line) chosen by the user.
    ''' </summary>
    Public Sub ImportaAlgeFinalTime()
        Dim tempi = TempiAlge()
        If tempi Is Nothing Then Return
        For Each k In tempi.Keys
            ImportBackupMicrogate(k, tempi(k), False, True)
        Next
        MessageBox.Show(LM.T("Importati {0} tempi", tempi.Count))
    End Sub

    ''' <summary>
    ''' As ImportaAlgeFinalTime for relays: the bib is the team's and its time is the finish of the
    ''' team's last leg.
    ''' </summary>
    Public Sub ImportaAlgeFinalTimeRelay()
        Dim tempi = TempiAlge()
        If tempi Is Nothing Then Return
        Dim fatti = 0
        For Each sq In Gara.Staffette.Values.Where(Function(s) tempi.ContainsKey(s.Pettorale))
            Dim ultimo = sq.GetAtleti().OrderBy(Function(a) a.Frazione).LastOrDefault
            If ultimo Is Nothing Then Continue For
            ultimo.TempoArrivo = tempi(sq.Pettorale) - Gara.TempoPartenza
            If ultimo.Situazione = TypeSituazione.PAR OrElse ultimo.Situazione = TypeSituazione.NPA Then ultimo.Situazione = TypeSituazione.CLA
            ultimo.CalcolaTempoTotale(Gara)
            fatti += 1
        Next
        MessageBox.Show(LM.T("Importati {0} tempi", fatti))
    End Sub

    Private Function TempiAlge() As Dictionary(Of Integer, TimeSpan)
        Dim dlg As New OpenFileDialog With {.Filter = LM.T("File Alge (*.txt;*.csv)|*.txt;*.csv")}
        If dlg.ShowDialog() <> DialogResult.OK Then Return Nothing
        Return AlgeImport.Instance.ImportFinalTime(dlg.FileName, ";"c)
    End Function

#End Region

#Region "Percorsi"

    Private Sub Cancella(importazione As TypeImportaPercorsi, creazione As TypeCreazionePercorsi)
        If creazione <> TypeCreazionePercorsi.Sovrascrivi Then Return
        Gara.Percorsi.Clear()
        If importazione <> TypeImportaPercorsi.SoloPercorsi Then Gara.Categorie.Clear()
    End Sub

    Private Function Percorso(nome As String, lunghezza As Integer, dislivello As Integer, punti As IEnumerable(Of Integer)) As DatiPercorso
        Dim p = If(Gara.GetPercorso(nome), New DatiPercorso With {.Nome = nome})
        p.Lunghezza = lunghezza.ToString
        p.Dislivello = dislivello.ToString
        p.NumeroPunti = 0
        For Each codice In punti
            p.SequenzaPunti(p.NumeroPunti) = codice
            p.NumeroPunti += 1
        Next
        Gara.AddPercorso(p)
        Return p
    End Function

    Private Sub Categoria(nome As String, percorso As String)
        Dim cat = If(Gara.GetCategoria(nome), New DatiCategoria With {.Nome = nome})
        cat.Percorso = percorso
        Gara.AddCategoria(cat)
    End Sub

    ''' <summary>
    ''' Courses and the categories on them from an IOF 2.0.3 course data file (CourseData).
    ''' </summary>
    Public Sub ImportaIOFPercorsi(file As String, importazione As TypeImportaPercorsi, creazione As TypeCreazionePercorsi)
        Dim xml As New Xml.XmlDocument
        xml.Load(file)
        Cancella(importazione, creazione)
        For Each c As Xml.XmlNode In xml.SelectNodes("//Course")
            Dim nome = c.SelectSingleNode("CourseName")?.InnerText.Trim
            Dim variante = c.SelectSingleNode("CourseVariation")
            If String.IsNullOrEmpty(nome) OrElse variante Is Nothing Then Continue For
            Percorso(nome, Evnovo.Utils.Instance.ConvertTo(variante.SelectSingleNode("CourseLength")?.InnerText, 0),
                     Evnovo.Utils.Instance.ConvertTo(variante.SelectSingleNode("CourseClimb")?.InnerText, 0),
                     variante.SelectNodes("CourseControl").Cast(Of Xml.XmlNode).OrderBy(Function(n) Evnovo.Utils.Instance.ConvertTo(n.SelectSingleNode("Sequence")?.InnerText, 0)).
                         Select(Function(n) Evnovo.Utils.Instance.ConvertTo(n.SelectSingleNode("ControlCode")?.InnerText, 0)))
            If importazione = TypeImportaPercorsi.SoloPercorsi Then Continue For
            For Each cl As Xml.XmlNode In c.SelectNodes("ClassShortName")
                Categoria(cl.InnerText.Trim, nome)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Courses (and, with TypeImportaPercorsi.Tutto, the categories on them) from an IOF 3.0 course
    ''' data file; Sovrascrivi first clears what the race has.
    ''' </summary>
    Public Sub ImportaIOFPercorsi30(file As String, importazione As TypeImportaPercorsi, creazione As TypeCreazionePercorsi)
        Dim dati = Impex.ImportIof30.Instance.ImportCourseData(file, Impex.IofExtension.Standard)
        Cancella(importazione, creazione)
        For Each c In dati.Courses
            Percorso(c.Name, c.Length, c.Climb, c.Controls)
        Next
        If importazione = TypeImportaPercorsi.SoloPercorsi Then Return
        For Each a In dati.Classes.Where(Function(x) x.CourseNames.Count > 0)
            Categoria(a.ClassName, a.CourseNames(0))
        Next
    End Sub

    ''' <summary>
    ''' Courses (their controls: the points of normal type) and categories from an Obterex Symbols
    ''' description file, read by the engine's FileSymbols.
    ''' </summary>
    Public Sub ImportaSymbols3(file As String, importazione As TypeImportaPercorsi, creazione As TypeCreazionePercorsi)
        Dim fs As New FileSymbols
        fs.ApriFile(file)
        Cancella(importazione, creazione)
        For Each c In fs.Courses
            Dim p = Percorso(c.Name, 0, 0, c.GetPoints(fs.Points).Where(Function(x) x.Type = TypePunto.Normal).Select(Function(x) Evnovo.Utils.Instance.ConvertTo(x.Code, 0)))
            p.Lunghezza = c.Lenght
            p.Dislivello = c.Climb
        Next
        If importazione = TypeImportaPercorsi.SoloPercorsi Then Return
        For Each cl In fs.Classes
            Categoria(cl.Name, cl.Course)
        Next
    End Sub

    ''' <summary>
    ''' A Symbols 2.x file goes the same way: FileSymbols reads it, or says its version is not one it
    ''' reads.
    ''' </summary>
    Public Sub ImportaSymbols2(file As String, importazione As TypeImportaPercorsi, creazione As TypeCreazionePercorsi)
        ImportaSymbols3(file, importazione, creazione)
    End Sub

    ''' <summary>
    ''' Courses and categories from an OCAD 8 course text export, a category a line:
    ''' category;course;length (km);climb;start;leg;control;...;leg;finish (the codes alternate with
    ''' the leg lengths). Lines of another form are passed over.
    ''' </summary>
    Public Sub ImportaOcad(file As String, importazione As TypeImportaPercorsi, creazione As TypeCreazionePercorsi)
        ImportaOcad8(file, importazione, creazione, False)
    End Sub

    ''' <summary>
    ''' As ImportaOcad for relays and one-man relays: each line is a variation (a course) of its
    ''' category, which keeps them all as its courses. sovrascrivi repeats creazione = Sovrascrivi.
    ''' </summary>
    Public Sub ImportaOcadStaffette(file As String, importazione As TypeImportaPercorsi, creazione As TypeCreazionePercorsi, sovrascrivi As Boolean)
        ImportaOcad8(file, importazione, creazione, True)
    End Sub

    Private Sub ImportaOcad8(file As String, importazione As TypeImportaPercorsi, creazione As TypeCreazionePercorsi, varianti As Boolean)
        Dim righe = IO.File.ReadAllLines(file).Select(Function(r) r.Split(";"c).Select(Function(x) x.Trim).ToList()).ToList()
        Cancella(importazione, creazione)
        For Each c In righe
            Dim km As Double
            If c.Count < 6 OrElse c(1) = "" OrElse Not Double.TryParse(c(2).Replace(",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, km) Then Continue For
            Dim codici = c.Skip(4).Where(Function(x, i) i Mod 2 = 0).ToList()
            If codici.Last() = "" Then codici.RemoveAt(codici.Count - 1)
            Percorso(c(1), CInt(km * 1000), Evnovo.Utils.Instance.ConvertTo(c(3), 0), codici.Skip(1).Take(codici.Count - 2).Select(Function(x) Evnovo.Utils.Instance.ConvertTo(x, 0)))
            If importazione = TypeImportaPercorsi.SoloPercorsi OrElse c(0) = "" Then Continue For
            If Not varianti Then
                Categoria(c(0), c(1))
                Continue For
            End If
            Dim cat = If(Gara.GetCategoria(c(0)), New DatiCategoria With {.Nome = c(0), .Percorso = c(1)})
            If Not cat.Percorsi.Contains(c(1)) Then cat.Percorsi.Add(c(1))
            Gara.AddCategoria(cat)
        Next
    End Sub

#End Region

End Class
