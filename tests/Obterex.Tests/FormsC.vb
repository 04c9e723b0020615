Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers
Imports Xunit

''' <summary>
''' Results, help and activation windows, opened by the main window's own handlers.
''' </summary>
Public Class FormsCTests

    ''' <summary>
    ''' A classified athlete of the category who started at 0 and finished after the minutes given.
    ''' </summary>
    Private Shared Function Arrivato(g As DatiGara, cognome As String, categoria As String, sesso As TypeSesso, minuti As Integer, societa As Integer) As DatiAtleta
        Dim a = Atleta(g, cognome, categoria, societa)
        a.Sesso = sesso
        a.TempoArrivo = TimeSpan.FromMinutes(minuti)
        a.Situazione = TypeSituazione.CLA
        a.CalcolaTempoTotale(g)
        Return a
    End Function

    <Fact>
    Public Sub InformazioniMostranoLaVersioneDelProgramma()
        ConFinestra(Sub(main, r) main.mnuHelpAbout_Click(Nothing, EventArgs.Empty),
                    Su(Of frmAbout)(Sub(f)
                                        Assert.Contains(Evnovo.Utils.Instance.GetVersion(GetType(frmMain).Assembly), Ctl(Of Label)(f, "lblVersione").Text)
                                        Assert.Contains(CStr(Date.Now.Year), Ctl(Of Label)(f, "lblCopyright").Text)
                                    End Sub))
    End Sub

    <Fact>
    Public Sub AttivazioneRifiutaLaChiaveEChiudeDopoIlNumeroMassimoDiTentativi()
        Dim tentativi As Integer
        Dim chiusa As Boolean
        ConFinestra(Sub(main, r)
                        main.MnuHelpAttivazione_Click(Nothing, EventArgs.Empty)
                        Assert.Equal(tentativi, r.Messaggi.FindAll(Function(m) m.Contains("Chiave non riconosciuta")).Count)
                        Assert.Equal(TypeVersione.Free, TipoVersione)
                        Dim file = MyEngine.Instance.FileAttivazione
                        Assert.False(IO.File.Exists(file) AndAlso IO.File.ReadAllText(file).Contains("ABCD-1234"))
                    End Sub,
                    Su(Of FrmAttivazione)(Sub(f)
                                              AddHandler f.FormClosing, Sub() chiusa = True
                                              Scrivi(f, "TxtNome", "Prova")
                                              Scrivi(f, "TxtChiave", "ABCD-1234")
                                              Do While Not chiusa AndAlso tentativi < 10
                                                  Clic(f, "CmdOK")
                                                  tentativi += 1
                                              Loop
                                          End Sub))
        ' The window allows 3 to 5 refusals and closes at the next one.
        Assert.InRange(tentativi, 4, 6)
    End Sub

    <Fact>
    Public Sub SottoClassificaDefinitaECalcolataSulleSoleAtlete()
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.Partenza)
                        Percorso(g, "A")
                        Dim cat = Categoria(g, "Open", "A")
                        Dim rossi = Arrivato(g, "Rossi", "Open", TypeSesso.F, 40, 12)
                        Dim bianchi = Arrivato(g, "Bianchi", "Open", TypeSesso.F, 35, 7)
                        Arrivato(g, "Verdi", "Open", TypeSesso.M, 30, 12)

                        ' The list of sub-rankings is refused by the free tier ...
                        Scegli(main, main.MnuElenchiSottoclassifiche)
                        Assert.Contains(r.Messaggi, Function(m) m.Contains("Ultimate"))
                        ' ... so its window is opened as the item opens it.
                        Elenchi.Instance.SottoClassifiche.Clear()
                        Using f As New FrmSottoClassifiche
                            f.ShowDialog()
                        End Using

                        Dim sc = Assert.Single(Elenchi.Instance.SottoClassifiche)
                        Assert.Equal("Donne", sc.Nome)
                        Assert.Equal(TypeFiltroSC.Sesso, sc.Filtri)
                        Dim ris = sc.GetPosizioni(g, cat)
                        Assert.Equal(New DatiAtleta() {bianchi, rossi}, ris.ToArray())
                        Assert.Equal(2, rossi.Posizione)
                    End Sub,
                    Su(Of FrmSottoClassifiche)(Sub(f) Clic(f, "cmdAggiungi")),
                    Su(Of FrmSottoClassifica)(Sub(f)
                                                  Scrivi(f, "txtNome", "Donne")
                                                  Ctl(Of CheckBox)(f, "chkSesso").Checked = True
                                                  Ctl(Of CheckBox)(f, "chkMaschio").Checked = False
                                                  Ctl(Of CheckBox)(f, "chkFemmina").Checked = True
                                                  Clic(f, "cmdOk")
                                              End Sub))
    End Sub

    <Fact>
    Public Sub ClassificaSocietaSommaIPuntiDegliAtleti()
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.GaraChiusa)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A").PuntiPrimo = 100
                        Arrivato(g, "Primo", "M21", TypeSesso.M, 30, 12)
                        Arrivato(g, "Secondo", "M21", TypeSesso.M, 40, 7)
                        Arrivato(g, "Terzo", "M21", TypeSesso.M, 45, 7)
                        main.MnuVisualizzaClassSocieta_Click(Nothing, EventArgs.Empty)
                    End Sub,
                    Su(Of frmClassificaSocieta)(Sub(f)
                                                    Dim righe = Ctl(Of ListView)(f, "lvSocieta").Items
                                                    Assert.Equal(2, righe.Count)
                                                    ' Club 7 has (30/40)²·100 + (30/45)²·100 = 100.694, club 12 the winner's 100.
                                                    Assert.Equal({"1", "0007", "Club 7"}, {righe(0).SubItems(0).Text, righe(0).SubItems(1).Text, righe(0).SubItems(2).Text})
                                                    Assert.Equal({"2", "0012", "Club 12"}, {righe(1).SubItems(0).Text, righe(1).SubItems(1).Text, righe(1).SubItems(2).Text})
                                                End Sub))
    End Sub

End Class
