Imports System.IO
Imports System.Windows.Forms
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' Race-day and utility windows, each opened by its own menu handler on a race built through the
''' engine.
''' </summary>
Public Class FormsAGara

    <Fact>
    Public Sub Pagamenti_PagamentoRegistrato()
        Dim a1, a2 As DatiAtleta
        Dim totale As String = ""
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.PreGaraChiuso)
                        Categoria(g, "M21", "").Quota = 10
                        a1 = Atleta(g, "Primo", "M21")
                        a2 = Atleta(g, "Secondo", "M21")
                        Scegli(main, main.MnuGaraGestionePagamenti)
                    End Sub,
                    Su(Of FrmPagamenti)(Sub(f)
                                            Ctl(Of CheckedListBox)(f, "clbAtleti").SetItemChecked(0, True)
                                            totale = Ctl(Of Label)(f, "lblTotale").Text
                                        End Sub))
        Assert.True(a1.Pagato)
        Assert.False(a2.Pagato)
        Assert.Contains("10", totale.Substring(totale.IndexOf("-")))
    End Sub

    ''' <summary>
    ''' An arrival after ten o'clock typed as six digits without separators is HH MM SS.
    ''' </summary>
    <Fact>
    Public Sub TempoArrivo_SeiCifre_OraDopoLeDieci()
        Dim a As DatiAtleta = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.Partenza)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        a = Atleta(g, "Rossi", "M21")
                        a.Pettorale = 5
                        a.TempoPartenza = New TimeSpan(10, 0, 0)
                        Scegli(main, main.MnuTempi)
                    End Sub,
                    Su(Of frmTempoArrivo)(Sub(f)
                                              f.TxtPettorale.Text = "5"
                                              f.TxtPettorale.Focus()
                                              f.TxtArrivo.Focus()
                                              f.TxtArrivo.Text = "110532"
                                              f.cmdSalva.Focus()
                                              f.cmdSalva.PerformClick()
                                          End Sub))
        Assert.Equal(New TimeSpan(11, 5, 32), a.TempoArrivo)
    End Sub

    <Fact>
    Public Sub ModificheRapide_CardECategoria_CardDiAltriRifiutata()
        Dim a1 As DatiAtleta = Nothing
        Dim cardDopoRifiuto As Integer
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        Categoria(g, "M21", "")
                        Categoria(g, "M35", "")
                        a1 = Atleta(g, "Primo", "M21")
                        a1.CalleRo = 1001
                        Atleta(g, "Secondo", "M21").CalleRo = 2002
                        Scegli(main, main.mnuPreGaraModificheRapide)
                    End Sub,
                    Su(Of FrmModifiche)(Sub(f)
                                            Scrivi(f, "txtCerca", "Primo")
                                            Clic(f, "cmdCerca")
                                            Scrivi(f, "txtCard", "2002")
                                            Clic(f, "cmdApplica")
                                            cardDopoRifiuto = a1.CalleRo
                                            Scrivi(f, "txtCard", "3003")
                                            Ctl(Of ComboBox)(f, "cmbCategoria").SelectedItem = "M35"
                                            Clic(f, "cmdApplica")
                                            Assert.Equal(2, Ctl(Of ListBox)(f, "lstLog").Items.Count)
                                        End Sub))
        Assert.Equal(1001, cardDopoRifiuto)
        Assert.Equal(3003, a1.CalleRo)
        Assert.Equal("M35", a1.Categoria)
    End Sub

    <Fact>
    Public Sub CardNoleggio_Intervallo_NumeroNonValidoRifiutato()
        Dim g As DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.CategorieInserite)
                        Scegli(main, main.MnuUtilitaCardNoleggio)
                    End Sub,
                    Su(Of FrmGestioneCalleRo)(Sub(f)
                                                  Scrivi(f, "txtDa", "x12")
                                                  Clic(f, "cmdAggiungi")
                                                  Assert.Equal(0, Ctl(Of ListBox)(f, "lstCard").Items.Count)
                                                  Scrivi(f, "txtDa", "100")
                                                  Scrivi(f, "txtA", "103")
                                                  Clic(f, "cmdAggiungi")
                                                  Clic(f, "cmdOk")
                                              End Sub))
        Assert.Equal(New Integer() {100, 101, 102, 103}, g.CalleroNoleggio.ToArray())
        Assert.Equal(100, g.GetNextCalleRo())
    End Sub

    <Fact>
    Public Sub PettoraliDisponibili_IntervalloENonDisponibili_IntervalloRovesciatoRifiutato()
        Dim g As DatiGara = Nothing
        Dim daDopoRifiuto As Integer
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.CategorieInserite)
                        Scegli(main, main.MnuUtilitaPettoraliND)
                    End Sub,
                    Su(Of FrmPettoraliND)(Sub(f)
                                              Scrivi(f, "txtDa", "10")
                                              Scrivi(f, "txtA", "5")
                                              Clic(f, "cmdOk")
                                              daDopoRifiuto = g.PettoraliDa
                                              Scrivi(f, "txtDa", "1")
                                              Scrivi(f, "txtA", "50")
                                              Scrivi(f, "txtPettorale", "1")
                                              Clic(f, "cmdAggiungi")
                                              Clic(f, "cmdOk")
                                          End Sub))
        Assert.NotEqual(10, daDopoRifiuto)
        Assert.Equal(50, g.PettoraliA)
        Assert.Equal(2, g.GetPettoraleLibero())
    End Sub

    <Fact>
    Public Sub RicalcolaQuote_NuovaQuotaManuale_QuotaNonValidaRifiutata()
        Dim a1 As DatiAtleta = Nothing
        Dim dopoRifiuto As Double
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        Categoria(g, "M21", "").Quota = 10
                        a1 = Atleta(g, "Primo", "M21")
                        Scegli(main, main.MnuUtilitaRicalcola)
                    End Sub,
                    Su(Of frmRicalcolaQuote)(Sub(f)
                                                 Ctl(Of RadioButton)(f, "optNuovaQuota").Checked = True
                                                 Scrivi(f, "txtQuota", "dieci")
                                                 Clic(f, "cmdRicalcola")
                                                 dopoRifiuto = a1.Quota
                                                 Scrivi(f, "txtQuota", "7,5")
                                                 Clic(f, "cmdRicalcola")
                                             End Sub))
        Assert.Equal(10, dopoRifiuto)
        Assert.Equal(7.5, a1.Quota)
        Assert.True(a1.QuotaManuale)
    End Sub

    <Fact>
    Public Sub ImpostazioniGara_Salvate()
        Dim g As DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.FileNuovo)
                        Scegli(main, main.mnuImpostazioniGara)
                    End Sub,
                    Su(Of FrmImpostazioniGara)(Sub(f)
                                                   Ctl(Of CheckBox)(f, "chkPursuit").Checked = True
                                                   Ctl(Of NumericUpDown)(f, "udSpostaCardFrazionisti").Value = 3
                                                   Clic(f, "cmdOk")
                                               End Sub))
        Assert.True(g.Pursuit)
        Assert.Equal(3, g.SpostaCardStaffettaFrazionisti)
    End Sub

    <Fact>
    Public Sub Cerca_TrovaAtletaPerNome()
        Dim trovati As Integer = -1
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        Categoria(g, "M21", "")
                        Atleta(g, "Rossi", "M21")
                        Atleta(g, "Bianchi", "M21")
                        Scegli(main, main.MnuOpzioniCerca)
                    End Sub,
                    Su(Of FrmCercaFiltro)(Sub(f)
                                              Scrivi(f, "txtNome", "Rossi")
                                              Clic(f, "cmdCerca")
                                              trovati = f.AtletiFiltrati.Count
                                          End Sub))
        Assert.Equal(1, trovati)
    End Sub

    <Fact>
    Public Sub ImportaIscrizioni_DaExcel_SenzaFileEDoppioniRifiutati()
        Dim g As DatiGara = Nothing
        Dim file = Path.Combine(StartEnv.Root, "iscrizioni.xls")
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.CategorieInserite)
                        Categoria(g, "M21", "")
                        Atleta(g, "Rossi", "M21").Tessera = "T1"
                        Dim foglio As New Worksheet("Iscrizioni")
                        Dim righe = {New String() {LM.T("Cognome"), LM.T("Nome"), LM.T("Tessera"), LM.T("Categoria")},
                                     New String() {"Rossi", "Mario", "T1", "M21"},
                                     New String() {"Verdi", "Lia", "T2", "M21"}}
                        For i As Integer = 0 To righe.Length - 1
                            For c As Integer = 0 To 3
                                foglio.Cells(i, c) = New Cell(righe(i)(c))
                            Next
                        Next
                        Dim libro As New Workbook
                        libro.Worksheets.Add(foglio)
                        libro.Save(file)
                        Scegli(main, main.MnuPreGaraImporta)
                    End Sub,
                    Su(Of FrmImportaIscrizioni)(Sub(f)
                                                    Clic(f, "cmdImporta")
                                                    Assert.Equal(1, g.Atleti.Count)
                                                    Scrivi(f, "txtFile", file)
                                                    Ctl(Of RadioButton)(f, "optSalta").Checked = True
                                                    Clic(f, "cmdImporta")
                                                End Sub))
        Assert.Equal(2, g.Atleti.Count)
        Dim nuovo = g.ControlloGiaIscrittoTessera("T2", -1)
        Assert.Equal("Verdi", nuovo.Cognome)
        Assert.Equal("M21", nuovo.Categoria)
    End Sub

    <Fact>
    Public Sub PettoraliLoghi_IntervalloNonValidoRifiutato()
        Dim messaggi As Integer
        ConFinestra(Sub(main, r)
                        NuovaGara(TypeStatoGara.AtletiInseriti)
                        Dim prima = r.Messaggi.Count
                        Scegli(main, main.mnuStampaPettoraliLoghi)
                        messaggi = r.Messaggi.Count - prima
                    End Sub,
                    Su(Of FrmPettorali2)(Sub(f)
                                             Ctl(Of RadioButton)(f, "optPettorali").Checked = True
                                             Scrivi(f, "txtDa", "20")
                                             Scrivi(f, "txtA", "10")
                                             Clic(f, "cmdStampa")
                                         End Sub))
        Assert.Equal(1, messaggi)
    End Sub

    <Fact>
    Public Sub OperazioniAutomatiche_EsportaECopiaNellaCartella_NomeVuotoRifiutato()
        Dim cartella = Path.Combine(StartEnv.Root, "auto")
        Directory.CreateDirectory(cartella)
        Dim dopoRifiuto As Integer = -1
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        Categoria(g, "M21", "")
                        Atleta(g, "Rossi", "M21")
                        Scegli(main, main.mnuUtilitaOperazioniAuto)
                        Dim f = Application.OpenForms.OfType(Of frmOperazioniAuto)().Single()
                        Clic(f, "cmdAggiungi")
                        dopoRifiuto = Ctl(Of ListBox)(f, "lstOperazioni").Items.Count
                        Ctl(Of ComboBox)(f, "cmbTipo").SelectedItem = TypeOperazione.Json
                        Scrivi(f, "txtNomeFile", "classifica")
                        Ctl(Of CheckBox)(f, "chkCopiaFile").Checked = True
                        Scrivi(f, "txtCartella", cartella)
                        Clic(f, "cmdAggiungi")
                        Ctl(Of CheckBox)(f, "chkAvvia").Checked = True
                        Dim limite = Date.Now.AddSeconds(20)
                        While Not File.Exists(Path.Combine(cartella, "classifica.json")) AndAlso Date.Now < limite
                            Application.DoEvents()
                            Threading.Thread.Sleep(50)
                        End While
                        f.Close()
                    End Sub)
        Assert.Equal(0, dopoRifiuto)
        Assert.True(File.Exists(Path.Combine(cartella, "classifica.json")))
    End Sub

    ''' <summary>
    ''' Stampe › Stampe Segreteria › Descrizione Punti of a multi-day race: each stage's row shows its number,
    ''' the first too, though under Mono the grid (EditOnEnter) is already editing it as it is filled.
    ''' </summary>
    <Fact>
    Public Sub DescrizionePuntiMD_OgniTappaMostraIlSuoNumero()
        Dim mostrati As String = Nothing
        ConFinestra(Sub(main, r)
                        Dim p As New DatiProgetto(TypeProgetto.MultiDays)
                        MyEngine.Instance.NuovoProgetto(p)
                        p.FileCorrente = Path.Combine(StartEnv.Root, Guid.NewGuid().ToString("N") & ".og4")
                        p.GaraMain = p.CreaGaraMain()
                        p.Gara = p.GaraMain
                        p.Gare.Add(p.CreaNuovaGaraHeader())
                        p.Gare.Add(p.CreaNuovaGaraHeader())
                        Scegli(main, main.mnuDescrizionePuntiMD)
                    End Sub,
                    Su(Of FrmStampaSymbolsMD)(Sub(f)
                                                  Dim griglia = Ctl(Of DataGridView)(f, "Griglia")
                                                  griglia.EndEdit()
                                                  mostrati = String.Join(",", griglia.Rows.Cast(Of DataGridViewRow).Select(Function(riga) riga.Cells(0).Value))
                                              End Sub))
        Assert.Equal("1,2", mostrati)
    End Sub

    <Fact>
    Public Sub CercaWeb_PercorsoENoleggioFiltrano()
        Dim perPercorso As String = Nothing, perNoleggio As String = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        g.OneManRelay = True
                        Percorso(g, "A")
                        Dim b = Percorso(g, "B")
                        Categoria(g, "M21", "")
                        Atleta(g, "Rossi", "M21").Percorso = "A"
                        Atleta(g, "Bianchi", "M21").Percorso = "B"
                        g.Atleti.Values.First().Noleggio0 = True
                        Using f As New FrmCercaFiltroWeb(g.Atleti.Values.Select(Function(a) New DatiAtletaWeb(a)).ToList())
                            f.Show()
                            f.cmbPercorso.SelectedItem = b
                            perPercorso = String.Join(",", f.AtletiFiltrati.Select(Function(a) a.Cognome))
                            Clic(f, "cmdReset")
                            f.chkNoleggio.Checked = True
                            perNoleggio = String.Join(",", f.AtletiFiltrati.Select(Function(a) a.Cognome))
                        End Using
                    End Sub)
        Assert.Equal("Bianchi", perPercorso)
        Assert.Equal("Rossi", perNoleggio)
    End Sub

    <Fact>
    Public Sub ElencoAtleti_ExcelConCardVuota_AtletaImportato()
        Dim file = Path.Combine(StartEnv.Root, "elenco-atleti.xls")
        ConFinestra(Sub(main, r)
                        NuovaGara(TypeStatoGara.CategorieInserite)
                        Dim foglio As New Worksheet("Atleti")
                        Dim righe = {New String() {"Tessera", "Cognome", "Nome"}, New String() {"T9", "Blu", "Ugo"}}
                        For i As Integer = 0 To 1
                            For c As Integer = 0 To 2
                                foglio.Cells(i, c) = New Cell(righe(i)(c))
                            Next
                        Next
                        ' The card (column 4) is left empty; the club is given.
                        foglio.Cells(1, 5) = New Cell(12)
                        Dim libro As New Workbook
                        libro.Worksheets.Add(foglio)
                        libro.Save(file)
                        Scegli(main, main.MnuUtilitaElencoAtleti)
                    End Sub,
                    Su(Of FrmElencoAtletiEx)(Sub(f) Clic(f, "CmdImportaExcel")),
                    Function(f) SceltaFile(f, file))
        Dim a = Engine.Managers.Elenchi.Instance.Atleti("ITA")("T9")
        Assert.Equal("Blu", a.Cognome)
        Assert.Equal(0, a.CalleRo)
        Assert.Equal(12, a.CodiceSocieta)
    End Sub

    ''' <summary>
    ''' Trail-O time entry: saving a runner still shown as In Gara, with an arrival, stores Classificato.
    ''' </summary>
    <Fact>
    Public Sub ControlloTrail_InGaraConArrivo_SalvatoClassificato()
        Dim a As DatiAtleta = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.Partenza, TypeGara.Trail)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        a = Atleta(g, "Rossi", "M21")
                        a.Pettorale = 5
                        a.TempoPartenza = New TimeSpan(10, 0, 0)
                        a.TempoArrivo = New TimeSpan(10, 40, 0)
                        a.Situazione = TypeSituazione.GAR
                        Scegli(main, main.MnuTempi)
                    End Sub,
                    Su(Of frmControlloTrail)(Sub(f)
                                                 f.TxtPettorale.Text = "5"
                                                 f.TxtPettorale.Focus()
                                                 f.cmdSalva.Focus()
                                                 f.cmdSalva.PerformClick()
                                             End Sub))
        Assert.Equal(TypeSituazione.CLA, a.Situazione)
    End Sub

    ''' <summary>
    ''' Inserimento Tempi: a runner saved past the time limit is stored Fuori Tempo Massimo, as the combo shows.
    ''' </summary>
    <Fact>
    Public Sub TempoArrivo_OltreIlTempoMassimo_SalvatoFuoriTempo()
        Dim a As DatiAtleta = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.Partenza)
                        g.TempoMassimo = New TimeSpan(1, 0, 0)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        a = Atleta(g, "Rossi", "M21")
                        a.Pettorale = 5
                        a.TempoPartenza = New TimeSpan(10, 0, 0)
                        a.Situazione = TypeSituazione.PAR
                        Scegli(main, main.MnuTempi)
                    End Sub,
                    Su(Of frmTempoArrivo)(Sub(f)
                                              f.TxtPettorale.Text = "5"
                                              f.TxtPettorale.Focus()
                                              f.TxtArrivo.Focus()
                                              f.TxtArrivo.Text = "11:30:00"
                                              f.cmdSalva.Focus()
                                              f.cmdSalva.PerformClick()
                                          End Sub))
        Assert.Equal(TypeSituazione.FTM, a.Situazione)
    End Sub

End Class
