Imports System.IO
Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers
Imports Xunit

''' <summary>
''' The controls of Options → Settings, of the entries screen and of the athlete form, used from
''' the main window's menus on a race built through the engine.
''' </summary>
Public Class HandlersTests

    ''' <summary>
    ''' A race with a file, so that closing the entries screen saves it (automatic saving).
    ''' </summary>
    Private Shared Function GaraConFile() As DatiGara
        Dim g = FormsAComune.NuovaGara(TypeStatoGara.AtletiInseriti)
        Percorso(g, "A")
        Categoria(g, "M21", "A")
        Return g
    End Function

    Private Shared Sub Seleziona(f As frmAtleti, a As DatiAtleta)
        Dim lista = CType(f.GridAtleti.DataSource, IList)
        f.GridAtleti.Selection.FocusRow(lista.IndexOf(a) + 1)
    End Sub

    ''' <summary>
    ''' Surnames shown by the filtered grid, or Nothing while the full list is shown.
    ''' </summary>
    Private Shared Function Filtrati(f As frmAtleti) As String
        If Not f.GridFiltro.Visible Then Return Nothing
        Return String.Join(",", CType(f.GridFiltro.DataSource, IList).Cast(Of DatiAtleta).Select(Function(a) a.Cognome).OrderBy(Function(s) s))
    End Function

    <Fact>
    Public Sub Impostazioni_OkSalvaNelFileDelleOpzioni()
        Dim opz = MyEngine.Instance.Opzioni
        Dim riavvia, portaAbilitata, bolloDisabilitato As Boolean
        ConFinestra(Sub(main, r)
                        Scegli(main, main.mnuOpzioniImpostazioni)
                        opz.PosizioniPodio = 1
                        opz.WebServerPort = 1
                        MyEngine.Instance.ApriOpzioni()
                    End Sub,
                    Su(Of FrmImpostazioni)(Sub(f)
                                               Ctl(Of TabControl)(f, "TabControl1").SelectedTab = Ctl(Of TabPage)(f, "TabRete")
                                               Ctl(Of CheckBox)(f, "chkAbilitaWebServer").Checked = True
                                               portaAbilitata = Ctl(Of TextBox)(f, "txtPortaWebServer").Enabled
                                               riavvia = Ctl(Of Label)(f, "lblRiavvia").Visible
                                               Ctl(Of CheckBox)(f, "chkAbilitaWebServer").Checked = False
                                               Scrivi(f, "txtPortaWebServer", "9090")
                                               Ctl(Of NumericUpDown)(f, "udPodio").Value = 7
                                               Ctl(Of ComboBox)(f, "cmbStampaAnno").SelectedItem = TypeStampaAnno.Eta
                                               Ctl(Of RadioButton)(f, "OptBackup5").Checked = True
                                               Scrivi(f, "TxtPercorso", "/dati/crono.oc2")
                                               Ctl(Of CheckBox)(f, "chkEsenteDaBollo").Checked = False
                                               Ctl(Of CheckBox)(f, "chkStampaMarcaDaBollo").Checked = True
                                               Ctl(Of CheckBox)(f, "chkEsenteDaBollo").Checked = True
                                               bolloDisabilitato = Not Ctl(Of CheckBox)(f, "chkStampaMarcaDaBollo").Checked AndAlso Not Ctl(Of GroupBox)(f, "GroupBox1").Enabled
                                               Clic(f, "CmdOk")
                                           End Sub))
        Assert.True(portaAbilitata)
        Assert.True(riavvia)
        Assert.True(bolloDisabilitato)
        ' Read back from the options file over the values changed in memory.
        Assert.Equal(7, opz.PosizioniPodio)
        Assert.Equal(9090, opz.WebServerPort)
        Assert.False(opz.EnableWebServer)
        Assert.Equal(TypeStampaAnno.Eta, opz.StampaAnnoMode)
        Assert.Equal(5, opz.LivelliBackup)
        Assert.Equal("/dati/crono.oc2", opz.PercorsoCrono)
        Assert.False(opz.StampaMarcaDaBollo)
    End Sub

    <Fact>
    Public Sub Impostazioni_AnnullaNonSalva_PortaNonNumericaOFuoriIntervalloRifiutata()
        Dim opz = MyEngine.Instance.Opzioni
        Dim decimi As Boolean, porta As Integer
        Dim dopoLettere As String = Nothing, dopoUscita As String = Nothing
        Dim messaggi As Integer
        ConFinestra(Sub(main, r)
                        decimi = opz.StampaDecimi
                        porta = opz.WebServerPort
                        Dim prima = r.Messaggi.Count
                        Scegli(main, main.mnuOpzioniImpostazioni)
                        messaggi = r.Messaggi.Count - prima
                    End Sub,
                    Su(Of FrmImpostazioni)(Sub(f)
                                               Ctl(Of TabControl)(f, "TabControl1").SelectedTab = Ctl(Of TabPage)(f, "TabRete")
                                               Ctl(Of CheckBox)(f, "chkAbilitaWebServer").Checked = True
                                               Dim txt = Ctl(Of TextBox)(f, "txtPortaWebServer")
                                               txt.Text = "80a"
                                               dopoLettere = txt.Text
                                               txt.Text = "70000"
                                               txt.Focus()
                                               Ctl(Of CheckBox)(f, "chkAbilitaWebServer").Focus()
                                               dopoUscita = txt.Text
                                               Ctl(Of CheckBox)(f, "chkStampaDecimi").Checked = Not decimi
                                               Clic(f, "CmdAnnulla")
                                           End Sub))
        Assert.Equal("", dopoLettere)
        Assert.Equal(porta.ToString(), dopoUscita)
        Assert.Equal(2, messaggi)
        Assert.Equal(decimi, opz.StampaDecimi)
        Assert.False(opz.EnableWebServer)
        Assert.Equal(porta, opz.WebServerPort)
    End Sub

    ''' <summary>
    ''' Options → Lingua lists the installed languages with their flags; the one chosen is saved in
    ''' the language configuration, with the note that it takes effect at the next start.
    ''' </summary>
    <Fact>
    Public Sub Lingua_SceltaSalvataNellaConfigurazione()
        Dim config = Langs.LangConfig.Instance
        Dim salvata As New Langs.LangFile
        Dim autore As String = Nothing
        Dim messaggi As New List(Of String)
        ConFinestra(Sub(main, r)
                        config.Update()
                        config.CurrentConfiguration.Langs.Add(New Langs.LangData With {.Type = "program", .Code = "GB", .Desc = "English", .File = "", .Version = "1.0.0.0", .Author = "Smith"})
                        config.CurrentConfiguration.PrintLangs.Add(New Langs.LangData With {.Type = "print", .Code = "GB", .Desc = "English", .File = "", .Version = "1.0.0.0", .Author = ""})
                        Try
                            Scegli(main, main.mnuOpzioniLingua)
                            salvata.CaricaFile(config.ConfigurationFile)
                            messaggi.AddRange(r.Messaggi)
                        Finally
                            File.Delete(config.ConfigurationFile)
                            config.Load()
                            CaricaDizionari()
                        End Try
                    End Sub,
                    Su(Of FrmLingua)(Sub(f)
                                         For Each nome In {"cmbProgram", "cmbStampe"}
                                             Dim cmb = Ctl(Of Evnovo.Windows.ImagedComboBox)(f, nome)
                                             cmb.SelectedItem = cmb.Items.Cast(Of Evnovo.Windows.ComboBoxItem).First(Function(i) CType(i.Value, Langs.LangData).Code = "GB")
                                         Next
                                         autore = Ctl(Of Label)(f, "lblAuthorProgram").Text
                                         Clic(f, "cmdOk")
                                     End Sub))
        Assert.Contains("Smith", autore)
        Assert.Equal("GB", salvata.Program)
        Assert.Equal("GB", salvata.Print)
        Assert.Contains(messaggi, Function(m) m.Contains("riaprire il programma"))
    End Sub

    <Fact>
    Public Sub Concorrenti_AggiungiNuovo_EntraNellaGaraSalvata()
        Dim g As DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        g = GaraConFile()
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f) Clic(f, "cmdAggiungi")),
                    Su(Of frmModificaAtleti)(Sub(f)
                                                 Scrivi(f, "txtCognome", "Verdi")
                                                 Scrivi(f, "TxtNome", "Anna")
                                                 Scrivi(f, "TxtCodiceSocieta", "7")
                                                 Scrivi(f, "TxtSocieta", "Club 7")
                                                 Ctl(Of ComboBox)(f, "CmbCategoria").SelectedIndex = 0
                                                 Clic(f, "CmdSalva")
                                             End Sub))
        Dim a = g.Atleti.Values.Single()
        Assert.Equal("Verdi", a.Cognome)
        Assert.Equal("M21", a.Categoria)
        Assert.Equal(1, a.Pettorale)
        Assert.True(File.Exists(MyEngine.Instance.PercorsoFile))
    End Sub

    <Fact>
    Public Sub Concorrenti_Apri_ModificaLAtletaSelezionato()
        Dim rossi As DatiAtleta = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = GaraConFile()
                        Atleta(g, "Bianchi", "M21")
                        rossi = Atleta(g, "Rossi", "M21")
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f)
                                         Seleziona(f, rossi)
                                         f.ApriToolStripMenuItem.PerformClick()
                                     End Sub),
                    Su(Of frmModificaAtleti)(Sub(f)
                                                 Scrivi(f, "TxtNome", "Giulia")
                                                 Clic(f, "CmdSalva")
                                             End Sub))
        Assert.Equal("Giulia", rossi.Nome)
    End Sub

    <Fact>
    Public Sub Concorrenti_Elimina_SoloDopoConferma()
        Dim g As DatiGara = Nothing
        Dim rossi As DatiAtleta = Nothing
        Dim dopoNo As Integer
        Dim risp As Risponditore = Nothing
        ConFinestra(Sub(main, r)
                        g = GaraConFile()
                        Atleta(g, "Bianchi", "M21")
                        rossi = Atleta(g, "Rossi", "M21")
                        risp = r
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f)
                                         Seleziona(f, rossi)
                                         Clic(f, "cmdCancella")
                                         dopoNo = CType(f.GridAtleti.DataSource, IList).Count
                                         risp.Risposta = DialogResult.Yes
                                         Clic(f, "cmdCancella")
                                     End Sub))
        Assert.Equal(2, dopoNo)
        Assert.Equal("Bianchi", g.Atleti.Values.Single().Cognome)
    End Sub

    <Fact>
    Public Sub Concorrenti_Vacante_NellaCategoriaScelta()
        Dim g As DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        g = GaraConFile()
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f) Clic(f, "cmdVacante")),
                    Su(Of FrmSelCategorie)(Sub(f)
                                               Ctl(Of ComboBox)(f, "CmbCategoria").SelectedIndex = 0
                                               Clic(f, "CmdOk")
                                           End Sub))
        Dim a = g.Atleti.Values.Single()
        Assert.Equal("M21", a.Categoria)
        Assert.Equal(LM.T("Senza Società"), a.Societa)
        Assert.True(a.Vacante)
        Assert.Equal("{Libero}", a.Cognome)
    End Sub

    <Fact>
    Public Sub Concorrenti_ControlliEFiltri_MostranoGliAtletiCheLiToccano()
        Dim trovati As New Dictionary(Of String, String)
        Dim tornaAllElenco As Boolean = True
        ConFinestra(Sub(main, r)
                        Dim g = GaraConFile()
                        Dim b = Percorso(g, "B")
                        b.NumeroPunti = 1
                        b.SequenzaPunti(0) = 31
                        Dim a = g.GetPercorso("A")
                        a.NumeroPunti = 1
                        a.SequenzaPunti(0) = 31
                        g.GetCategoria("M21").Intervallo = 2
                        Categoria(g, "W21", "B")
                        Categoria(g, "M35", "Z")
                        Dim dati = {"Rossi|M21|1|7|10:00|T1|0", "Bianchi|M21|1|7|10:02|T2|0", "Verdi|W21|3|8|10:00||555", "Neri|M35|4|9|0:00|T4|0",
                                    "Gialli|XX|5|10|10:30|T5|555", "Bianco|W21|6|11|10:40|T2|0", "{Libero}|M21|0|0|10:10||0"}
                        For Each d In dati
                            Dim v = d.Split("|"c)
                            Dim at = Atleta(g, v(0), v(1), CInt(v(3)))
                            at.Pettorale = CInt(v(2))
                            at.TempoPartenza = TimeSpan.Parse(v(4))
                            at.Tessera = v(5)
                            at.CalleRo = CInt(v(6))
                            at.Vacante = v(0) = "{Libero}"
                        Next
                        If Not Elenchi.Instance.Societa.ContainsKey("ITA") Then Elenchi.Instance.Societa("ITA") = New Dictionary(Of Integer, ElencoSocieta)
                        Elenchi.Instance.Societa("ITA")(7) = New ElencoSocieta With {.Codice = 7, .Nome = "Club 7", .Nazione = "ITA"}
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f)
                                         For Each voce In {f.PettoraliToolStripMenuItem, f.PercorsiToolStripMenuItem, f.TempoPartenzaToolStripMenuItem, f.mnuControlloCalleRo,
                                                           f.CategorieToolStripMenuItem, f.AtletiStessaSocietàToolStripMenuItem, f.AtletiGiàIscrittiToolStripMenuItem,
                                                           f.PrimoPuntoToolStripMenuItem, f.mnuTessereMancanti, f.SpaziLiberiToolStripMenuItem,
                                                           f.CategoriaToolStripMenuItem, f.SocietàToolStripMenuItem}
                                             voce.PerformClick()
                                             trovati(voce.Name) = Filtrati(f)
                                             Clic(f, "cmdFiltro")
                                             tornaAllElenco = tornaAllElenco AndAlso f.GridAtleti.Visible AndAlso Not f.cmdFiltro.Visible
                                         Next
                                     End Sub),
                    Su(Of FrmSelCategorie)(Sub(f)
                                               Dim cmb = Ctl(Of ComboBox)(f, "CmbCategoria")
                                               cmb.SelectedItem = cmb.Items.Cast(Of DatiCategoria).First(Function(c) c.Nome = "W21")
                                               Clic(f, "CmdOk")
                                           End Sub),
                    Su(Of FrmSelezionaSocieta)(Sub(f)
                                                   Dim elenco = Ctl(Of ComboBox)(f, "cmbElenco")
                                                   elenco.SelectedItem = elenco.Items.Cast(Of ElencoNazione).First(Function(n) n.Codice = "ITA")
                                                   Dim lst = Ctl(Of ListBox)(f, "listSocieta")
                                                   lst.SelectedItem = lst.Items.Cast(Of ElencoSocieta).First(Function(s) s.Codice = 7)
                                                   Clic(f, "cmdOk")
                                               End Sub))
        Assert.Equal("Bianchi,Rossi", trovati("PettoraliToolStripMenuItem"))
        Assert.Equal("Gialli,Neri", trovati("PercorsiToolStripMenuItem"))
        Assert.Equal("Neri", trovati("TempoPartenzaToolStripMenuItem"))
        Assert.Equal("Gialli", trovati("CategorieToolStripMenuItem"))
        Assert.Equal("Bianchi,Rossi", trovati("AtletiStessaSocietàToolStripMenuItem"))
        Assert.Equal("Gialli,Verdi", trovati("mnuControlloCalleRo"))
        Assert.Equal("Bianchi,Bianco,Gialli,Verdi", trovati("AtletiGiàIscrittiToolStripMenuItem"))
        Assert.Equal("Rossi,Verdi", trovati("PrimoPuntoToolStripMenuItem"))
        Assert.Equal("Verdi", trovati("mnuTessereMancanti"))
        Assert.Equal("{Libero}", trovati("SpaziLiberiToolStripMenuItem"))
        Assert.Equal("Bianco,Verdi", trovati("CategoriaToolStripMenuItem"))
        Assert.Equal("Bianchi,Rossi", trovati("SocietàToolStripMenuItem"))
        Assert.True(tornaAllElenco)
    End Sub

    <Fact>
    Public Sub SchedaAtleta_CardDallElenco_SocietaAggiuntaAllElenco()
        Dim g As DatiGara = Nothing
        Dim cognome As String = Nothing
        ConFinestra(Sub(main, r)
                        g = GaraConFile()
                        If Not Elenchi.Instance.Atleti.ContainsKey("ITA") Then Elenchi.Instance.Atleti("ITA") = New Dictionary(Of String, ElencoAtleta)
                        Elenchi.Instance.Atleti("ITA")("TB1") = New ElencoAtleta With {.Tessera = "TB1", .Cognome = "Blu", .Nome = "Marco", .CalleRo = 987654, .CodiceSocieta = 4321, .Data = New Date(1990, 5, 1)}
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f) Clic(f, "cmdAggiungi")),
                    Su(Of frmModificaAtleti)(Sub(f)
                                                 Dim card = Ctl(Of TextBox)(f, "TxtCard")
                                                 card.Text = "987654"
                                                 card.Focus()
                                                 Ctl(Of TextBox)(f, "TxtNome").Focus()
                                                 cognome = Ctl(Of TextBox)(f, "txtCognome").Text
                                                 Scrivi(f, "TxtSocieta", "Orient Blu")
                                                 Clic(f, "cmdAggiungiSocieta")
                                                 Ctl(Of ComboBox)(f, "CmbCategoria").SelectedIndex = 0
                                                 Clic(f, "CmdSalva")
                                             End Sub))
        Assert.Equal("Blu", cognome)
        Dim a = g.Atleti.Values.Single()
        Assert.Equal("TB1", a.Tessera)
        Assert.Equal(987654, a.CalleRo)
        Assert.Equal("Orient Blu", New Elenchi().GetSocieta("ITA")(4321).Nome)
    End Sub

    ''' <summary>
    ''' Once the grids are made, the athlete form shows the start time in its time field; a time
    ''' typed there, to the tenth, is the athlete's start time when saved.
    ''' </summary>
    <Fact>
    Public Sub SchedaAtleta_OraDiPartenzaScrittaSalvata()
        Dim rossi As DatiAtleta = Nothing
        Dim mostrata As String = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = GaraConFile()
                        g.StatoGara = TypeStatoGara.Griglie
                        rossi = Atleta(g, "Rossi", "M21")
                        rossi.TempoPartenza = New TimeSpan(10, 0, 0)
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f)
                                         Seleziona(f, rossi)
                                         Clic(f, "cmdApri")
                                     End Sub),
                    Su(Of frmModificaAtleti)(Sub(f)
                                                 Dim campo = Ctl(Of Evnovo.Windows.TimePicker)(f, "TempoPartenzaDecimi").Controls(0)
                                                 mostrata = campo.Text
                                                 campo.Text = "10:31:15.4"
                                                 Clic(f, "CmdSalva")
                                             End Sub))
        Assert.Equal("10:00:00.0", mostrata)
        Assert.Equal(New TimeSpan(0, 10, 31, 15, 400), rossi.TempoPartenza)
    End Sub

    ''' <summary>
    ''' An athlete already entered on a course that has reached its limit counts once when saved
    ''' again: no limit question, and the change is kept.
    ''' </summary>
    <Fact>
    Public Sub SchedaAtleta_PercorsoAlLimite_ModificaSalvata()
        Dim rossi As DatiAtleta = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = GaraConFile()
                        g.GetPercorso("A").MaxIscrizioni = 1
                        rossi = Atleta(g, "Rossi", "M21")
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f)
                                         Seleziona(f, rossi)
                                         Clic(f, "cmdApri")
                                     End Sub),
                    Su(Of frmModificaAtleti)(Sub(f)
                                                 Scrivi(f, "TxtNome", "Giulia")
                                                 Clic(f, "CmdSalva")
                                             End Sub))
        Assert.Equal("Giulia", rossi.Nome)
    End Sub

    <Fact>
    Public Sub SchedaAtleta_CategoriaMultidaysSbloccataEBloccata()
        Dim stati As New List(Of Boolean)
        Dim md As DatiAtletaMD = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = GaraConFile()
                        md = New DatiAtletaMD(New DatiAtleta With {.Cognome = "Rossi", .Nome = "Anna", .Categoria = "M21"})
                        g.AddAtleta(md)
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f)
                                         Seleziona(f, md)
                                         Clic(f, "cmdApri")
                                     End Sub),
                    Su(Of frmModificaAtleti)(Sub(f)
                                                 Dim cat = Ctl(Of ComboBox)(f, "CmbCategoria")
                                                 stati.Add(cat.Enabled)
                                                 Clic(f, "cmdAbilitaCategoria")
                                                 stati.Add(cat.Enabled)
                                                 stati.Add(Ctl(Of Button)(f, "cmdAbilitaCategoria").Visible)
                                                 Clic(f, "cmdDisabilitaCategoria")
                                                 stati.Add(cat.Enabled)
                                                 stati.Add(Ctl(Of Button)(f, "cmdAbilitaCategoria").Visible)
                                             End Sub))
        Assert.Equal({False, True, False, False, True}, stati.ToArray())
    End Sub

    ''' <summary>
    ''' Limiti Categoria: entries outside their category's age range, sex or competitive limit;
    ''' Max Iscrizioni: entries of a category over its maximum; Controlla Tutto: what any check
    ''' finds, in one summary; the MVP filter: entries with an MVP card (none is known).
    ''' </summary>
    <Fact>
    Public Sub Concorrenti_LimitiMaxIscrizioniControllaTuttoEMVP()
        Dim trovati As New Dictionary(Of String, String)
        Dim messaggi As Integer
        ConFinestra(Sub(main, r)
                        Dim g = GaraConFile()
                        Percorso(g, "B")
                        Dim m21 = g.GetCategoria("M21")
                        m21.EtaMin = 21 : m21.EtaMax = 34 : m21.MaxIscrizioni = 2
                        Categoria(g, "W21", "B").Sesso = "F"
                        Dim n = 0
                        For Each d In {"Rossi|M21|40|U", "Bianchi|M21|26|U", "Verdi|M21|26|U", "Neri|W21|26|F", "Gialli|W21|26|M"}
                            Dim v = d.Split("|"c)
                            Dim at = Atleta(g, v(0), v(1), 20 + n)
                            at.Data = New Date(Date.Now.Year - CInt(v(2)), 5, 1)
                            at.Sesso = [Enum].Parse(GetType(TypeSesso), v(3))
                            at.TempoPartenza = TimeSpan.FromMinutes(600 + 10 * n)
                            n += 1
                        Next
                        Dim prima = r.Messaggi.Count
                        Scegli(main, main.MnuIscrizioni)
                        messaggi = r.Messaggi.Count - prima
                    End Sub,
                    Su(Of frmAtleti)(Sub(f)
                                         For Each voce In {f.LimitiCategoriaToolStripMenuItem, f.MaxIscrizioniToolStripMenuItem, f.MVPToolStripMenuItem, f.ControllaTuttoToolStripMenuItem}
                                             voce.PerformClick()
                                             trovati(voce.Name) = Filtrati(f)
                                             Clic(f, "cmdFiltro")
                                         Next
                                     End Sub))
        Assert.Equal("Gialli,Rossi", trovati("LimitiCategoriaToolStripMenuItem"))
        Assert.Equal("Bianchi,Rossi,Verdi", trovati("MaxIscrizioniToolStripMenuItem"))
        Assert.Equal("", trovati("MVPToolStripMenuItem"))
        Assert.Equal("Bianchi,Gialli,Rossi,Verdi", trovati("ControllaTuttoToolStripMenuItem"))
        ' One box for each of the three checks, the summary included.
        Assert.Equal(3, messaggi)
    End Sub

    ''' <summary>
    ''' In a stage of a multi-day event, Multidays moves the selected single entry, then all the
    ''' others, into the main race: each is a main-race athlete entered in the stage, and a stage
    ''' record here; the stage stays the race worked on.
    ''' </summary>
    <Fact>
    Public Sub Concorrenti_MultidaysSpostaNellaGaraPrincipale()
        Dim p As DatiProgetto = Nothing
        Dim tappa As DatiGara = Nothing
        Dim rossi As DatiAtleta = Nothing
        Dim dopoUno As String = Nothing
        ConFinestra(Sub(main, r)
                        p = New DatiProgetto(TypeProgetto.MultiDays)
                        MyEngine.Instance.NuovoProgetto(p)
                        p.FileCorrente = Path.Combine(StartEnv.Root, Guid.NewGuid().ToString("N") & ".og4")
                        p.GaraMain = p.CreaGaraMain()
                        p.Gara = p.GaraMain
                        Percorso(p.GaraMain, "A")
                        Categoria(p.GaraMain, "M21", "A")
                        Dim h = p.CreaNuovaGaraHeader()
                        p.Gare.Add(h)
                        tappa = p.CreaNuovaGara(h)
                        p.CopiaDatiGara(tappa, p.GaraMain)
                        p.Gara = tappa
                        tappa.StatoGara = TypeStatoGara.AtletiInseriti
                        rossi = Atleta(tappa, "Rossi", "M21")
                        Atleta(tappa, "Bianchi", "M21")
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of frmAtleti)(Sub(f)
                                         Seleziona(f, rossi)
                                         f.mnuMDSpostaAtleta.PerformClick()
                                         dopoUno = String.Join(",", p.GaraMain.Atleti.Values.Select(Function(a) a.Cognome))
                                         f.mnuSpostaTutti.PerformClick()
                                     End Sub))
        Assert.Equal("Rossi", dopoUno)
        Assert.Equal({"Bianchi", "Rossi"}, p.GaraMain.Atleti.Values.Select(Function(a) a.Cognome).OrderBy(Function(c) c).ToArray())
        Assert.All(p.GaraMain.Atleti.Values, Sub(a) Assert.Contains(tappa.IdGara, a.Iscrizioni))
        Assert.All(tappa.Atleti.Values, Sub(a) Assert.True(a.AtletaMD))
        Assert.Same(tappa, MyEngine.Instance.Gara)
    End Sub

End Class
