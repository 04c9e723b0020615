Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers
Imports Xunit

''' <summary>
''' Race set-up windows, each opened by its own menu handler on a race built through the engine.
''' </summary>
Public Class FormsAPreGara

    <Fact>
    Public Sub NuovaGara_InformazioniSalvate_DescrizioneVuotaRifiutata()
        Dim rimastaAperta As Boolean
        ConFinestra(Sub(main, r)
                        Scegli(main, main.mnuFileNew)
                        Dim g = MyEngine.Instance.Gara
                        Assert.Equal("Trofeo del Bosco", g.DescrizioneGara)
                        Assert.Equal("Val Bosco", g.Luogo)
                        Assert.Equal(TypeGara.Score, g.TipoGara)
                        Assert.Equal(New TimeSpan(2, 30, 0), g.TempoMassimo)
                        Assert.Equal(TypeStatoGara.FileNuovo, g.StatoGara)
                    End Sub,
                    Su(Of FrmModificaGara)(Sub(f)
                                               Scrivi(f, "TxtDescrizione", "  ")
                                               Clic(f, "cmdOk")
                                               rimastaAperta = f.Visible
                                               Scrivi(f, "TxtDescrizione", "Trofeo del Bosco")
                                               Scrivi(f, "txtLuogo", "Val Bosco")
                                               Ctl(Of ComboBox)(f, "cmbTipoGara").SelectedItem = TypeGara.Score
                                               Scrivi(f, "txtTempoMassimo", "2:30:00")
                                               Clic(f, "cmdOk")
                                           End Sub))
        Assert.True(rimastaAperta)
    End Sub

    <Fact>
    Public Sub PercorsiCategorie_DuePercorsiTreCategorie_DoppioniEVuotiRifiutati()
        Dim g As DatiGara = Nothing
        Dim messaggi As Integer
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.FileNuovo)
                        Dim prima = r.Messaggi.Count
                        Scegli(main, main.MnuPercorsi)
                        messaggi = r.Messaggi.Count - prima
                    End Sub,
                    Su(Of frmPercorsiCategorie)(Sub(f)
                                                    For Each nome In {"A", "B", "A"}
                                                        Scrivi(f, "txtNomePercorso", nome)
                                                        Clic(f, "cmdAggiungiPercorso")
                                                    Next
                                                    Scrivi(f, "txtNomeCategoria", " ")
                                                    Clic(f, "cmdAggiungiCategoria")
                                                    For Each c In {"M21|A|10", "W21|B|8,5", "M35|A|"}
                                                        Dim v = c.Split("|"c)
                                                        Scrivi(f, "txtNomeCategoria", v(0))
                                                        Ctl(Of ComboBox)(f, "cmbPercorso").SelectedItem = v(1)
                                                        Scrivi(f, "txtQuota", v(2))
                                                        Clic(f, "cmdAggiungiCategoria")
                                                    Next
                                                End Sub))
        Assert.Equal(2, g.Percorsi.Count)
        Assert.Equal(3, g.Categorie.Count)
        Assert.Equal("B", g.GetCategoria("W21").Percorso)
        Assert.Equal(8.5, g.GetCategoria("W21").Quota)
        Assert.Equal(TypeStatoGara.CategorieInserite, g.StatoGara)
        Assert.Equal(2, messaggi)
    End Sub

    <Fact>
    Public Sub CategorieAccorpate_NuovaConCategorie_NomeDoppioRifiutato()
        Dim g As DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Categoria(g, "M35", "A")
                        Scegli(main, main.MnuCategorieAccorpate)
                    End Sub,
                    Su(Of frmCategorieAccorpate)(Sub(f)
                                                     Scrivi(f, "txtNome", "Uomini")
                                                     Clic(f, "cmdAggiungi")
                                                     Clic(f, "cmdAggiungi")
                                                     Clic(f, "cmdCategorie")
                                                 End Sub),
                    Su(Of frmMultiCategorie)(Sub(f)
                                                 Ctl(Of ListBox)(f, "ListBox1").SelectedItem = "M35"
                                                 Clic(f, "cmdAdd")
                                                 Clic(f, "cmdOk")
                                             End Sub))
        Assert.Equal(1, g.Accorpate.Count)
        Assert.Equal(New String() {"M35"}, g.Accorpate(0).Categorie.ToArray())
    End Sub

    <Fact>
    Public Sub Punteggi_TabellaSalvata_PuntiNonNumericiRifiutati()
        Dim cat As DatiCategoria = Nothing
        Dim dopoRifiuto As Integer
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.CategorieInserite)
                        cat = Categoria(g, "M21", "")
                        Scegli(main, main.MnuPreGaraPunteggio)
                    End Sub,
                    Su(Of frmPunteggi)(Sub(f)
                                           Dim grd = Ctl(Of DataGridView)(f, "grdPunti")
                                           grd.Rows(0).Cells(1).Value = "venti"
                                           Clic(f, "cmdSalva")
                                           dopoRifiuto = cat.Punti(0)
                                           grd.Rows(0).Cells(1).Value = "987"
                                           Ctl(Of NumericUpDown)(f, "udPuntiPrimo").Value = 90
                                           Clic(f, "cmdSalva")
                                       End Sub))
        Assert.NotEqual(987, dopoRifiuto)
        Assert.Equal(987, cat.Punti(0))
        Assert.Equal(90, cat.PuntiPrimo)
    End Sub

    <Fact>
    Public Sub PuntiTrail_NomiDelleVarianti_CodiceNonLetteraRifiutato()
        Dim per As DatiPercorso = Nothing
        Dim nomi As String = ""
        Dim rifiutato As Boolean
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.PercorsiInseriti, TypeGara.Trail)
                        per = Percorso(g, "Pre-O")
                        Scegli(main, main.MnuPreGaraSequenzaPunti)
                    End Sub,
                    Su(Of FrmPuntiTrail)(Sub(f)
                                             For i As Integer = 1 To 4
                                                 Clic(f, "cmdAggiungi")
                                             Next
                                             ' Points 2 and 3 are the variants a and b of one control.
                                             f.Grid(2, 2).Value = True
                                             f.Grid(2, 9).Value = "A"
                                             f.ImpostaNomeVariante(1)
                                             f.Grid(3, 9).Value = "b"
                                             f.ImpostaNomeVariante(2)
                                             f.Grid(4, 9).Value = "7"
                                             rifiutato = Not f.ImpostaNomeVariante(3)
                                             f.AdjustNames()
                                             Clic(f, "cmdOk")
                                         End Sub))
        nomi = String.Join(",", per.PuntiTrail.ConvertAll(Function(p) p.Nome).ToArray())
        Assert.True(rifiutato)
        Assert.Equal("1,2a,2b,3", nomi)
        Assert.Equal("", per.PuntiTrail(3).CodiceVariante)
    End Sub

    <Fact>
    Public Sub IscrizioniSocieta_AtletiDellElenco_SenzaSocietaRifiutato()
        Dim g As DatiGara = Nothing
        Dim primaDellaSocieta As Integer = -1
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.CategorieInserite)
                        Categoria(g, "M21", "")
                        Elenchi.Instance.Societa("ITA") = New Dictionary(Of Integer, ElencoSocieta) From {{77, New ElencoSocieta With {.Codice = 77, .Nome = "Orient Club", .Nazione = "ITA"}}}
                        Elenchi.Instance.Atleti("ITA") = New Dictionary(Of String, ElencoAtleta) From {
                            {"T1", New ElencoAtleta With {.Tessera = "T1", .Cognome = "Verdi", .Nome = "Lia", .CodiceSocieta = 77, .NazioneSocieta = "ITA", .Nazione = "ITA"}},
                            {"T2", New ElencoAtleta With {.Tessera = "T2", .Cognome = "Neri", .Nome = "Ugo", .CodiceSocieta = 77, .NazioneSocieta = "ITA", .Nazione = "ITA"}}}
                        Scegli(main, main.MnuPreGaraIscrizioniSocieta)
                    End Sub,
                    Su(Of frmIscrizioniSocieta)(Sub(f)
                                                    Clic(f, "cmdIscrivi")
                                                    primaDellaSocieta = g.Atleti.Count
                                                    Clic(f, "cmdSocieta")
                                                    Dim lista = Ctl(Of CheckedListBox)(f, "clbAtleti")
                                                    For i As Integer = 0 To lista.Items.Count - 1
                                                        lista.SetItemChecked(i, True)
                                                    Next
                                                    Ctl(Of ComboBox)(f, "cmbCategoria").SelectedIndex = 0
                                                    Clic(f, "cmdIscrivi")
                                                End Sub),
                    Su(Of FrmSocieta)(Sub(f)
                                          Ctl(Of ComboBox)(f, "CmbSocieta").SelectedIndex = 0
                                          Clic(f, "CmdSeleziona")
                                      End Sub))
        Assert.Equal(0, primaDellaSocieta)
        Assert.Equal(2, g.Atleti.Count)
        Assert.NotNull(g.ControlloGiaIscrittoTessera("T2", -1))
        Assert.Equal("Orient Club", g.ControlloGiaIscrittoTessera("T1", -1).Societa)
        Assert.Equal(TypeStatoGara.AtletiInseriti, g.StatoGara)
    End Sub

    <Fact>
    Public Sub Staffette_SquadraCompostaDaTreAtleti_NomeVuotoRifiutato()
        Dim g As DatiGara = Nothing
        Dim senzaNome As Integer = -1
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.AtletiInseriti, TypeGara.Staffetta)
                        Percorso(g, "A")
                        Categoria(g, "H", "A").Frazionisti = 3
                        For Each n In {"Primo", "Secondo", "Terzo"}
                            Atleta(g, n, "H")
                        Next
                        Scegli(main, main.MnuPreGaraStaffette)
                    End Sub,
                    Su(Of FrmStaffette)(Sub(f)
                                            Clic(f, "cmdNuova")
                                            senzaNome = g.Staffette.Count
                                            Scrivi(f, "txtNome", "Squadra 1")
                                            Clic(f, "cmdNuova")
                                            Dim atleti = Ctl(Of ListBox)(f, "lstAtleti")
                                            For i As Integer = 0 To atleti.Items.Count - 1
                                                atleti.SetSelected(i, True)
                                            Next
                                            Clic(f, "cmdAggiungi")
                                            Assert.Equal(3, Ctl(Of FlowLayoutPanel)(f, "pnlFrazioni").Controls.Count)
                                            Assert.Equal(0, atleti.Items.Count)
                                        End Sub))
        Assert.Equal(0, senzaNome)
        Dim squadra = g.Staffette.Values.Single()
        Assert.Equal("Squadra 1", squadra.Nome)
        Assert.Equal(3, squadra.Atleti.Count)
        Assert.Equal(ControlloStaffettaType.Corretta, squadra.Controllo(g))
    End Sub

    <Fact>
    Public Sub AssegnaPercorsi_FrazioniAutomaticheEManuale_SenzaPercorsoRifiutato()
        Dim g As DatiGara = Nothing
        Dim a1, a2 As DatiAtleta
        Dim dopoRifiuto As String = Nothing
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.AtletiInseriti, TypeGara.Staffetta)
                        Percorso(g, "A")
                        Percorso(g, "B")
                        Dim cat = Categoria(g, "H", "A")
                        cat.Frazionisti = 2
                        cat.Percorsi.AddRange({"A", "B"})
                        a1 = Atleta(g, "Primo", "H")
                        a2 = Atleta(g, "Secondo", "H")
                        Dim sta As New DatiStaffetta(g) With {.Nome = "S", .Pettorale = 1}
                        sta.Atleti.AddRange({a1.MyId, a2.MyId})
                        g.AddStaffetta(sta)
                        Scegli(main, main.MnuPreGaraAssegnaPercorsi)
                    End Sub,
                    Su(Of FrmAssegnaPercorsi)(Sub(f)
                                                  Ctl(Of ListView)(f, "lvAtleti").Items(0).Selected = True
                                                  Clic(f, "cmdAssegna")
                                                  dopoRifiuto = a1.Percorso
                                                  Clic(f, "cmdAutomatico")
                                                  Assert.Equal("A", a1.Percorso)
                                                  Assert.Equal("B", a2.Percorso)
                                                  Ctl(Of ListView)(f, "lvAtleti").Items(1).Selected = True
                                                  Ctl(Of ComboBox)(f, "cmbPercorso").SelectedItem = "A"
                                                  Clic(f, "cmdAssegna")
                                              End Sub))
        Assert.True(String.IsNullOrEmpty(dopoRifiuto))
        Assert.Equal("A", a2.Percorso)
        Assert.True(AssegnaPercorsi.Instance.ControlloPercorsi())
    End Sub

    <Fact>
    Public Sub AssegnaPercorsi_StaffettaTrail_VariantiDiverse_VariantiInsufficientiSegnalate()
        Dim squadre As New List(Of List(Of DatiAtleta))
        Dim messaggi As Integer
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti, TypeGara.Trail)
                        g.TrailMode = TrailMode.Relay
                        For Each c In {"H|P|a,b", "D|Q|a"}
                            Dim v = c.Split("|"c)
                            Dim per = Percorso(g, v(1))
                            per.PuntiTrail.Add(New DatiPuntoPercorsoTrail)
                            For Each codice In v(2).Split(","c)
                                per.PuntiTrail.Add(New DatiPuntoPercorsoTrail With {.Variante = True, .CodiceVariante = codice})
                            Next
                            Categoria(g, v(0), v(1)).Frazionisti = 2
                            Dim squadra As New List(Of DatiAtleta) From {Atleta(g, v(0) & "1", v(0)), Atleta(g, v(0) & "2", v(0))}
                            Dim sta As New DatiStaffetta(g) With {.Nome = v(0), .Pettorale = squadre.Count + 1}
                            sta.Atleti.AddRange(squadra.ConvertAll(Function(a) a.MyId))
                            g.AddStaffetta(sta)
                            squadre.Add(squadra)
                        Next
                        Dim prima = r.Messaggi.Count
                        Scegli(main, main.MnuPreGaraAssegnaPercorsi)
                        messaggi = r.Messaggi.Count - prima
                    End Sub,
                    Su(Of FrmAssegnaPercorsi)(Sub(f) Clic(f, "cmdAutomatico")))
        Assert.Equal(1, messaggi)
        Dim varianti = squadre(0).ConvertAll(Function(a) a.VarianteTrail)
        varianti.Sort()
        Assert.Equal(New String() {"a", "b"}, varianti.ToArray())
        Assert.True(squadre(1).TrueForAll(Function(a) String.IsNullOrEmpty(a.VarianteTrail)))
    End Sub

    <Fact>
    Public Sub OrdineGriglia_ScambioDiPartenza_SenzaAtletaRifiutato()
        Dim a1, a2 As DatiAtleta
        Dim messaggi As Integer
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.Griglie)
                        g.TipoGriglia = GrigliaType.Griglia
                        Categoria(g, "M21", "")
                        a1 = Atleta(g, "Primo", "M21")
                        a2 = Atleta(g, "Secondo", "M21")
                        a1.TempoPartenza = New TimeSpan(10, 0, 0)
                        a2.TempoPartenza = New TimeSpan(10, 1, 0)
                        Dim prima = r.Messaggi.Count
                        Scegli(main, main.MnuPreGaraOrdine)
                        messaggi = r.Messaggi.Count - prima
                    End Sub,
                    Su(Of FrmOrdineGriglia)(Sub(f)
                                                Ctl(Of ListBox)(f, "lstAtleti").SelectedIndex = -1
                                                Clic(f, "cmdGiu")
                                                Ctl(Of ListBox)(f, "lstAtleti").SelectedIndex = 0
                                                Clic(f, "cmdGiu")
                                            End Sub))
        Assert.Equal(1, messaggi)
        Assert.Equal(New TimeSpan(10, 1, 0), a1.TempoPartenza)
        Assert.Equal(New TimeSpan(10, 0, 0), a2.TempoPartenza)
    End Sub

    <Fact>
    Public Sub GriglieAvanzate_CategoriaSpostataInSu_OraDiPartenzaDelPercorsoResta()
        Dim orari As String = ""
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        Percorso(g, "A")
                        Dim m21 = Categoria(g, "M21", "A")
                        Dim w21 = Categoria(g, "W21", "A")
                        m21.Ora = 10 : m21.Intervallo = 2
                        w21.Ora = 10 : w21.Min = 4 : w21.Intervallo = 2
                        Atleta(g, "Primo", "M21")
                        Atleta(g, "Secondo", "M21")
                        Atleta(g, "Terza", "W21")
                        Using f As New FrmGriglie
                            f.ShowDialog()
                        End Using
                    End Sub,
                    Su(Of FrmGriglie)(Sub(f)
                                          Dim grid = Ctl(Of TabControl)(f, "Tabs").SelectedTab.Controls.OfType(Of SourceGrid.Grid)().First()
                                          grid.Selection.SelectRow(2, True)
                                          Clic(f, "cmdCategoriaSu")
                                          orari = String.Join("|", {1, 2}.Select(Function(i) $"{grid(i, 1).Value} {grid(i, 2).Value}:{grid(i, 3).Value}"))
                                      End Sub))
        ' The course still starts at 10:00, now with W21; M21 follows W21's one runner.
        Assert.Equal("W21 10:0|M21 10:2", orari)
    End Sub

    ''' <summary>
    ''' Ordine Percorsi: minutes chosen in place of odd/even and confirmed are what the grids
    ''' window then saves in the race.
    ''' </summary>
    <Fact>
    Public Sub GriglieOrdinePercorsi_MinutiScelti_SalvatiNellaGara()
        Dim g As DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        g.GrigliePercorsiPariDispari = True
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Using f As New FrmGriglie
                            f.ShowDialog()
                        End Using
                    End Sub,
                    Su(Of FrmGriglie)(Sub(f)
                                          Clic(f, "cmdOrdinePercorsi")
                                          Clic(f, "cmdAnnulla")
                                      End Sub),
                    Su(Of FrmPartenzaPercorsi)(Sub(f)
                                                   Ctl(Of NumericUpDown)(f, "UDIntervalloPercorsi").Value = 4
                                                   Clic(f, "cmdOk")
                                               End Sub))
        Assert.False(g.GrigliePercorsiPariDispari)
        Assert.Equal(4, g.GrigliePercorsiMinuti)
    End Sub

    <Fact>
    Public Sub SchemaGriglia_DuePartenzeNelloStessoMinuto_Segnalate()
        Dim schema As frmSchemaGriglia = Nothing
        RunUi(Sub()
                  Dim g = NuovaGara(TypeStatoGara.Griglie)
                  Percorso(g, "A")
                  Percorso(g, "B")
                  Categoria(g, "M21", "A")
                  Categoria(g, "W21", "B")
                  Atleta(g, "Primo", "M21").TempoPartenza = New TimeSpan(10, 0, 0)
                  Atleta(g, "Secondo", "M21").TempoPartenza = New TimeSpan(10, 0, 30)
                  Atleta(g, "Terza", "W21").TempoPartenza = New TimeSpan(10, 1, 0)
                  schema = New frmSchemaGriglia With {.ShowAtleti = True}
                  schema.Show()
                  Application.DoEvents()
                  Assert.Equal(3, schema.Grid.RowsCount)
                  Assert.Equal("10:00", schema.Grid(1, 0).Value)
                  Assert.Equal(Color.LightCoral, schema.Grid(1, 1).View.BackColor)
                  Assert.Equal("", schema.Grid(1, 2).Value)
                  Assert.NotEqual(Color.LightCoral, schema.Grid(2, 2).View.BackColor)
                  schema.Close()
              End Sub)
    End Sub

    <Fact>
    Public Sub ElencoSocieta_TrovaPoiSostituisci_CambiaLaPrimaRigaTrovata()
        Dim nomi As String = Nothing
        ConFinestra(Sub(main, r)
                        NuovaGara(TypeStatoGara.CategorieInserite)
                        Elenchi.Instance.Societa("ITA") = New Dictionary(Of Integer, ElencoSocieta) From {
                            {1, New ElencoSocieta With {.Codice = 1, .Nome = "Orient Club", .Nazione = "ITA"}},
                            {2, New ElencoSocieta With {.Codice = 2, .Nome = "Club Nord", .Nazione = "ITA"}}}
                        Scegli(main, main.MnuOpzioniSocieta)
                    End Sub,
                    Su(Of FrmElencoSocietaEx)(Sub(f)
                                                  Clic(f, "cmdSostituisci")
                                                  nomi = f.Griglia(1, 1).Value & "|" & f.Griglia(2, 1).Value
                                              End Sub),
                    Su(Of FrmTrovaSostituisci)(Sub(f)
                                                   Scrivi(f, "txtTrova", "Club")
                                                   Scrivi(f, "txtSostituisci", "Gruppo")
                                                   Clic(f, "cmdSuccessivo")
                                                   Clic(f, "CmdSostituisci")
                                               End Sub))
        ' Find next stops on row 1, the first match, so Replace changes that row.
        Assert.Equal("Orient Gruppo|Club Nord", nomi)
    End Sub

End Class
