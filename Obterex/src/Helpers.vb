' Shared helpers for the race-management interface: they turn athlete status values into display,
' import and export codes, and format clubs, scores, money amounts and times. They also count
' athletes by status, detect duplicate numbers, check that courses and categories are consistent,
' group imported courses, and load races from project files. Most methods read the current race
' through the private Gara property, which asks MyEngine.Instance for its race on every access, so
' results follow whichever race the engine holds at call time. Several methods show message boxes
' or modal forms and wait for the user's answer before returning.
Imports System.IO
Imports System.Windows.Forms
Imports Evnovo.Windows
Imports System.Xml
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Utils
Imports Evnovo.Image

Public Class Helpers
    ''' <summary>
    ''' Shared instance used by callers; the icon cache lives in instance fields, so calls made
    ''' through this object reuse the same loaded images.
    ''' </summary>
    Public Shared Instance As New Helpers

    ''' <summary>
    ''' Per-type icon cache filled by GetIcon; each field stays Nothing until its type is first
    ''' requested.
    ''' </summary>
    Private IconError As Drawing.Image
    Private IconWarning As Drawing.Image
    Private IconInfo As Drawing.Image

    ''' <summary>
    ''' No copy is stored: each read goes back to the engine, so a race swapped into the engine
    ''' between two reads is seen by the second one.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Function GetStringSocieta(ByVal soc As DatiSocieta) As String
        Return GetStringSocieta(soc, "")
    End Function

    ''' <summary>
    ''' Example: with nation printing on, nation "ITA", code 42 and name "X", the text after the
    ''' label is "ITA-0042 - X". With the option off, the nation part is empty. The code is padded
    ''' to four digits by the d4 format, and argument 0 is not used by the format string.
    ''' </summary>
    Public Function GetStringSocieta(ByVal soc As DatiSocieta, prefix As String) As String
        Dim NazioneS = ""
        If MyEngine.Instance.Opzioni.StampaNazioneSocieta Then
            NazioneS = String.Format("{0}-", soc.Nazione)
        End If
        Return String.Format("{3}{4}: {5}{1:d4} - {2}", soc.Nazione, soc.Codice, soc.Nome, prefix, LMP.T("Società"), NazioneS)
    End Function

    Public Function FormatPunteggio(ByVal punti As Double) As String
        Return Utils.Instance.FormatPunteggio(punti, Gara.TipoPunteggio)
    End Function

    ''' <summary>
    ''' Scoring type Nessuno always hides points. Otherwise points show when the race is closed, or
    ''' at any time when the option to print scores only for a closed race is off.
    ''' </summary>
    Public Function MostraPunti() As Boolean
        If Gara.TipoPunteggio = Enums.PunteggiType.Nessuno Then
            Return False
        End If
        Return Gara.StatoGara = Enums.TypeStatoGara.GaraChiusa Or Not MyEngine.Instance.Opzioni.StampaPunteggiGaraChiusa
    End Function

    Public Function GetDescrizioneStato(ByVal stato As Enums.TypeSituazione) As String
        Return LMP.T(Utils.Instance.GetDescrizioneStato(stato))
    End Function

    ''' <summary>
    ''' Long form that pairs the two-letter code with a description; a status outside the ten listed
    ''' cases gives an empty string.
    ''' </summary>
    Public Function GetDescrizioneStatoEx(ByVal stato As Enums.TypeSituazione) As String
        Select Case stato
            Case Enums.TypeSituazione.CLA : Return LM.T("CL - Classificato")
            Case Enums.TypeSituazione.DIS : Return LM.T("DI - Disperso")
            Case Enums.TypeSituazione.FTM : Return LM.T("FT - Fuori Tempo Massimo")
            Case Enums.TypeSituazione.NPA : Return LM.T("NP - Non Partito")
            Case Enums.TypeSituazione.PAR : Return LM.T("IP - Partenza")
            Case Enums.TypeSituazione.ERR : Return LM.T("PE - Punzonatura Errata")
            Case Enums.TypeSituazione.MAN : Return LM.T("PM - Punzonatura Mancante")
            Case Enums.TypeSituazione.RIT : Return LM.T("RI - Ritirato")
            Case Enums.TypeSituazione.SQU : Return LM.T("SQ - Squalificato")
            Case Enums.TypeSituazione.GAR : Return LM.T("GA - In Gara")
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Same two-letter codes as GetDescrizioneStatoEx, passed through LM.T. ImportSituazione
    ''' matches the raw codes, so any text that LM.T returns in place of a code would not import
    ''' back.
    ''' </summary>
    Public Function GetSituazione(ByVal stato As Enums.TypeSituazione) As String
        Select Case stato
            Case Enums.TypeSituazione.CLA : Return LM.T("CL")
            Case Enums.TypeSituazione.DIS : Return LM.T("DI")
            Case Enums.TypeSituazione.ERR : Return LM.T("PE")
            Case Enums.TypeSituazione.FTM : Return LM.T("FT")
            Case Enums.TypeSituazione.MAN : Return LM.T("PM")
            Case Enums.TypeSituazione.NPA : Return LM.T("NP")
            Case Enums.TypeSituazione.PAR : Return LM.T("IP")
            Case Enums.TypeSituazione.RIT : Return LM.T("RI")
            Case Enums.TypeSituazione.SQU : Return LM.T("SQ")
            Case Enums.TypeSituazione.GAR : Return LM.T("GA")
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Exact, case-sensitive match on the raw codes. Anything else, including "cl", " CL", an empty
    ''' string or Nothing, falls back to PAR.
    ''' </summary>
    Public Function ImportSituazione(stato As String) As Enums.TypeSituazione
        Select Case stato
            Case "CL" : Return Enums.TypeSituazione.CLA
            Case "DI" : Return Enums.TypeSituazione.DIS
            Case "PE" : Return Enums.TypeSituazione.ERR
            Case "FT" : Return Enums.TypeSituazione.FTM
            Case "PM" : Return Enums.TypeSituazione.MAN
            Case "NP" : Return Enums.TypeSituazione.NPA
            Case "IP" : Return Enums.TypeSituazione.PAR
            Case "RI" : Return Enums.TypeSituazione.RIT
            Case "SQ" : Return Enums.TypeSituazione.SQU
            Case "GA" : Return Enums.TypeSituazione.GAR
        End Select
        Return Enums.TypeSituazione.PAR
    End Function

    ''' <summary>
    ''' Export codes for Origare merge two pairs of states: GAR becomes "IP" like PAR, and DIS
    ''' becomes "SQ" like SQU. Reading these codes back through ImportSituazione therefore yields
    ''' PAR for GAR and SQU for DIS.
    ''' </summary>
    Public Function GetSituazioneOrigare(ByVal stato As Enums.TypeSituazione) As String
        Select Case stato
            Case Enums.TypeSituazione.CLA : Return "CL"
            Case Enums.TypeSituazione.ERR : Return "PE"
            Case Enums.TypeSituazione.FTM : Return "FT"
            Case Enums.TypeSituazione.MAN : Return "PM"
            Case Enums.TypeSituazione.NPA : Return "NP"
            Case Enums.TypeSituazione.PAR, Enums.TypeSituazione.GAR : Return "IP"
            Case Enums.TypeSituazione.RIT : Return "RI"
            Case Enums.TypeSituazione.DIS, Enums.TypeSituazione.SQU : Return "SQ"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Classified athletes show their position number; every other athlete shows the two-letter
    ''' status code, and a missing athlete gives an empty string.
    ''' </summary>
    Public Function GetPosizioneOrSituazione(ByVal at As DatiAtleta) As String
        If at Is Nothing Then Return ""

        If at.Situazione = Enums.TypeSituazione.CLA Then
            Return String.Format("{0}", at.Posizione)
        End If

        Return GetSituazione(at.Situazione)
    End Function

    ''' <summary>
    ''' Each athlete recomputes its quota from the current race data, so this should run after
    ''' changes to the race's settings.
    ''' </summary>
    Public Sub RicalcolaQuote()
        For Each a As DatiAtleta In Gara.Atleti.Values
            a.RicalcolaQuota(Gara)
        Next
    End Sub

    ''' <summary>
    ''' Reinitialises the scoring of every category from the race's current scoring type.
    ''' </summary>
    Public Sub RicaricaPunteggiDefaultCategorie()
        For Each c As DatiCategoria In Gara.Categorie.Values
            Punteggi.Instance.InizializzaPunteggio(c, Gara.TipoPunteggio)
        Next
    End Sub

    ''' <summary>
    ''' Math.Floor rounds toward negative infinity, so -1.25 gives -2, not -1.
    ''' </summary>
    Public Function GetEuro(val As Double) As Integer
        Return CInt(Math.Floor(val))
    End Function

    ''' <summary>
    ''' The fractional part is scaled by 100 and converted with CInt, which rounds rather than
    ''' truncates. Example: -1.25 gives euro -2 and cent CInt(0.75*100) = 75, which GetEuroDbl turns
    ''' back into -1.25.
    ''' </summary>
    Public Function GetCent(val As Double) As Integer
        Dim euro = GetEuro(val)
        Return CInt((val - euro) * 100)
    End Function

    ''' <summary>
    ''' Inverse of GetEuro and GetCent: (12, 50) gives 12.5 and (-2, 75) gives -1.25.
    ''' </summary>
    Public Function GetEuroDbl(euro As Integer, cent As Integer) As Double
        Return euro + cent / 100.0
    End Function

    ''' <summary>
    ''' Linear scan of all athletes. The athlete passed in is skipped by MyId, so saving an athlete
    ''' with its own number is not a clash; a Nothing athlete never reports a clash.
    ''' </summary>
    Public Function PettoraleGiaPresente(ByVal at As DatiAtleta, ByVal pettorale As Integer) As Boolean
        If at Is Nothing Then Return False

        For Each ax In Gara.Atleti.Values
            If ax.MyId <> at.MyId Then
                If ax.Pettorale = pettorale Then Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Same scan as PettoraleGiaPresente but on CalleRo; non-positive values return False before
    ''' the scan, so any number of athletes may share them.
    ''' </summary>
    Public Function CalleRoGiaPresente(ByVal at As DatiAtleta, ByVal callero As Integer) As Boolean
        If callero <= 0 Then Return False 'Zero è ammesso.

        If at Is Nothing Then Return False

        For Each ax In Gara.Atleti.Values
            If ax.MyId <> at.MyId Then
                If ax.CalleRo = callero Then Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Conversion falls back to -1, so a non-numeric or negative code returns an empty string
    ''' without consulting the lists.
    ''' </summary>
    Public Function GetNomeSocieta(ByVal codice As String, nazione As String) As String
        Dim cod = Evnovo.Utils.Instance.ConvertTo(codice, -1)
        If cod < 0 Then Return ""
        Return Elenchi.Instance.GetNomeSocieta(cod, nazione)
    End Function

    ''' <summary>
    ''' A selected ElencoNazione yields its code, and any other selected item yields the box text.
    ''' With nothing selected the result is empty, even if the user typed text.
    ''' </summary>
    Public Function GetNazione(ByVal combobox As ComboBox) As String
        If Not combobox.SelectedItem Is Nothing Then
            Dim enaz As ElencoNazione = TryCast(combobox.SelectedItem, ElencoNazione)
            If enaz Is Nothing Then
                Return combobox.Text
            End If
            Return enaz.Codice
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Checks rental slots 0 to 3 and joins the descriptions of the set ones with ", ". For
    ''' example, flags set at 0 and 2 give "descr0, descr2". Both the athlete's flags and the race's
    ''' rental list must have at least four entries.
    ''' </summary>
    Public Function GetDescrizioneNoleggi(ByVal atleta As DatiAtleta) As String
        Dim txt = ""
        For i As Integer = 0 To 3
            If atleta.Noleggi(i) Then
                txt = String.Format("{0}{1}{2}", txt, IIf(String.IsNullOrEmpty(txt), "", ", "), Gara.Noleggi(i).Descrizione)
            End If
        Next
        Return txt
    End Function

    ''' <summary>
    ''' Returns per-status counts and fills the two ByRef counters. The ten statuses are seeded to
    ''' zero so that the increments below work and callers can read any of them without a key check.
    ''' </summary>
    Public Function GetStatistiche(ByVal cat As DatiCategoria, ByRef atleti As Integer, ByRef liberi As Integer) As Dictionary(Of Enums.TypeSituazione, Integer)
        Dim r As New Dictionary(Of Enums.TypeSituazione, Integer)
        ' Each counted entry goes into exactly one ByRef counter: vacant entries count as free
        ' slots and the rest as athletes. The dictionary counts both kinds.
        liberi = 0
        atleti = 0
        r(Enums.TypeSituazione.CLA) = 0
        r(Enums.TypeSituazione.DIS) = 0
        r(Enums.TypeSituazione.ERR) = 0
        r(Enums.TypeSituazione.FTM) = 0
        r(Enums.TypeSituazione.GAR) = 0
        r(Enums.TypeSituazione.MAN) = 0
        r(Enums.TypeSituazione.NPA) = 0
        r(Enums.TypeSituazione.PAR) = 0
        r(Enums.TypeSituazione.RIT) = 0
        r(Enums.TypeSituazione.SQU) = 0

        ' Nothing means the whole race; otherwise athletes are matched to the category by its name
        ' string.
        If cat Is Nothing Then
            For Each at In Gara.Atleti.Values
                r(at.Situazione) += 1
                If at.Vacante Then
                    liberi += 1
                Else
                    atleti += 1
                End If
            Next
        Else
            For Each at In Gara.Atleti.Values
                If at.Categoria = cat.Nome Then
                    r(at.Situazione) += 1
                    If at.Vacante Then
                        liberi += 1
                    Else
                        atleti += 1
                    End If
                End If
            Next
        End If
        Return r
    End Function

    ''' <summary>
    ''' Each icon is read from an embedded resource on its first request and cached for later calls;
    ''' a type not in the three cases returns Nothing.
    ''' </summary>
    Public Function GetIcon(ByVal type As TipoErrore) As Drawing.Image
        Select Case type
            Case TipoErrore.Errore
                If IconError Is Nothing Then
                    IconError = ImgLib.GetResImage(Me.GetType.Assembly, "Obterex.Danger.png")
                End If
                Return IconError
            Case TipoErrore.Info
                If IconInfo Is Nothing Then
                    IconInfo = ImgLib.GetResImage(Me.GetType.Assembly, "Obterex.Info.png")
                End If
                Return IconInfo
            Case TipoErrore.Warning
                If IconWarning Is Nothing Then
                    IconWarning = ImgLib.GetResImage(Me.GetType.Assembly, "Obterex.Warning.png")
                End If
                Return IconWarning
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches on code only, not nation, so if two registered clubs share a code the first one in
    ''' enumeration order wins; no match gives Nothing.
    ''' </summary>
    Public Function GetDatiSocieta(ByVal codice As Integer) As DatiSocieta
        For Each soc In Gara.GetSocietaIscritte
            If soc.Codice = codice Then
                Return soc
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the race date as the base day.
    ''' </summary>
    Public Function DateFromTs(ByVal time As TimeSpan) As Date
        Return DateFromTs(Gara.DataGara, time)
    End Function

    ''' <summary>
    ''' Only the calendar day of base and the hours, minutes and seconds of time are kept; days and
    ''' milliseconds of the span are dropped. For example, 1.02:30:00 gives 02:30:00 on the base
    ''' day. Any negative component gives midnight.
    ''' </summary>
    Public Function DateFromTs(ByVal base As Date, ByVal time As TimeSpan) As Date
        Dim r As Date
        If (time.Hours < 0 Or time.Minutes < 0 Or time.Seconds < 0) Then
            r = New Date(base.Year, base.Month, base.Day, 0, 0, 0)
        Else
            r = New Date(base.Year, base.Month, base.Day, time.Hours, time.Minutes, time.Seconds)
        End If
        Return r
    End Function

    ''' <summary>
    ''' Nothing or empty text is returned unchanged; for example, ("ABCDEF", 3) gives "ABC".
    ''' </summary>
    Public Function TroncaStringa(ByVal txt As String, ByVal max As Integer) As String
        If String.IsNullOrEmpty(txt) Then Return txt
        If txt.Length <= max Then Return txt
        Return txt.Substring(0, max)
    End Function

    ''' <summary>
    ''' Negative spans show a fixed placeholder, while zero and positive spans go to the normal
    ''' formatter.
    ''' </summary>
    Public Function SoloTempoPositivo(ByVal ts As TimeSpan) As String
        If ts.TotalSeconds < 0 Then Return "--:--:--"
        Return Utils.Instance.TsToString(ts)
    End Function

    ''' <summary>
    ''' The year must lie strictly between 1900 and the current year, so dates in 1900 itself or in
    ''' the current year are rejected.
    ''' </summary>
    Public Function IsValidDate(ByVal data As Date) As Boolean
        Return data.Year > 1900 And data.Year < Date.Now.Year
    End Function

    ''' <summary>
    ''' True on the NT platform for major version 6 or above, so all later major versions also pass.
    ''' </summary>
    Public Function IsWin7() As Boolean
        Return Environment.OSVersion.Platform = System.PlatformID.Win32NT AndAlso Not (Environment.OSVersion.Version.Major < 6)
    End Function

    ''' <summary>
    ''' Case-insensitive substring search using invariant upper case; for example, "roma" matches
    ''' "AS ROMA NORD". Each hit asks the user what to do: No returns that club, Cancel stops with
    ''' Nothing, and any other answer moves on to the next hit.
    ''' </summary>
    Public Function CercaSocieta(ByVal elenco As List(Of ElencoSocieta)) As ElencoSocieta
        ' Starts at Cancel so that, with no hits at all, the closing message reports that nothing
        ' was found.
        Dim result As MsgBoxResult = MsgBoxResult.Cancel
        Dim societa = InputBox(LM.T("Inserire la società da cercare."), LM.T("Ricerca Società per nome"))
        If String.IsNullOrEmpty(societa) Then Return Nothing

        societa = societa.ToUpper(System.Globalization.CultureInfo.InvariantCulture)

        For Each soc In elenco
            Dim ros As String = soc.Nome.ToUpper(System.Globalization.CultureInfo.InvariantCulture)
            If ros.Contains(societa) Then

                result = MsgBox(LM.T("Società trovata") + String.Format(": {0:D4} - {1}.", soc.Codice, soc.Nome) + vbCr +
                                    LM.T("Continuare la ricerca?"), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Information, LM.T("Ricerca"))
                Select Case result
                    Case MsgBoxResult.No : Return soc
                    Case MsgBoxResult.Cancel : Return Nothing
                    Case Else
                End Select
            End If
        Next

        ' The closing message depends only on the last answer: Yes means the user went past at
        ' least one hit.
        If result = MsgBoxResult.Yes Then
            MsgBox(LM.T("Ricerca eseguita, nessun altra società trovata."), MsgBoxStyle.Information, LM.T("Ricerca"))
        Else
            MsgBox(LM.T("Ricerca eseguita, nessuna società trovata."), MsgBoxStyle.Information, LM.T("Ricerca"))
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Prefers the national-list entry for each registered club, looked up by nation and code. A
    ''' club missing from that list is rebuilt from the race's own data, so every registered club
    ''' gives one entry.
    ''' </summary>
    Public Function GetSocietaIscritte() As List(Of ElencoSocieta)
        Dim l As New List(Of ElencoSocieta)
        For Each s As DatiSocieta In Gara.GetSocietaIscritte
            Dim d = Elenchi.Instance.GetSocieta(s.Nazione)
            If d.ContainsKey(s.Codice) Then
                l.Add(d(s.Codice))
            Else
                Dim el As New ElencoSocieta
                el.Codice = s.Codice
                el.Nazione = s.Nazione
                el.Nome = s.Nome
                l.Add(el)
            End If
        Next
        Return l
    End Function

    ''' <summary>
    ''' Multi-course races check every name in each category's Percorsi, otherwise the single
    ''' Percorso. The first invalid name stops the check, after ControlloPercorso has shown its
    ''' message.
    ''' </summary>
    Public Function ControlloPercorsiCategoria() As Boolean
        'Controlla che tutti i percorsi siano associati ad una categoria.
        For Each c As DatiCategoria In Gara.Categorie.Values
            If Gara.MultiPercorso Then
                For Each per As String In c.Percorsi
                    If Not ControlloPercorso(c, per) Then Return False
                Next
            Else
                If Not ControlloPercorso(c, c.Percorso) Then Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Exact, case-sensitive name match through List.Contains; a race with no athletes passes.
    ''' </summary>
    Public Function ControlloCategoriaAtleta() As Boolean
        ' Controllo che tutti gli atleti appartengano ad una categoria.
        Dim nomi As New List(Of String)
        For Each c In Gara.Categorie.Values
            nomi.Add(c.Nome)
        Next
        For Each at In Gara.Atleti.Values
            If Not nomi.Contains(at.Categoria) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Any errors are listed in a modal FrmLog, and the method returns False only after the user
    ''' closes it.
    ''' </summary>
    Public Function ControlloAbbinamentoCategorie() As Boolean
        Dim err = Controlli.Instance.ControlloAtletiCategoria(Gara)
        If err.Count > 0 Then
            Dim ol As New FrmLog(err)
            ol.ShowDialog()
            'Atleti non valido, informazione da importazione.
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Ids that are not in the race are skipped; an athlete listed in two relay teams appears twice
    ''' in the result.
    ''' </summary>
    Public Function GetAtletiAssegantiStaffette() As List(Of DatiAtleta)
        Dim atleti As New List(Of DatiAtleta)
        For Each s As DatiStaffetta In Gara.Staffette.Values
            For Each idat As Integer In s.Atleti
                If Gara.Atleti.ContainsKey(idat) Then
                    atleti.Add(Gara.Atleti(idat))
                End If
            Next
        Next
        Return atleti
    End Function

    ''' <summary>
    ''' Empty or Nothing input never matches. Trimmed names that are equal ignoring case always
    ''' match. When a full-name match is not required, the check then compares individual words.
    ''' </summary>
    Public Function ComparaNome(ByVal nome1 As String, ByVal nome2 As String, ByVal nomeCompleto As Boolean) As Boolean
        If String.IsNullOrEmpty(nome1) OrElse String.IsNullOrEmpty(nome2) Then Return False

        nome1 = nome1.Trim()
        nome2 = nome2.Trim()

        ' Se il nome corrisponde alla perfezione l'identificazione è verificata.
        If nome1.Equals(nome2, StringComparison.InvariantCultureIgnoreCase) Then Return True

        ' Se richiesta la comparazione di nome completo ovviamente è già risultato negativo.
        If nomeCompleto Then Return False

        nome1 = nome1.ToLower()
        nome2 = nome2.ToLower()

        ' Splitting on a single space means double spaces yield empty parts, which also match each
        ' other and add to the count.
        Dim ps1 = nome1.Split(New Char() {" "c})
        Dim ps2 = nome2.Split(New Char() {" "c})

        ' Comparazione singole parti di nome.
        Dim cnt As Integer = 0
        For i As Integer = 0 To ps1.Length - 1
            For il As Integer = 0 To ps2.Length - 1
                If String.Equals(ps1(i), ps2(il), StringComparison.InvariantCultureIgnoreCase) Then
                    cnt += 1
                End If
            Next
        Next

        ' At least two matching word pairs are needed. "Mario Rossi" against "Rossi Mario" gives
        ' 2, so True; against "Mario Bianchi" it gives 1, so False. A repeated word counts each
        ' time, so "anna anna" against "anna" gives 2.
        Return cnt > 1
    End Function

    ''' <summary>
    ''' Merges imported courses that share the import category name and the exact point sequence.
    ''' The first course of each group becomes the group object and collects the other courses'
    ''' ImportId values and positive numbers, so input order decides which object survives.
    ''' </summary>
    Public Function RaggruppaPercorsi(ByVal percorsi As List(Of DatiPercorso), ByVal origare As Boolean) As List(Of DatiPercorso)
        Dim r As New List(Of DatiPercorso)
        'Raggruppamento percorsi dopo import.
        'La condizione per la fusione dei percorsi è la stessa categoria
        'e la stessa sequenza di punti.

        For Each per As DatiPercorso In percorsi
            Dim aggr As DatiPercorso = Nothing
            For Each per_add As DatiPercorso In r
                If per.ImportNomeCategoria <> per_add.ImportNomeCategoria Then Continue For
                If per.NumeroPunti <> per_add.NumeroPunti Then Continue For

                Dim coincidenza As Boolean = True
                For i As Integer = 0 To per.NumeroPunti - 1
                    If per.SequenzaPunti(i) <> per_add.SequenzaPunti(i) Then
                        coincidenza = False
                        Exit For
                    End If
                Next

                If Not coincidenza Then Continue For

                aggr = per_add
                Exit For
            Next

            If Not aggr Is Nothing Then
                ' Se esiste aggiunge il percorso al raggruppamento.
                aggr.ImportPercorsi.Add(per.ImportId)
                If per.Pettorale > 0 Then aggr.Pettorali.Add(per.Pettorale)
            Else
                ' Altrimenti crea un nuovo percorso d'aggregazione.
                per.ImportPercorsi = New List(Of Integer)
                per.ImportPercorsi.Add(per.ImportId)
                If per.Pettorale > 0 Then per.Pettorali.Add(per.Pettorale)
                r.Add(per)
            End If
        Next

        ' Names groups per category in list order, for example "M21_1" and "M21_2" for two M21
        ' groups.
        If origare Then
            ' Calcolo automatico del nome del percorso.
            Dim counter As New Dictionary(Of String, Integer)
            For Each per As DatiPercorso In r
                If Not counter.ContainsKey(per.ImportNomeCategoria) Then
                    counter(per.ImportNomeCategoria) = 1
                End If
                per.Descrizione = String.Format("{0}_{1}", per.ImportNomeCategoria, counter(per.ImportNomeCategoria))
                counter(per.ImportNomeCategoria) += 1
            Next
        End If

        Return r
    End Function

    Public Function LoadSetupXml() As String
        Const def As String = "0.0.0.0"

        Dim xml As New XmlDocument
        xml.XmlResolver = Nothing
        Try
            xml.Load(Path.Combine(Application.StartupPath, "Setup.xml"))
        Catch
            Return def
        End Try

        Dim n As XmlNode = xml.SelectSingleNode("setup/versione")
        If Not n Is Nothing Then Return n.InnerText
        Return def
    End Function

    Public Function GetVersione() As String
        Dim v = LoadSetupXml()
        If v = "0.0.0.0" Then
            Return StrVersione
        End If
        Return v
    End Function

    ''' <summary>
    ''' Only an explicit No blocks the registration; Yes and any automatic result return True.
    ''' </summary>
    Public Function ControlloIscrizioniAtleta(atleta As DatiAtleta, gara As DatiGara, type As Enums.TypeImportaIscrizioni) As Boolean
        Dim res = ControlloIscrizioniAtleta(atleta, gara, type, MessageBoxButtons.YesNo)
        If res = DialogResult.No Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Checks run in order. ImportaTutto accepts without any check, and no similar athlete means
    ''' Yes. NonImportare then refuses silently, and only the remaining modes ask the user, showing
    ''' both athletes' card, name, number and club.
    ''' </summary>
    Public Function ControlloIscrizioniAtleta(atleta As DatiAtleta, gara As DatiGara, type As Enums.TypeImportaIscrizioni, buttons As MessageBoxButtons) As DialogResult
        If type = Enums.TypeImportaIscrizioni.ImportaTutto Then Return DialogResult.Yes

        Dim ali As DatiAtleta = gara.ControlloGiaIscritto(atleta.GetNome(), atleta.Tessera, atleta.CalleRo.ToString(System.Globalization.CultureInfo.InvariantCulture), atleta.MyId)
        If ali Is Nothing Then Return DialogResult.Yes

        If type = Enums.TypeImportaIscrizioni.NonImportare Then Return DialogResult.No

        ' Domanda.
        Dim s = LM.T("Un atleta con dati simili risulta già iscritto:") & vbCrLf
        s += String.Format("{0} - {1} - {2} - {3}", ali.Tessera, ali.GetNome, ali.CalleRo, ali.Societa) & vbCrLf
        s += String.Format("{4}: {0} - {1} - {2} - {3}", atleta.Tessera, atleta.GetNome, atleta.CalleRo, atleta.Societa, LM.T("Nuovo"))
        s += vbCrLf & vbCrLf & LM.T("Continuare con l'iscrizione?")

        Return MessageBox.Show(s, LM.T("Iscrizione"), buttons, MessageBoxIcon.Question)
    End Function

    ''' <summary>
    ''' A multi-day project uses numgara as a 1-based day index, and an index past the last day
    ''' shows a message and returns Nothing. A single-day project ignores numgara. Any exception is
    ''' reported in a dialog and yields Nothing.
    ''' </summary>
    Public Function CaricaGara(file As String, numgara As Integer) As Engine.Dati.DatiGara
        Try
            Dim prog As New DatiProgetto
            prog.Apri(file)
            If prog.IsMultidays Then
                Dim i = numgara - 1
                If i >= prog.Gare.Count Then
                    MessageBox.Show(LM.T("Gara '{0}' non presente.", i + 1), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return Nothing
                End If
                Dim head = prog.Gare(i)
                prog.ApriGara(head)
            End If
            Return prog.Gara
        Catch ex As Exception
            MsgBoxEx.ShowException(LM.T("Errore apertura gara."), ex)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Opens another day of the engine's project without leaving it active. The current race is
    ''' saved first because ApriGara replaces the engine's race. The newly opened race is read from
    ''' the engine, and then the saved one is put back.
    ''' </summary>
    Public Function CaricaGaraMD(ByVal numgara As Integer) As DatiGara
        Try
            Dim inow = numgara - 1
            If inow >= MyEngine.Instance.Progetto.Gare.Count Then
                MessageBox.Show(LM.T("Gara '{0}' non presente.", inow + 1), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return Nothing
            End If

            Dim head = MyEngine.Instance.Progetto.Gare(inow)

            ' Backup gara corrente.
            Dim gara_prec = Gara
            ' Apre nuova gara.
            MyEngine.Instance.Progetto.ApriGara(head)
            Dim gara_atle = MyEngine.Instance.Gara
            ' Ripristina il progetto.
            MyEngine.Instance.Progetto.Gara = gara_prec

            Return gara_atle
        Catch ex As Exception
            MsgBoxEx.ShowException(LM.T("Errore apertura gara."), ex)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Writes the resource to a temporary file and builds a Bitmap from a stream on it; any failure
    ''' yields Nothing.
    ''' </summary>
    Private Function LoadIcon(resource As String, name As String) As Drawing.Image
        Try
            Dim fn = Utils.Instance.GetTempPath(name)
            ImgLib.CreateResImageFile(Me.GetType.Assembly, resource, fn)
            Dim fs As New System.IO.FileStream(fn, IO.FileMode.Open)
            Dim img As Drawing.Image = New Drawing.Bitmap(fs)
            fs.Dispose()
            Return img
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A course name that the race cannot resolve shows a message naming both the category and the
    ''' course.
    ''' </summary>
    Private Function ControlloPercorso(ByVal categoria As DatiCategoria, nome As String) As Boolean
        Dim perc = Gara.GetPercorso(nome)
        If perc Is Nothing Then
            MessageBox.Show(LM.T("La categoria '{0}' ha un percorso non valido '{1}'", categoria.Nome, nome), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Nothing is returned as is. One trailing slash is removed, and the plain http scheme is added
    ''' when neither http nor https is present, so "host/" becomes host with the http prefix.
    ''' </summary>
    Public Function CheckWebServerAddress(server As String) As String
        If server Is Nothing Then Return server
        If server.EndsWith("/") Then
            server = server.Substring(0, server.Length - 1)
        End If

        If Not server.StartsWith("http://") AndAlso Not server.StartsWith("https://") Then
            server = String.Format("http://{0}", server)
        End If
        Return server
    End Function

    ''' <summary>
    ''' Delegates to the engine utility, passing the option that controls whether club names are
    ''' modified.
    ''' </summary>
    Public Function NormalizzaNomeSocieta(nome As String) As String
        Return Utils.Instance.NormalizzaNomeSocieta(nome, MyEngine.Instance.Opzioni.ModificaNomiSocieta)
    End Function
End Class
