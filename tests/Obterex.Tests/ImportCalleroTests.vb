Imports System.IO
Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' SportIdent downloads applied to a race by ImportCallero, from reader files written as Obterex
''' Reader writes them, through Gara › Controllo Punzonature and the calls that window makes.
''' Times are given in minutes after the race start, 10:00.
''' </summary>
Public Class ImportCalleroTests

    Private Shared Function Ora(minuti As Integer) As TimeSpan
        Return New TimeSpan(10, 0, 0) + TimeSpan.FromMinutes(minuti)
    End Function

    ''' <summary>
    ''' A download: start and finish (below 0: not punched), then code, minute, code, minute...
    ''' </summary>
    Friend Shared Function Card(numero As Integer, partenza As Integer, arrivo As Integer, ParamArray punti() As Integer) As DatiSITempi
        Dim t As New DatiSITempi With {.Callero = numero, .TempoPartenza = Ora(partenza), .TempoArrivo = Ora(arrivo), .MancaStart = partenza < 0, .MancaFinish = arrivo < 0}
        For i = 0 To punti.Length - 1 Step 2
            t.CodicePunto(i \ 2) = punti(i)
            t.TempoSplit(i \ 2) = Ora(punti(i + 1))
        Next
        t.NumeroPunzonature = CByte(punti.Length \ 2)
        Return t
    End Function

    Private Shared Function Lettore(nome As String, ParamArray carte() As DatiSITempi) As String
        Dim f = Path.Combine(Root, nome)
        Dim fr As New FileReader
        fr.Dati.AddRange(carte)
        fr.SalvaFile(f)
        Return f
    End Function

    ''' <summary>
    ''' A race under way, read by SportIdent, with course A (31-32-33) for category M21.
    ''' </summary>
    Private Shared Function GaraSI(Optional tipo As TypeGara = TypeGara.Normale) As DatiGara
        Dim g = FormsAComune.NuovaGara(TypeStatoGara.Partenza, tipo)
        g.Sistema = TypeSistema.SportIdent
        Dim p = Percorso(g, "A")
        p.SequenzaPunti(0) = 31
        p.SequenzaPunti(1) = 32
        p.SequenzaPunti(2) = 33
        p.NumeroPunti = 3
        Categoria(g, "M21", "A")
        Return g
    End Function

    Private Shared Function Corridore(g As DatiGara, nome As String, card As Integer, Optional partenza As Integer = 0) As DatiAtleta
        Dim a = Atleta(g, nome, "M21")
        a.CalleRo = card
        a.TempoPartenza = TimeSpan.FromMinutes(partenza)
        a.Percorso = "A"
        Return a
    End Function

    Private Shared Function Carica(file As String, modo As ModalitaCaricaSI, Optional atleta As DatiAtleta = Nothing) As List(Of ErroreImport)
        Return ImportCallero.Instance.ApriSportIdent(file, modo, atleta)
    End Function

    ''' <summary>
    ''' Carica Dati reads the race's reader file: a complete card is classified with its time and
    ''' splits from its grid start, a card missing a control is a missing punch to check, and a card
    ''' of nobody is an error.
    ''' </summary>
    <Fact>
    Public Sub ControlloPunzonature_CaricaDati_TempiEStatoDalFileReader()
        Dim ord = Lettore("carica.ord", Card(1001, 0, 40, 31, 10, 32, 20, 33, 30), Card(1002, 5, 50, 31, 15, 33, 35), Card(9999, 0, 30))
        Dim a1 As DatiAtleta = Nothing, a2 As DatiAtleta = Nothing
        Dim conteggi As String = ""
        ConFinestra(Sub(main, r)
                        Dim g = GaraSI()
                        a1 = Corridore(g, "Primo", 1001)
                        a2 = Corridore(g, "Secondo", 1002, 5)
                        g.PercorsiSportIdent.Add(ord)
                        Scegli(main, main.MnuGaraSportident)
                    End Sub,
                    Su(Of FrmControlloSI)(Sub(f)
                                              Clic(f, "CmdCaricaDati")
                                              conteggi = String.Join("|", {"chkShowError", "chkShowInfo", "chkShowWarning"}.Select(Function(n) Ctl(Of CheckBox)(f, n).Text))
                                          End Sub))
        Assert.Equal("1 Errori|1 Info|1 Controllo", conteggi)
        Assert.Equal(TypeSituazione.CLA, a1.Situazione)
        Assert.Equal(TimeSpan.FromMinutes(40), a1.TempoTotale)
        Assert.Equal({TimeSpan.FromMinutes(10), TimeSpan.FromMinutes(20), TimeSpan.FromMinutes(30)}, a1.TempoSplit.Take(a1.NumeroPunti))
        Assert.False(a1.SportIdentControllo)
        Assert.Equal(TypeSituazione.MAN, a2.Situazione)
        Assert.Equal(TimeSpan.FromMinutes(45), a2.TempoTotale)
        Assert.True(a2.SportIdentControllo)
        Assert.Contains("32", a2.NoteAuto)
    End Sub

    ''' <summary>
    ''' The automatic load leaves the athletes already loaded and lists a card of nobody once; a full
    ''' reload takes the file again but leaves the disqualified, whom only their own reload moves.
    ''' </summary>
    <Fact>
    Public Sub ModiDiCaricamento_GiaCaricatiSqualificatiECardSconosciute()
        Dim ord = Lettore("modi.ord", Card(1001, 0, 40, 31, 10, 32, 20, 33, 30), Card(1003, 0, 50, 31, 10, 32, 20, 33, 30), Card(9999, 0, 30))
        ConFinestra(Sub(main, r)
                        Dim g = GaraSI()
                        Dim a = Corridore(g, "Primo", 1001)
                        Dim s = Corridore(g, "Squalificato", 1003)
                        s.Situazione = TypeSituazione.SQU
                        Assert.Single(Carica(ord, ModalitaCaricaSI.SoloNonCaricati), Function(e) e.Tipo = TipoErrore.Errore)
                        a.Situazione = TypeSituazione.RIT
                        Assert.DoesNotContain(Carica(ord, ModalitaCaricaSI.SoloNonCaricati), Function(e) e.Tipo = TipoErrore.Errore)
                        Assert.Equal(TypeSituazione.RIT, a.Situazione)
                        Carica(ord, ModalitaCaricaSI.RicaricaTutto)
                        Assert.Equal(TypeSituazione.CLA, a.Situazione)
                        Assert.Equal(TypeSituazione.SQU, s.Situazione)
                        Carica(ord, ModalitaCaricaSI.CaricaAtleta, s)
                        Assert.Equal(TypeSituazione.CLA, s.Situazione)
                        g.CardNonTrovate.Clear()
                        Assert.Single(Carica(ord, ModalitaCaricaSI.RicaricaTutto), Function(e) e.Tipo = TipoErrore.Errore)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A race started by SportIdent takes the start of the card, on the 12-hour dial past noon too;
    ''' a card without its finish is a missing punch. A grid start is kept otherwise.
    ''' </summary>
    <Fact>
    Public Sub Orari_PartenzaDallaCardODallaGrigliaQuadrante12OreEFinishMancante()
        ' 12:05 and 12:45 as a 12-hour card counts them.
        Dim tardi = Card(1002, 0, 0, 31, 140, 32, 150, 33, 160)
        tardi.TempoPartenza = New TimeSpan(0, 5, 0)
        tardi.TempoArrivo = New TimeSpan(0, 45, 0)
        Dim ord = Lettore("orari.ord", Card(1001, 3, -1, 31, 10, 32, 20, 33, 30), tardi)
        ConFinestra(Sub(main, r)
                        Dim g = GaraSI()
                        Dim a = Corridore(g, "Primo", 1001, 1)
                        Dim b = Corridore(g, "Secondo", 1002, 1)
                        Carica(ord, ModalitaCaricaSI.RicaricaTutto)
                        Assert.Equal(TimeSpan.FromMinutes(1), a.TempoPartenza)
                        Assert.Equal(TypeSituazione.MAN, a.Situazione)
                        Assert.True(a.NoFinish)

                        g.TipoTempoPartenza = TypePartenza.Sportident
                        Carica(ord, ModalitaCaricaSI.RicaricaTutto)
                        Assert.Equal(TimeSpan.FromMinutes(3), a.TempoPartenza)
                        Assert.Equal(TimeSpan.FromMinutes(7), a.TempoSplit(0))
                        Assert.Equal(New TimeSpan(2, 5, 0), b.TempoPartenza)
                        Assert.Equal(TimeSpan.FromMinutes(40), b.TempoTotale)
                        Assert.Equal(TypeSituazione.CLA, b.Situazione)
                    End Sub)
    End Sub

    ''' <summary>
    ''' An athlete who ran with two cards gets their punches as one sequence; a punch repeated at
    ''' once is counted once.
    ''' </summary>
    <Fact>
    Public Sub DueCard_UniteInUnaSequenzaSenzaPunzonatureDoppie()
        Dim ord = Lettore("duecard.ord", Card(1001, 0, -1, 31, 10, 31, 11), Card(2001, -1, 40, 32, 20, 33, 30))
        ConFinestra(Sub(main, r)
                        Dim g = GaraSI()
                        Dim a = Corridore(g, "Primo", 1001)
                        a.CalleRo2 = 2001
                        Carica(ord, ModalitaCaricaSI.RicaricaTutto)
                        Assert.Equal({31, 32, 33}, a.CodicePunto.Take(a.NumeroPunti))
                        Assert.Equal(TypeSituazione.CLA, a.Situazione)
                        Assert.Equal(TimeSpan.FromMinutes(40), a.TempoTotale)
                    End Sub)
    End Sub

    ''' <summary>
    ''' In a relay the next leg starts when this one finishes, unless it starts in the mass start.
    ''' </summary>
    <Fact>
    Public Sub Staffetta_FrazioneSuccessivaParteAllArrivo()
        Dim ord = Lettore("staffetta.ord", Card(1001, 0, 40, 31, 10, 32, 20, 33, 30), Card(1002, 40, 90, 31, 50, 32, 60, 33, 70))
        ConFinestra(Sub(main, r)
                        Dim g = GaraSI(TypeGara.Staffetta)
                        Dim sq As New DatiStaffetta(g)
                        g.AddStaffetta(sq)
                        Dim frazioni = {Corridore(g, "Primo", 1001), Corridore(g, "Secondo", 1002), Corridore(g, "Terzo", 1003)}
                        frazioni(2).StaffettaLancio = True
                        frazioni(2).TempoPartenza = TimeSpan.FromMinutes(60)
                        For Each a In frazioni
                            sq.Atleti.Add(a.MyId)
                        Next
                        Carica(ord, ModalitaCaricaSI.RicaricaTutto)
                        Assert.Equal(TimeSpan.FromMinutes(40), frazioni(1).TempoPartenza)
                        Assert.Equal(TimeSpan.FromMinutes(50), frazioni(1).TempoTotale)
                        Assert.Equal(TimeSpan.FromMinutes(60), frazioni(2).TempoPartenza)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A score race counts the points of the controls punched, less the penalty for each minute
    ''' begun over the limit; a mandatory control missed is a missing punch.
    ''' </summary>
    <Fact>
    Public Sub Score_PuntiMenoPenalitaEObbligatoriaMancante()
        Dim ord = Lettore("score.ord", Card(1001, 0, 32, 31, 10, 33, 30), Card(1002, 0, 20, 31, 10))
        ConFinestra(Sub(main, r)
                        Dim g = GaraSI(TypeGara.Score)
                        Dim p = g.GetPercorso("A")
                        p.PuntiScore(0) = 10
                        p.PuntiScore(1) = 20
                        p.PuntiScore(2) = 30
                        p.LanterneObbligatorie(2) = True
                        p.UtilizzoTempoLimite = True
                        p.TempoLimite = TimeSpan.FromMinutes(30)
                        p.Penalita = 2
                        Dim a = Corridore(g, "Primo", 1001)
                        Dim b = Corridore(g, "Secondo", 1002)
                        Carica(ord, ModalitaCaricaSI.RicaricaTutto)
                        Assert.Equal(36, a.PuntiTotali)
                        Assert.Equal(TypeSituazione.CLA, a.Situazione)
                        Assert.Equal(TypeSituazione.MAN, b.Situazione)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A card the reader posts to the web server is loaded into the race under way.
    ''' </summary>
    <Fact>
    Public Sub WebServer_CardLettaCaricataNellaGara()
        ConFinestra(Sub(main, r)
                        Dim g = GaraSI()
                        Dim a = Corridore(g, "Primo", 1001)
                        main.LeggiCalleRo(Card(1001, 0, 40, 31, 10, 32, 20, 33, 30).ToXml())
                        Assert.Equal(TypeSituazione.CLA, a.Situazione)
                        Assert.Equal(TimeSpan.FromMinutes(40), a.TempoTotale)
                    End Sub)
    End Sub

End Class
