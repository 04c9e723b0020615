Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml
Imports ExcelLibrary.BinaryFileFormat
Imports ExcelLibrary.CompoundDocumentFormat
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The windows of the Import and Export menus, each opened by its own menu item on a race built
''' through the engine, with files the tests write.
''' </summary>
Public Class FormsBTests

    ''' <summary>
    ''' Like Su, for every window of type T the test opens, each one once.
    ''' </summary>
    Private Shared Function Ogni(Of T As Form)(passi As Action(Of T)) As Func(Of Form, Boolean)
        Dim fatti As New List(Of Form)
        Return Function(f As Form)
                   If TypeOf f IsNot T Then Return False
                   If Not fatti.Contains(f) Then
                       fatti.Add(f)
                       f.BeginInvoke(New MethodInvoker(Sub()
                                                           Try
                                                               passi(DirectCast(f, T))
                                                           Catch ex As Exception
                                                               Errori.Add(ex)
                                                           End Try
                                                           If f.Visible Then f.Close()
                                                       End Sub))
                   End If
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Keeps the text of the log window and of the program's error box, and closes them.
    ''' </summary>
    Private Shared Function Registra(testi As List(Of String)) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim testo As String = Nothing
                   If TypeOf f Is FrmLog Then testo = DirectCast(f, FrmLog).txtLog.Text
                   If f.GetType().Name = "MsgBoxExDialog" Then
                       Dim campo = Function(n As String) CStr(f.GetType().GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                       testo = campo("m_SuppliedCaption") & ": " & campo("m_SuppliedMessage")
                   End If
                   If testo Is Nothing Then Return False
                   testi.Add(testo)
                   f.Close()
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' The race stays unsaved: no automatic save (and its Save As window) after each import.
    ''' </summary>
    Private Shared Sub Manuale()
        MyEngine.Instance.Opzioni.SalvataggioAutomatico = False
    End Sub

    Private Shared Function EntryList(file As String, ParamArray persone As String()()) As String
        Dim sb As New Text.StringBuilder("<EntryList xmlns=""http://www.orienteering.org/datastandard/3.0"" iofVersion=""3.0"">")
        For Each p In persone
            sb.AppendFormat("<PersonEntry><Person sex=""{0}""><Id>{1}</Id><Name><Family>{2}</Family><Given>{3}</Given></Name></Person>" &
                            "<Organisation><Id>12</Id><Name>Club Dodici</Name><Country code=""ITA""/></Organisation>" &
                            "<ControlCard punchingSystem=""SI"">{4}</ControlCard><Class><Id>{5}</Id><Name>{5}</Name></Class></PersonEntry>", p)
        Next
        IO.File.WriteAllText(file, sb.Append("</EntryList>").ToString())
        Return file
    End Function

    <Fact>
    Public Sub IscrizioniIOF30_ImportateNellaGara()
        Dim g As DatiGara = Nothing
        Dim file = EntryList(Path.Combine(StartEnv.Root, "entries.xml"), {"F", "T100", "Bianchi", "Lia", "123456", "W21"}, {"M", "T200", "Neri", "Ugo", "654321", "M21"})
        ConFinestra(Sub(main, r)
                        Manuale()
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Scegli(main, main.MnuImportaIOF30Iscrizioni)
                        Assert.Contains(r.Messaggi, Function(m) m.Contains("2"))
                    End Sub,
                    Su(Of FrmIscrizioniIOF)(Sub(f) Clic(f, "cmdImporta")),
                    Function(f) SceltaFile(f, file))
        Assert.Equal(2, g.Atleti.Count)
        Dim lia = g.GetAtletaFromTessera("T100")
        Assert.Equal("Bianchi", lia.Cognome)
        Assert.Equal(TypeSesso.F, lia.Sesso)
        Assert.Equal(123456, lia.CalleRo)
        Assert.Equal("Club Dodici", lia.Societa)
        Assert.Equal(12, lia.CodiceSocieta)
        Assert.True(lia.ImportIOF)
        ' The class the race lacked is made, on the race's course.
        Assert.Equal("A", g.GetCategoria("W21").Percorso)
        Assert.Equal(TypeStatoGara.AtletiInseriti, g.StatoGara)
    End Sub

    <Fact>
    Public Sub IscrizioniIOF30_ReimportSostituisceGliImportati_CategoriaMancanteEFileNonEntryListRifiutati()
        Dim g As DatiGara = Nothing
        Dim testi As New List(Of String)
        Dim file = EntryList(Path.Combine(StartEnv.Root, "entries2.xml"), {"F", "T1", "Bianchi", "Lia", "1", "W21"}, {"M", "T2", "Neri", "Ugo", "2", "M21"})
        Dim startList = Path.Combine(StartEnv.Root, "startlist.xml")
        IO.File.WriteAllText(startList, "<StartList xmlns=""http://www.orienteering.org/datastandard/3.0"" iofVersion=""3.0""/>")
        Dim scelta = file
        Dim passo = 0
        ConFinestra(Sub(main, r)
                        Manuale()
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Atleta(g, "Rossi", "M21")
                        For passo = 1 To 3
                            If passo = 3 Then scelta = startList
                            Scegli(main, main.MnuImportaIOF30Iscrizioni)
                        Next
                    End Sub,
                    Ogni(Of FrmIscrizioniIOF)(Sub(f)
                                                  ' No run makes a class the race lacks; the second
                                                  ' clears the earlier import first.
                                                  f.chkCancella.Checked = (passo = 2)
                                                  f.chkCreaCategorie.Checked = False
                                                  Clic(f, "cmdImporta")
                                              End Sub),
                    Function(f) SceltaFile(f, scelta),
                    Registra(testi))
        ' Rossi, entered by hand, stays; Neri is in once; Lia's class W21 is missing.
        Assert.Equal(2, g.Atleti.Count)
        Assert.NotNull(g.GetAtletaFromTessera("T2"))
        Assert.Null(g.GetCategoria("W21"))
        Assert.Contains(testi, Function(t) t.Contains("Categoria Mancante 'W21'"))
        Assert.Contains(testi, Function(t) t.Contains("EntryList"))
    End Sub

    <Fact>
    Public Sub GrigliaIOF30_CategoriaMancante_ConcorrenteNonAggiunto()
        Dim g As DatiGara = Nothing
        Dim testi As New List(Of String)
        Dim persona = "<ClassStart><Class><Id>{0}</Id><Name>{0}</Name></Class><PersonStart><Person><Id>{1}</Id><Name><Family>{1}</Family><Given>Ugo</Given></Name></Person>" &
                      "<Organisation><Id>12</Id><Name>Club Dodici</Name><Country code=""ITA""/></Organisation><Start><StartTime>2026-06-01T10:05:00+02:00</StartTime></Start></PersonStart></ClassStart>"
        Dim file = Path.Combine(StartEnv.Root, "griglia.xml")
        IO.File.WriteAllText(file, "<StartList xmlns=""http://www.orienteering.org/datastandard/3.0"" iofVersion=""3.0"">" &
                             String.Format(persona, "M21", "Neri") & String.Format(persona, "H99", "Rossi") & "</StartList>")
        ConFinestra(Sub(main, r)
                        Manuale()
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Scegli(main, main.mnuImportaIofGrigliaDiPartenza)
                    End Sub,
                    Su(Of FrmImportaStartListIOF)(Sub(f)
                                                      Ctl(Of CheckBox)(f, "chkCreaCategorie").Checked = False
                                                      Clic(f, "cmdImporta")
                                                  End Sub),
                    Function(f) SceltaFile(f, file),
                    Registra(testi))
        Assert.Equal("Neri", Assert.Single(g.Atleti.Values).Cognome)
        Assert.Contains(testi, Function(t) t.Contains("Categoria Mancante 'H99'"))
    End Sub

    <Fact>
    Public Sub IscrizioniEGrigliaIOF30_SocietaSenzaCountry_RicaricaNomeSocietaDallElencoITA()
        Dim g As DatiGara = Nothing
        Dim testi As New List(Of String)
        Dim entries = EntryList(Path.Combine(StartEnv.Root, "entries-nocountry.xml"), {"F", "T100", "Bianchi", "Lia", "123456", "M21"})
        IO.File.WriteAllText(entries, IO.File.ReadAllText(entries).Replace("<Id>12</Id>", "<Id>77</Id>").Replace("<Country code=""ITA""/>", ""))
        Dim griglia = Path.Combine(StartEnv.Root, "griglia-nocountry.xml")
        IO.File.WriteAllText(griglia, "<StartList xmlns=""http://www.orienteering.org/datastandard/3.0"" iofVersion=""3.0""><ClassStart><Class><Id>M21</Id><Name>M21</Name></Class>" &
                             "<PersonStart><Person><Id>T300</Id><Name><Family>Neri</Family><Given>Ugo</Given></Name></Person><Organisation><Id>77</Id><Name>Club</Name></Organisation>" &
                             "<Start><StartTime>2026-06-01T10:05:00+02:00</StartTime></Start></PersonStart></ClassStart></StartList>")
        Dim scelta = entries
        ConFinestra(Sub(main, r)
                        Manuale()
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Dim ita = Obterex.Engine.Managers.Elenchi.Instance.Societa
                        If Not ita.ContainsKey("ITA") Then ita("ITA") = New Dictionary(Of Integer, ElencoSocieta)
                        ita("ITA")(77) = New ElencoSocieta With {.Codice = 77, .Nome = "Club 77 Elenco", .Nazione = "ITA"}
                        Scegli(main, main.MnuImportaIOF30Iscrizioni)
                        scelta = griglia
                        Scegli(main, main.mnuImportaIofGrigliaDiPartenza)
                        Scegli(main, main.MnuIscrizioni)
                    End Sub,
                    Su(Of FrmIscrizioniIOF)(Sub(f) Clic(f, "cmdImporta")),
                    Su(Of FrmImportaStartListIOF)(Sub(f) Clic(f, "cmdImporta")),
                    Su(Of frmAtleti)(Sub(f) f.mnuRicaricaNomeSocieta.PerformClick()),
                    Function(f) SceltaFile(f, scelta),
                    Registra(testi))
        ' A club without a country is filed under ITA, as a saved race reads it back.
        Assert.Equal({"Club 77 Elenco", "Club 77 Elenco"}, g.Atleti.Values.Select(Function(a) a.Societa))
    End Sub

    <Fact>
    Public Sub IscrizioniOOL_GiornataScelta_RispostaDiErroreRifiutata()
        Dim g As DatiGara = Nothing
        Dim file = Path.Combine(StartEnv.Root, "ool.xml")
        IO.File.WriteAllText(file, "<document><version>1</version><competitionData><id>5</id><name>Gara OOL</name><numberOfStages>2</numberOfStages></competitionData>" &
            "<classes><class><id>1</id><name>M21</name></class></classes>" &
            "<countries><country><id>7</id><countryName>Italia</countryName><countryShortName>ITA</countryShortName></country></countries>" &
            "<clubs><club><id>15000</id><longName>OK Club</longName><shortName>OKC</shortName><countryId>7</countryId></club></clubs><entries>" &
            "<entry><entryId>1</entryId><firstName>Anna</firstName><lastName>Rossi</lastName><yearOfBirth>1990</yearOfBirth><classId>1</classId><clubId>15000</clubId><chipNumber>123456</chipNumber><day1>1</day1><day2>0</day2></entry>" &
            "<entry><entryId>2</entryId><firstName>Ugo</firstName><lastName>Neri</lastName><yearOfBirth>1980</yearOfBirth><classId>1</classId><clubId>15000</clubId><day1>0</day1><day2>1</day2></entry>" &
            "</entries></document>")
        Dim errore = Path.Combine(StartEnv.Root, "ool-errore.xml")
        IO.File.WriteAllText(errore, "<document><error><message>Password errata</message></error></document>")
        Dim scelta = file
        ConFinestra(Sub(main, r)
                        Manuale()
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        ' The multi-day menu's item, which the licence leaves open; the race's own
                        ' item runs the same handler.
                        Scegli(main, main.mnuOOLXmlMD)
                        scelta = errore
                        Scegli(main, main.mnuOOLXmlMD)
                        Assert.Contains("Password errata", r.Messaggi)
                    End Sub,
                    Ogni(Of FrmOOLImport)(Sub(f)
                                              If f.cmbGiorno.Items.Count < 3 Then Return
                                              f.cmbGiorno.SelectedIndex = 1
                                              Clic(f, "cmdImporta")
                                          End Sub),
                    Function(f) SceltaFile(f, scelta))
        ' Only the entry ticked for day 1.
        Dim anna = Assert.Single(g.Atleti.Values)
        Assert.Equal("Rossi", anna.Cognome)
        Assert.Equal("OK Club", anna.Societa)
        Assert.Equal(15000, anna.CodiceSocieta)
        Assert.Equal("ITA", anna.NazioneSocieta)
        Assert.Equal(123456, anna.CalleRo)
        Assert.Equal(1990, anna.Data.Year)
        Assert.True(anna.ImportOOL)
    End Sub

    <Fact>
    Public Sub StaffetteDaExcel_SquadreConPettorali_FileNonExcelRifiutato()
        Dim g As DatiGara = Nothing
        Dim testi As New List(Of String)
        Dim file = Path.Combine(StartEnv.Root, "staffette.xls")
        Dim rotto = Path.Combine(StartEnv.Root, "staffette-rotto.xls")
        IO.File.WriteAllText(rotto, "non un foglio")
        Dim scelta = file
        ConFinestra(Sub(main, r)
                        Manuale()
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Dim a1 = Atleta(g, "Rossi", "M21")
                        Dim a2 = Atleta(g, "Verdi", "M21")
                        Dim foglio As New Worksheet("Staffette")
                        foglio.Cells(0, 0) = New Cell(a1.GetNome())
                        foglio.Cells(0, 1) = New Cell(7)
                        foglio.Cells(0, 2) = New Cell("Squadra Sette")
                        foglio.Cells(1, 0) = New Cell(a2.GetNome())
                        foglio.Cells(1, 1) = New Cell(7)
                        foglio.Cells(1, 2) = New Cell("Squadra Sette")
                        Dim libro As New Workbook
                        libro.Worksheets.Add(foglio)
                        libro.Save(file)
                        Scegli(main, main.mnuImportaIscrizioniDaExcelStaffette)
                        scelta = rotto
                        Scegli(main, main.mnuImportaIscrizioniDaExcelStaffette)
                    End Sub,
                    Ogni(Of FrmImportaStaffette)(Sub(f)
                                                     Scrivi(f, "txtFile", scelta)
                                                     f.chkPettorali.Checked = True
                                                     Clic(f, "cmdImporta")
                                                 End Sub),
                    Registra(testi))
        Dim sq = Assert.Single(g.Staffette.Values)
        Assert.Equal("Squadra Sette", sq.Nome)
        Assert.Equal(7, sq.Pettorale)
        ' Bib: leg x 1000 + team id, legs in row order.
        Assert.Equal({1007, 2007}, sq.Atleti.Select(Function(id) g.Atleti(id).Pettorale).ToArray())
        Assert.Contains(testi, Function(t) t.StartsWith(LM.T("Errore importazione file.")))
    End Sub

    <Fact>
    Public Sub EsportazioneExcel_RilettaEReimportataInUnaNuovaGara()
        Dim g As DatiGara = Nothing
        Dim file = Path.Combine(StartEnv.Root, "esportazione.xls")
        ConFinestra(Sub(main, r)
                        Manuale()
                        g = FormsAComune.NuovaGara(TypeStatoGara.Griglie)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Atleta(g, "Rossi", "M21").Tessera = "T1"
                        Atleta(g, "Verdi", "M21").Tessera = "T2"
                        Scegli(main, main.MnuEsportaExcelPersonalizzata)
                        ' The same sheet taken in as entries by a new race.
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Scegli(main, main.MnuPreGaraImporta)
                    End Sub,
                    Su(Of FrmEsportaExcel)(Sub(f)
                                               ' Tessera is moved up, so the sheet follows the list order.
                                               For Each c In {LM.T("Cognome"), LM.T("Nome"), LM.T("Categoria"), LM.T("Tessera")}
                                                   f.lstColonne.SetItemChecked(f.lstColonne.Items.IndexOf(c), True)
                                               Next
                                               f.lstColonne.SelectedIndex = f.lstColonne.Items.IndexOf(LM.T("Tessera"))
                                               Do While f.lstColonne.SelectedIndex > 0
                                                   Clic(f, "cmdSu")
                                               Loop
                                               Clic(f, "cmdEsporta")
                                           End Sub),
                    Function(f) SceltaFile(f, file),
                    Su(Of FrmImportaIscrizioni)(Sub(f)
                                                    Scrivi(f, "txtFile", file)
                                                    Clic(f, "cmdImporta")
                                                End Sub))
        Dim cdf = CompoundDocument.Open(file)
        Dim foglio = WorkbookDecoder.Decode(New MemoryStream(cdf.GetStreamData("Workbook"))).Worksheets(0)
        cdf.Close()
        Assert.Equal({LM.T("Tessera"), LM.T("Cognome"), LM.T("Nome"), LM.T("Categoria")}, Enumerable.Range(0, 4).Select(Function(c) CStr(foglio.Cells(0, c).Value)).ToArray())
        Assert.Equal({"T1", "T2"}, {CStr(foglio.Cells(1, 0).Value), CStr(foglio.Cells(2, 0).Value)}.OrderBy(Function(x) x).ToArray())
        Assert.Equal(2, g.Atleti.Count)
        Assert.Equal("Verdi", g.GetAtletaFromTessera("T2").Cognome)
        Assert.Equal("M21", g.GetAtletaFromTessera("T2").Categoria)
    End Sub

    <Fact>
    Public Sub ObterexIscrizioni_CartellaConfigurataEFileImportato_CartellaVuotaRifiutata()
        Dim g As DatiGara = Nothing
        Dim cartella = Path.Combine(StartEnv.Root, "iscrizioni-app")
        Dim vuota = True
        ConFinestra(Sub(main, r)
                        Manuale()
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        Scegli(main, main.mnuImpostaIscrizioniConfigura)
                        Assert.Contains(r.Messaggi, Function(m) m = LM.T("Selezionare una cartella"))
                        vuota = False
                        Scegli(main, main.mnuImpostaIscrizioniConfigura)
                        Dim nuovo As New DatiAtleta With {.Cognome = "Gialli", .Nome = "Eva", .Categoria = "M21", .Tessera = "T9"}
                        Using w = XmlWriter.Create(Path.Combine(cartella, "Iscrizioni", "a.xml"))
                            w.WriteStartElement("iscrizioni")
                            w.WriteAttributeString("version", "101")
                            nuovo.ToXml(w)
                            w.WriteEndElement()
                        End Using
                        Scegli(main, main.mnuImportaIscrizioni)
                    End Sub,
                    Ogni(Of FrmIscrizioniConfig)(Sub(f)
                                                     If vuota Then
                                                         Scrivi(f, "txtCartella", "")
                                                         Clic(f, "cmdOk")
                                                         Return
                                                     End If
                                                     Scrivi(f, "txtCartella", cartella)
                                                     f.optImportaTutto.Checked = True
                                                     Clic(f, "cmdOk")
                                                 End Sub))
        Assert.Equal(cartella, g.PercorsoIscrizioni)
        Assert.Equal(TypeImportaIscrizioni.ImportaTutto, g.ModIscrizioni)
        Assert.Equal("Gialli", g.GetAtletaFromTessera("T9").Cognome)
        Assert.True(IO.File.Exists(Path.Combine(cartella, "Importati", "a.xml")))
    End Sub

    ''' <summary>
    ''' Importa › Punti Radio (licence-gated, so the window is opened here directly): a download that
    ''' ends after Stop does not start the polling again.
    ''' </summary>
    <Fact>
    Public Sub PuntiRadio_DownloadFinitoDopoStop_NonRiprendeIlPolling()
        Dim attivo As Boolean = True
        RunUi(Sub()
                  Using f As New frmPuntiRadioObterex
                      f.Show()
                      f.txtEvento.Text = "12"
                      f.cmdStart.PerformClick()
                      f.cmdStop.PerformClick()
                      Dim file = Path.Combine(StartEnv.Root, "times.xml")
                      IO.File.WriteAllText(file, "<times/>")
                      f.GetType().GetField("File", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, file)
                      f.GetType().GetMethod("XmlDownloadFileCompleted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, New System.ComponentModel.AsyncCompletedEventArgs(Nothing, False, Nothing)})
                      attivo = f.Timer.Enabled
                  End Using
              End Sub)
        Assert.False(attivo)
    End Sub

    ''' <summary>
    ''' Nor does one that ends after the window is closed.
    ''' </summary>
    <Fact>
    Public Sub PuntiRadio_DownloadFinitoDopoChiusura_NonRiprendeIlPolling()
        Dim attivo As Boolean = True
        RunUi(Sub()
                  Dim f As New frmPuntiRadioObterex
                  f.Show()
                  f.txtEvento.Text = "12"
                  f.cmdStart.PerformClick()
                  f.Close()
                  f.GetType().GetMethod("XmlDownloadFileCompleted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, New System.ComponentModel.AsyncCompletedEventArgs(Nothing, False, Nothing)})
                  attivo = f.Timer.Enabled
              End Sub)
        Assert.False(attivo)
    End Sub

End Class
