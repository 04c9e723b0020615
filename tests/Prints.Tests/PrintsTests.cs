using System.Collections.Generic;
using System.Linq;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Prints;
using Obterex.Prints.STD;
using Xunit;

namespace Prints.Tests
{
    [Collection("engine")]
    public class PrintsTests
    {
        public PrintsTests()
        {
            TestEnv.Init();
        }

        [Fact]
        public void StartListGivesEachAthleteInStartOrder()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, "Rossi", 101, 14, 40);
            TestEnv.Atleta(g, "Łódźka", 102, 12, 35);
            string file = TestEnv.File("griglia.pdf");

            Assert.True(StdPdf.Instance.EsportaGrigliaCategorie(file));

            string t = TestEnv.Testo(file);
            Assert.Contains("Categoria: M21", t);
            Assert.Contains("102 0 Łódźka Anna OK Nord 00:12:00 101 0 Rossi Anna OK Nord 00:14:00", t);
        }

        [Fact]
        public void ResultListRanksByTimeAndNamesTheStatusOfTheOthers()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, "Rossi", 101, 12, 40);
            TestEnv.Atleta(g, "Verdi", 102, 14, 35);
            TestEnv.Atleta(g, "Manca", 103, 16, 30).Situazione = TypeSituazione.MAN;
            string file = TestEnv.File("classifica.pdf");

            Assert.True(StdPdf.Instance.ExpPDFClassifica(file));

            string t = TestEnv.Testo(file);
            Assert.Contains("1 Verdi Anna OK Nord 00:35:00", t);
            Assert.Contains("2 Rossi Anna OK Nord 00:40:00", t);
            Assert.Contains("- Manca Anna OK Nord Punzonatura Mancante", t);
        }

        [Fact]
        public void SplitTimesGiveEachControlWithItsTimeAndPlace()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, "Rossi", 101, 12, 40);
            DatiAtleta verdi = TestEnv.Atleta(g, "Verdi", 102, 14, 35);
            verdi.TempoSplit[1] = System.TimeSpan.FromMinutes(3);
            verdi.TempoSplit[2] = System.TimeSpan.FromMinutes(4);
            string file = TestEnv.File("split.pdf");

            IOC.Instance.StampaClassifica(file, g, true, new List<string> { "M21" });

            string t = TestEnv.Testo(file);
            Assert.Contains("1 VERDI Anna ITA - OK Nord 102 35:00 1 1:00 (1) 2 2:00 (2) 3 1:00 (1)", t);
            Assert.Contains("31 1:00 (1) 32 3:00 (2) 33 4:00 (2) FIN 35:00", t);
            Assert.Contains("2 ROSSI Anna ITA - OK Nord 101 40:00", t);
            // The ORIS-style columns ask for Arial Narrow: its stand-in is in the file.
            using (var doc = UglyToad.PdfPig.PdfDocument.Open(file))
                Assert.Contains(doc.GetPage(1).Letters, l => l.FontName.Contains("Liberation Sans Narrow"));
        }

        [Fact]
        public void StartCardsCarryTheCardImageAndTheQrCode()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, "Rossi", 101, 12, 40);
            TestEnv.Atleta(g, "Verdi", 102, 14, 35);
            string file = TestEnv.File("cartellini.pdf");

            Assert.True(StdPdf.Instance.StampaEtichette(file, TipoEtichetta.Cartellino, TipoModalitaEtichetta.Tutte, stampaQR: true));

            using (var doc = UglyToad.PdfPig.PdfDocument.Open(file))
            {
                var img = doc.GetPage(1).GetImages().ToList();
                // Per card: the project's card image (16 px) and a square QR code of the bib.
                Assert.Equal(2, img.Count(i => i.WidthInSamples == 16));
                Assert.Equal(2, img.Count(i => i.WidthInSamples > 16 && i.WidthInSamples == i.HeightInSamples));
                Assert.DoesNotContain("QR:", string.Join(" ", doc.GetPage(1).GetWords().Select(w => w.Text)));
            }
        }

        [Fact]
        public void RelayLegsResultNamesTheStatusOfTeamsNotOk()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.TipoGara = TypeGara.Staffetta;
            g.AbilitaFrazioni = true;
            DatiCategoria cat = g.GetCategoria("M21");
            cat.Frazionisti = 2;
            cat.FrazioniAtleta = 1;
            int n = 0;
            foreach (string nome in new[] { "Alfa", "Beta" })
            {
                DatiStaffetta s = new DatiStaffetta(g) { Nome = nome, Pettorale = ++n };
                for (int i = 0; i < 2; i++)
                {
                    DatiAtleta a = TestEnv.Atleta(g, nome + i, n * 10 + i, 30 * i, 30);
                    a.Frazione = i + 1;
                    s.Atleti.Add(a.MyId);
                }
                g.AddStaffetta(s);
            }
            g.Atleti.Values.Last().Situazione = TypeSituazione.MAN;
            string file = TestEnv.File("staffette.pdf");

            IOC.Instance.StampaClassificaRelay(file, g, new List<string> { "M21" });

            string t = TestEnv.Testo(file);
            Assert.Contains("ALFA1 Anna ITA - OK Nord 11 --:--:-- --:--:-- 1:00:00", t);
            // The last runner's status, then the team's.
            Assert.Contains("BETA1 Anna ITA - OK Nord 21 --:--:-- Missing Punch Missing Punch Report", t);
        }

        [Fact]
        public void RelayResultAfterALegKeepsTheLegForEachClass()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.TipoGara = TypeGara.Staffetta;
            g.AddCategoria(new DatiCategoria { Nome = "W21", Percorso = "A" });
            int n = 0;
            foreach (string nome in new[] { "M21", "W21" })
            {
                g.GetCategoria(nome).Frazionisti = ++n + 1;
                DatiStaffetta s = new DatiStaffetta(g) { Nome = nome, Pettorale = n };
                for (int i = 0; i <= n; i++)
                {
                    DatiAtleta a = TestEnv.Atleta(g, nome + i, n * 10 + i, 30 * i, 30);
                    a.Categoria = nome;
                    a.Frazione = i + 1;
                    s.Atleti.Add(a.MyId);
                }
                g.AddStaffetta(s);
            }
            string file = TestEnv.File("staffette-frazione.pdf");

            IOC.Instance.StampaClassificaRelay(file, 3, g, new List<string> { "M21", "W21" });

            // M21 has two legs, so its page is cut to them; W21 keeps the three asked for.
            string t = TestEnv.Testo(file);
            Assert.Contains("(After 2 legs)", t);
            Assert.Contains("(After 3 legs)", t);
        }

        [Fact]
        public void StartOrderRowsOpenWithARelayLaunchAthlete()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, "Rossi", 101, 12, 40).StaffettaLancio = true;
            TestEnv.Atleta(g, "Verdi", 102, 14, 35);
            string file = TestEnv.File("griglia-f1.pdf");

            IOC.Instance.StampaOrdineGrigliaCategorieF1(file, g, new List<string> { "M21" }, StartListOrder.TempoPartenza, 3, false, false, false, false, false);

            string t = TestEnv.Testo(file);
            Assert.Contains("1- ROSSI ANNA", t);
            Assert.Contains("2- VERDI ANNA", t);
        }

        [Fact]
        public void CoursesAndFirstControlListsFitOnePageAndEmptyRacesStillPrint()
        {
            DatiGara g = TestEnv.NuovaGara();
            foreach (string nome in new[] { "B", "C" })
            {
                DatiPercorso per = new DatiPercorso { Nome = nome, NumeroPunti = 1 };
                per.SequenzaPunti[0] = 31;
                g.AddPercorso(per);
            }
            string file = TestEnv.File("primo-punto.pdf");

            Assert.True(StdPdf.Instance.StampaStatistichePrimoPunto(file));
            using (var doc = UglyToad.PdfPig.PdfDocument.Open(file))
                Assert.Equal(1, doc.NumberOfPages);

            g.Categorie.Clear();
            file = TestEnv.File("punti-vuota.pdf");
            Assert.True(StdPdf.Instance.StampaPunti(file, false));
        }

        [Fact]
        public void CategoryStatisticsPrintTheTotalWhenTheLastCategoryFillsThePage()
        {
            // 212 categories, or 64 relay categories with their course, fill four columns to the end.
            foreach (int n in new[] { 212, 64 })
            {
                DatiGara g = TestEnv.NuovaGara();
                if (n == 64) g.TipoGara = TypeGara.Staffetta;
                for (int i = 1; i < n; i++)
                    g.AddCategoria(new DatiCategoria { Nome = "C" + i, Percorso = "A" });
                foreach (DatiCategoria c in g.Categorie.Values) c.Percorsi.Add("A");

                Assert.True(StdPdf.Instance.StampaStatistichePercorsi(TestEnv.File("statistiche" + n + ".pdf")));
            }
        }
    
        [Fact]
        public void VideoResultFramesShowTenAthletesEach()
        {
            DatiGara g = TestEnv.NuovaGara();
            for (int i = 0; i < 11; i++) TestEnv.Atleta(g, "Atleta" + i, 100 + i, i, 30 + i);
            DatiCategoria cat = g.GetCategoria("M21");
            IocVideo video = new IocVideo(IOCPrintConfig.GetConfig(IOCConfigs.Neutral));

            Assert.Equal(11, video.GetMaxResult(g, cat, false));
            using (System.Drawing.Bitmap primo = video.ExportResultList(g, cat, 0, false))
            using (System.Drawing.Bitmap secondo = video.ExportResultList(g, cat, 10, false))
            {
                Assert.Equal(new System.Drawing.Size(1920, 1080), primo.Size);
                // Rows 2-10 hold names on the first frame only.
                Assert.True(Diversi(primo, secondo, 600) > 1000);
            }
        }

        /// <summary>
        /// The grid by minutes with each minute kept on one page: M21 (wave 1) starts at minutes 2
        /// and 4, W21 (wave 2) at minute 6.
        /// </summary>
        private static string GrigliaMinutiStessaPagina(string nome, bool minutiMancanti, int partenza)
        {
            DatiGara g = TestEnv.NuovaGara();
            g.GetCategoria("M21").Partenza = 1;
            g.AddCategoria(new DatiCategoria { Nome = "W21", Percorso = "A", Partenza = 2 });
            TestEnv.Atleta(g, "Primo", 101, 2, 30);
            TestEnv.Atleta(g, "Secondo", 102, 4, 30);
            TestEnv.Atleta(g, "Altraonda", 103, 6, 30).Categoria = "W21";
            string file = TestEnv.File(nome);
            MyEngine.Instance.Opzioni.StampaGrigliaMinutiStessaPagina = true;
            try
            {
                Assert.True(StdPdf.Instance.EsportaGrigliaPDF2(file, minutiMancanti, false, partenza));
            }
            finally
            {
                MyEngine.Instance.Opzioni.StampaGrigliaMinutiStessaPagina = false;
            }
            return TestEnv.Testo(file);
        }

        [Fact]
        public void MinuteGridOnOnePageWithoutMissingMinutesPrintsNoEmptyMinute()
        {
            // The first-leg print asks for no missing minutes, while the option (on by default) asks for them.
            string t = GrigliaMinutiStessaPagina("minuti-senza-mancanti.pdf", false, 0);
            Assert.Contains("00:04:00", t);
            Assert.DoesNotContain("00:00:00", t);
            Assert.DoesNotContain("00:03:00", t);
        }

        [Fact]
        public void MinuteGridOnOnePageOfOneWaveHasOnlyThatWavesMinutes()
        {
            string t = GrigliaMinutiStessaPagina("minuti-partenza.pdf", true, 1);
            // The missing minute between the wave's starts is there, none before or after them.
            Assert.Contains("00:03:00", t);
            Assert.DoesNotContain("00:01:00", t);
            Assert.DoesNotContain("00:05:00", t);
            Assert.DoesNotContain("00:06:00", t);
            Assert.DoesNotContain("Altraonda", t);
        }

        /// <summary>Pixels that differ between the two frames below the given row.</summary>
        private static int Diversi(System.Drawing.Bitmap a, System.Drawing.Bitmap b, int daY)
        {
            int n = 0;
            for (int y = daY; y < a.Height; y += 2)
                for (int x = 0; x < a.Width; x += 2)
                    if (a.GetPixel(x, y) != b.GetPixel(x, y)) n++;
            return n;
        }
    }
}
