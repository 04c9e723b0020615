using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Managers;
using Obterex.Iscrizioni;
using Obterex.Reader.Forms;
using Xunit;

namespace Iscrizioni.Tests
{
    public class IscrizioniTests
    {
        /// <summary>
        /// Two athletes added with the Add button through 011's athlete dialog and saved with Save,
        /// then read by 011's ImportIscrizioni into the race.
        /// </summary>
        [Fact]
        public void AthletesEnteredAndSavedAreImportedIntoTheRace()
        {
            TestEnv.RunUi(() =>
            {
                string race = TestEnv.NewRace();
                string output = Path.Combine(TestEnv.Root, Guid.NewGuid().ToString("N"));
                var toEnter = new Queue<string[]>(new[] { new[] { "Rossi", "Mario" }, new[] { "Bianchi", "Anna" } });
                var main = new FrmMain();
                DatiGara gara;
                using (var r = new Responder(f =>
                {
                    if (f is FrmConfig) TestEnv.Configure(f, race, output);
                    else if (f is frmModificaAtleti m) { string[] a = toEnter.Dequeue(); TestEnv.Enter(m, a[0], a[1]); }
                    else return false;
                    return true;
                }))
                {
                    main.Show();
                    Assert.Equal(race, main.FileGara);
                    TestEnv.Click(main, "cmdAggiungi");
                    TestEnv.Click(main, "cmdAggiungi");
                    Assert.Equal(2, TestEnv.Field<List<DatiAtleta>>(main, "AtletiList").Count);
                    TestEnv.Click(main, "cmdSalva");
                    Assert.Equal(new[] { "Salvataggio completato." }, r.Messages);
                    main.Close();
                    Assert.Empty(TestEnv.Field<List<DatiAtleta>>(main, "AtletiList"));
                    Assert.Equal(2, TestEnv.Field<List<DatiAtleta>>(main, "AtletiAllList").Count);

                    // 011 reads its entries into the open race, with the entry limit that it sets.
                    MyEngine.Instance.MaxAtleti = 100;
                    gara = MyEngine.Instance.Gara;
                    gara.PercorsoIscrizioni = output;
                    List<DatiAtleta> imported = ImportIscrizioni.Instance.ImportaAtleti(true);
                    foreach (DatiAtleta a in imported)
                        gara.AddAtleta(a);
                }
                Assert.Equal(new[] { "Bianchi Anna M21 OK Nord", "Rossi Mario M21 OK Nord" },
                    gara.Atleti.Values.Select(a => $"{a.Cognome} {a.Nome} {a.Categoria} {a.Societa}").OrderBy(s => s));
                Assert.Empty(Directory.GetFiles(Path.Combine(output, "Iscrizioni")));
                Assert.Single(Directory.GetFiles(Path.Combine(output, "Importati"), "*Iscrizioni.xml"));
            });
        }

        /// <summary>
        /// A card put on the station opens the athlete dialog filled from the athlete list by its
        /// card number, with the club named from the club list; Exit with the entry still pending
        /// asks to save, and Yes writes it.
        /// </summary>
        [Fact]
        public void CardReadFillsTheEntryFromTheListAndExitSavesIt()
        {
            TestEnv.RunUi(() =>
            {
                string race = TestEnv.NewRace();
                string output = Path.Combine(TestEnv.Root, Guid.NewGuid().ToString("N"));
                Elenchi el = Elenchi.Instance;
                if (!el.Atleti.ContainsKey("ITA")) el.Atleti["ITA"] = new Dictionary<string, ElencoAtleta>();
                if (!el.Societa.ContainsKey("ITA")) el.Societa["ITA"] = new Dictionary<int, ElencoSocieta>();
                el.Atleti["ITA"]["T9"] = new ElencoAtleta { Tessera = "T9", Cognome = "Verdi", Nome = "Luca", CalleRo = 7654321, CodiceSocieta = 991, Nazione = "ITA", Data = new DateTime(1990, 5, 1) };
                el.Societa["ITA"][991] = new ElencoSocieta { Codice = 991, Nome = "OK Sud", Nazione = "ITA" };
                string file = Path.Combine(TestEnv.Root, Guid.NewGuid().ToString("N") + ".txt");
                File.WriteAllLines(file, new[] { "card no=7654321 start=10:00:00 finish=10:31:15" });
                Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", file);
                string shown = null;
                var main = new FrmMain();
                using (var r = new Responder(f =>
                {
                    if (f is FrmConfig) TestEnv.Configure(f, race, output);
                    else if (f is frmModificaAtleti m)
                    {
                        shown = $"{m.txtCognome.Text} {m.TxtNome.Text} {m.TxtCard.Text} {m.TxtTessera.Text} {m.TxtSocieta.Text}";
                        TestEnv.Save(m);
                    }
                    else return false;
                    return true;
                }))
                {
                    main.Show();
                    TestEnv.Click(main, "cmdCard");
                    var card = TestEnv.Field<FrmCard>(main, "FormSI");
                    var port = TestEnv.Field<ComboBox>(card, "cmbComPort");
                    port.Items.Clear();
                    port.Items.Add("COM1");
                    port.SelectedIndex = 0;
                    TestEnv.Click(card, "cmdApriConnessione");
                    Assert.True(TestEnv.Wait(() => TestEnv.Field<List<DatiAtleta>>(main, "AtletiList").Count == 1));
                    card.Close();
                    TestEnv.Click(main, "cmdExit");
                    Assert.Equal(new[] { "Salvare gli atleti inseriti?", "Salvataggio completato." }, r.Messages);
                }
                Assert.Equal("Verdi Luca 7654321 T9 OK Sud", shown);
                var doc = new XmlDocument();
                doc.Load(Directory.GetFiles(Path.Combine(output, "Iscrizioni"), "*Iscrizioni.xml").Single());
                var saved = new DatiAtleta();
                saved.FromXml(doc.SelectSingleNode("iscrizioni/atleta"));
                Assert.Equal("Verdi Luca 7654321 991 OK Sud M21", $"{saved.Cognome} {saved.Nome} {saved.CalleRo} {saved.CodiceSocieta} {saved.Societa} {saved.Categoria}");
            });
        }

