Imports System.IO
Imports System.Text.RegularExpressions
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports UglyToad.PdfPig
Imports Xunit

''' <summary>
''' The PDF prints of ExpPDF (drawn with clsPDFCreator) on a new race, read back as text.
''' </summary>
Public Class PdfTests

    ''' <summary>
    ''' A new race from File → Nuovo with course A and category M21 on it; athletes are added with
    ''' Atleta.
    ''' </summary>
    Private Shared Function NuovaGaraConCategoria(main As frmMain) As DatiCategoria
        main.mnuFileNew_Click(Nothing, EventArgs.Empty)
        Dim gara = MyEngine.Instance.Gara
        Dim p As New DatiPercorso With {.Nome = "A", .NumeroPunti = 2}
        p.SequenzaPunti(0) = 31
        p.SequenzaPunti(1) = 32
        gara.AddPercorso(p)
        Dim c As New DatiCategoria With {.Nome = "M21", .Percorso = "A"}
        gara.AddCategoria(c)
        Return c
    End Function

    Private Shared Function Atleta(cognome As String, pettorale As Integer, Optional societa As Integer = 1, Optional minuti As Integer = 0,
                                   Optional tempo As Integer = 0) As DatiAtleta
        Dim a As New DatiAtleta With {.Cognome = cognome, .Nome = "Anna", .Pettorale = pettorale, .Categoria = "M21", .Percorso = "A",
                                      .CodiceSocieta = societa, .NazioneSocieta = "ITA", .Societa = "Club " & societa,
                                      .TempoPartenza = TimeSpan.FromMinutes(minuti)}
        If tempo > 0 Then
            a.Situazione = TypeSituazione.CLA
            a.TempoTotale = TimeSpan.FromSeconds(tempo)
        End If
        MyEngine.Instance.Gara.AddAtleta(a)
        Return a
    End Function

    Private Shared Function Pagine(file As String) As List(Of String)
        Using d = PdfDocument.Open(file)
            Return d.GetPages().Select(Function(p) p.Text).ToList()
        End Using
    End Function

    Private Shared Sub ConGara(azione As Action(Of frmMain, DatiCategoria))
        RunUi(Sub()
                  Using r As New Risponditore(Function(f) InfoGara(f, "Gara PDF"))
                      Dim main = ApriFinestra(r)
                      azione(main, NuovaGaraConCategoria(main))
                      main.Close()
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub LaGrigliaPerCategorieElencaGliAtletiConIlTempoDiPartenza()
        Dim file = Path.Combine(Root, "griglia.pdf")
        ConGara(Sub(main, c)
                    Atleta("Rossi", 11, minuti:=2)
                    Atleta("Bianchi", 12, minuti:=1)
                    Assert.True(ExpPDF.Instance.EsportaGrigliaCategorie(file))
                End Sub)
        Dim testo = Pagine(file).Single()
        Assert.Contains("GRIGLIA DI PARTENZA", testo)
        Assert.Contains("Gara PDF", testo)
        Assert.Contains("Categoria: M21", testo)
        ' Rows follow the start times, so Bianchi (00:01:00) comes before Rossi (00:02:00).
        Assert.True(testo.IndexOf("Bianchi") < testo.IndexOf("Rossi"))
        Assert.Contains("00:02:00", testo)
        Assert.Contains("Licenza:", testo)
    End Sub

    <Fact>
    Public Sub LaClassificaMetteITempiInOrdineEIlNonArrivatoInFondo()
        Dim file = Path.Combine(Root, "classifica.pdf")
        ConGara(Sub(main, c)
                    Atleta("Lenti", 1, tempo:=3000)
                    Atleta("Veloci", 2, tempo:=2000)
                    Atleta("Ritirati", 3).Situazione = TypeSituazione.RIT
                    Assert.True(ExpPDF.Instance.ExpPDFClassifica(file, True))
                End Sub)
        Dim testo = Pagine(file).Single()
        Assert.Contains("CLASSIFICA PROVVISORIA", testo)
        Assert.True(testo.IndexOf("Veloci") < testo.IndexOf("Lenti"))
        Assert.True(testo.IndexOf("Lenti") < testo.IndexOf("Ritirati"))
        Assert.Contains("00:33:20", testo)
    End Sub

    <Fact>
    Public Sub UnaCategoriaLungaVaAPaginaNuovaConIntestazioneEPiede()
        Dim file = Path.Combine(Root, "lunga.pdf")
        ConGara(Sub(main, c)
                    For i = 1 To 70
                        Atleta("Atleta" & i.ToString("00"), i, minuti:=i)
                    Next
                    Assert.True(ExpPDF.Instance.EsportaGrigliaCategorie(file))
                End Sub)
        Dim pagine = PdfTests.Pagine(file)
        Assert.Equal(2, pagine.Count)
        Assert.Contains("...Categoria: M21", pagine(1))
        Assert.Contains("Atleta70", pagine(1))
        Assert.DoesNotContain("Atleta70", pagine(0))
        ' The page frame (number, header, foot line) is on every page.
        Assert.Contains("Pagina 2", pagine(1))
        Assert.All(pagine, Sub(p) Assert.Contains("Licenza:", p))
    End Sub

    <Fact>
    Public Sub LeBusteInOrdineTaglierinaSiImpilanoInOrdine()
        Dim file = Path.Combine(Root, "buste.pdf")
        ConGara(Sub(main, c)
                    For s = 1 To 4
                        Atleta("Socio" & s, s, societa:=s)
                    Next
                    Assert.True(ExpPDF.Instance.ExpPDFBusteSocieta(file, False, False, True))
                End Sub)
        ' Three envelopes a page, top to bottom: cut in three, the top stack (page 1 on page 2),
        ' then the middle and the bottom ones give 1, 2, 3, 4.
        Dim codici As List(Of List(Of String))
        Using d = PdfDocument.Open(file)
            codici = d.GetPages().Select(Function(p) p.GetWords().Select(Function(w) w.Text).Where(Function(w) Regex.IsMatch(w, "^\d{4}$")).ToList()).ToList()
        End Using
        Assert.Equal({3, 1}, codici.Select(Function(p) p.Count))
        Assert.Equal({"0001", "0002", "0003", "0004"}, Enumerable.Range(0, 3).SelectMany(Function(s) codici.Where(Function(p) s < p.Count).Select(Function(p) p(s))))
    End Sub

    <Fact>
    Public Sub ConLaStampaUnicodeLaSequenzaPuntiPassaAStdPdf()
        Dim file = Path.Combine(Root, "sequenza.pdf")
        ConGara(Sub(main, c)
                    Dim a = Atleta("Sequenza", 5, tempo:=1000)
                    MyEngine.Instance.Opzioni.StampaUnicode = True
                    Try
                        ' The Unicode print is StdPdf's: the call ends with its file, not in itself.
                        Assert.True(ExpPDF.Instance.StampaSequenza(file, a, New DatiSITempi()))
                    Finally
                        MyEngine.Instance.Opzioni.StampaUnicode = False
                    End Try
                End Sub)
        Assert.Contains("Sequenza", String.Join(" ", Pagine(file)))
    End Sub

    <Fact>
    Public Sub LaSequenzaPuntiSiStampaAncheSenzaPercorso()
        Dim file = Path.Combine(Root, "sequenza-senza-percorso.pdf")
        ConGara(Sub(main, c)
                    Dim a = Atleta("Smarrito", 6, tempo:=1000)
                    a.Categoria = "W21"
                    Assert.True(ExpPDF.Instance.StampaSequenza(file, a, New DatiSITempi()))
                End Sub)
        Assert.Contains("Smarrito", Pagine(file).Single())
    End Sub

    <Fact>
    Public Sub TreCartelliniRiempionoUnaSolaPagina()
        Dim file = Path.Combine(Root, "cartellini.pdf")
        ConGara(Sub(main, c)
                    Dim atleti = Enumerable.Range(1, 3).Select(Function(i) Atleta("Cartellino" & i, i)).ToList()
                    Assert.True(ExpPDF.Instance.StampaCartellino(file, atleti))
                End Sub)
        Assert.Contains("Cartellino3", Pagine(file).Single())
    End Sub

    ''' <summary>
    ''' The grid by minutes with each minute kept on one page (Opzioni › Stampe), as Stampe ›
    ''' Griglia per Partenza and the first-leg grid print it.
    ''' </summary>
    Private Shared Function GrigliaMinutiStessaPagina(file As String, minutiMancanti As Boolean, partenza As Integer) As String
        ConGara(Sub(main, c)
                    c.Partenza = 1
                    MyEngine.Instance.Gara.AddCategoria(New DatiCategoria With {.Nome = "W21", .Percorso = "A", .Partenza = 2})
                    Atleta("Primo", 1, minuti:=2)
                    Atleta("Secondo", 2, minuti:=4)
                    Atleta("Altraonda", 3, minuti:=6).Categoria = "W21"
                    MyEngine.Instance.Opzioni.StampaGrigliaMinutiStessaPagina = True
                    Try
                        Assert.True(ExpPDF.Instance.EsportaGrigliaPDF2(file, minutiMancanti, False, partenza))
                    Finally
                        MyEngine.Instance.Opzioni.StampaGrigliaMinutiStessaPagina = False
                    End Try
                End Sub)
        Return String.Join(" ", Pagine(file))
    End Function

    <Fact>
    Public Sub LaGrigliaPerMinutiStessaPaginaSenzaMinutiMancantiNonStampaMinutiVuoti()
        ' The first-leg print asks for no missing minutes, while the option (on by default) asks for them.
        Dim testo = GrigliaMinutiStessaPagina(Path.Combine(Root, "minuti-senza-mancanti.pdf"), False, 0)
        Assert.Contains("00:04:00", testo)
        Assert.DoesNotContain("00:00:00", testo)
        Assert.DoesNotContain("00:03:00", testo)
    End Sub

    <Fact>
    Public Sub LaGrigliaPerMinutiStessaPaginaDiUnaPartenzaHaSoloIMinutiDiQuellaPartenza()
        Dim testo = GrigliaMinutiStessaPagina(Path.Combine(Root, "minuti-partenza.pdf"), True, 1)
        ' The missing minute between the wave's starts is there, none before or after them.
        Assert.Contains("00:03:00", testo)
        Assert.DoesNotContain("00:01:00", testo)
        Assert.DoesNotContain("00:05:00", testo)
        Assert.DoesNotContain("00:06:00", testo)
        Assert.DoesNotContain("Altraonda", testo)
    End Sub
End Class