        /// <summary>
        /// Modify edits the selected pending entry in place; Delete removes the selected one after
        /// asking.
        /// </summary>
        [Fact]
        public void ModifyEditsAndDeleteRemovesTheSelectedPendingEntry()
        {
            TestEnv.RunUi(() =>
            {
                string race = TestEnv.NewRace();
                var main = new FrmMain();
                using (var r = new Responder(f =>
                {
                    if (f is FrmConfig) TestEnv.Configure(f, race, TestEnv.Root);
                    else if (f is frmModificaAtleti m) TestEnv.Enter(m, null, "Marco");
                    else return false;
                    return true;
                }))
                {
                    main.Show();
                    var pending = TestEnv.Field<List<DatiAtleta>>(main, "AtletiList");
                    var rossi = new DatiAtleta { Cognome = "Rossi", Nome = "Mario", Categoria = "M21", CodiceSocieta = 1, Societa = "OK Nord" };
                    var verdi = new DatiAtleta { Cognome = "Verdi", Nome = "Luca", Categoria = "M21", CodiceSocieta = 1, Societa = "OK Nord" };
                    pending.AddRange(new[] { rossi, verdi });
                    var grid = TestEnv.Field<SourceGrid.DataGrid>(main, "GridAtleti");
                    grid.Selection.FocusRow(1);
                    TestEnv.Click(main, "cmdApri");
                    Assert.Equal("Marco", rossi.Nome);
                    grid.Selection.FocusRow(2);
                    TestEnv.Click(main, "cmdCancella");
                    Assert.Equal(new[] { "Eliminare l'atleta selezionato?" }, r.Messages);
                    Assert.Equal(new[] { rossi }, pending);
                    pending.Clear();
                    main.Close();
                }
            });
        }

        /// <summary>Info opens the about box, with the engine version and the licence line.</summary>
        [Fact]
        public void InfoOpensTheAboutBox()
        {
            TestEnv.RunUi(() =>
            {
                string race = TestEnv.NewRace();
                string about = null;
                var main = new FrmMain();
                using (new Responder(f =>
                {
                    if (f is FrmConfig) TestEnv.Configure(f, race, TestEnv.Root);
                    else if (f is FrmAbout) { about = f.Controls["lblVersione"].Text + " | " + f.Controls["lblLicenza"].Text; f.Close(); }
                    else return false;
                    return true;
                }))
                {
                    main.Show();
                    TestEnv.Click(main, "cmdInfo");
                    main.Close();
                }
                Assert.Matches(@"\(Engine 4\.0\.0\) \| Licenza: ", about);
            });
        }

        /// <summary>
        /// A save that fails (the output folder is a file) is reported and keeps the entries
        /// pending, also when it comes from closing; once the folder is right a save writes them,
        /// and the backup holds every saved entry but none still pending.
        /// </summary>
        [Fact]
        public void FailedSaveKeepsEntriesPendingAndTheBackupHoldsOnlySavedOnes()
        {
            TestEnv.RunUi(() =>
            {
                string race = TestEnv.NewRace();
                string output = Path.Combine(TestEnv.Root, Guid.NewGuid().ToString("N"));
                File.WriteAllText(output, "");
                var errors = new List<string>();
                var main = new FrmMain();
                using (var r = new Responder(f =>
                {
                    if (f is FrmConfig) TestEnv.Configure(f, race, output);
                    else if (f.GetType().Name == "MsgBoxExDialog") { errors.Add(f.Text); f.Close(); }
                    else return false;
                    return true;
                }))
                {
                    main.Show();
                    var pending = TestEnv.Field<List<DatiAtleta>>(main, "AtletiList");
                    pending.Add(new DatiAtleta { Cognome = "Rossi", Nome = "Mario", Categoria = "M21" });
                    TestEnv.Click(main, "cmdSalva");
                    Assert.True(TestEnv.Wait(() => errors.Count == 1));
                    Assert.Single(pending);
                    TestEnv.Click(main, "cmdBackup");
                    Assert.Equal(new[] { "Nessun atleta da salvare." }, r.Messages);
                    // Closing with Yes and a save that fails again keeps the window and the entry.
                    main.Close();
                    Assert.Equal(2, errors.Count);
                    Assert.False(main.IsDisposed);
                    Assert.Single(pending);

                    output += "-dir";
                    main.Output = output;
                    TestEnv.Click(main, "cmdSalva");
                    pending.Add(new DatiAtleta { Cognome = "Verdi", Nome = "Luca", Categoria = "M21" });
                    TestEnv.Click(main, "cmdBackup");
                    pending.Clear();
                    main.Close();
                }
                var doc = new XmlDocument();
                doc.Load(Directory.GetFiles(Path.Combine(output, "Backup"), "*Backup.xml").Single());
                Assert.Equal(new[] { "Rossi" }, doc.SelectNodes("iscrizioni/atleta").Cast<XmlNode>().Select(n =>
                {
                    var a = new DatiAtleta();
                    a.FromXml(n);
                    return a.Cognome;
                }));
            });
        }
    }
}
