using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Impex;
using Xunit;

namespace Impex.Tests
{
    [Collection("engine")]
    public class AntTests
    {
        public AntTests()
        {
            TestEnv.Init();
        }

        /// <summary>
        /// A Pre-O race whose course A has three trail controls, the second one timed.
        /// </summary>
        private static DatiGara GaraTrail()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.TipoGara = TypeGara.Trail;
            g.TrailMode = TrailMode.PreO;
            DatiPercorso per = g.GetPercorso("A");
            per.PuntiTrail.Add(new DatiPuntoPercorsoTrail { Nome = "P1", Corretto = "A" });
            per.PuntiTrail.Add(new DatiPuntoPercorsoTrail { Nome = "T1", Corretto = "B", ATempo = true, Range = TrailRange.AC, EnableZ = false });
            per.PuntiTrail.Add(new DatiPuntoPercorsoTrail { Nome = "P2", Corretto = "C" });
            TestEnv.Atleta(g, 1, "Rossi", 0, 0);
            TestEnv.Atleta(g, 2, "Verdi", 0, 0);
            return g;
        }

        [Fact]
        public void ConfigurationAndStartListAreWrittenForTheApp()
        {
            DatiGara g = GaraTrail();
            g.ANT.EventId = "E1";
            g.ANT.ExportFullStartList = true;
            string ini;
            using (MemoryStream m = new MemoryStream())
            using (StreamWriter w = new StreamWriter(m, Encoding.UTF8))
            {
                ANTExport.Instance.ExportINI(w, g, g.ANT, g.GetPercorso("A"));
                ini = Encoding.UTF8.GetString(m.ToArray());
            }
            string lista = TestEnv.File("antstartlist.txt");
            ANTExport.Instance.ExportStartList(lista, g);

            Assert.Contains("Id=E1", ini);
            Assert.Contains("[Course]\r\nName=A\r\nControls=3\r\n1=P1;0;ABCDEZ\r\n2=T1;1;ABC\r\n3=P2;0;ABCDEZ\r\n".Replace("\r\n", Environment.NewLine), ini);
            Assert.Contains("[StartList]" + Environment.NewLine + "1;1001;Rossi;N;M21;Club;10:00:00", ini);
            Assert.Equal(new[] { "1;1001;Rossi;N;M21;Club;10:00:00", "2;1002;Verdi;N;M21;Club;10:00:00" }, File.ReadAllLines(lista));
        }

        [Fact]
        public void AnswersOfThePreOFileAndOfTheServerGoOnTheCompetitors()
        {
            DatiGara g = GaraTrail();
            string file = TestEnv.File("gara_CP.txt", "2;1;A;10:05:00\n2;3;B;10:20:00\n");
            List<DatiErrore> errori = new List<DatiErrore>();
            int importati = 0;

            ANTImportMode tipo = ImportANT.Instance.GetFileType(file);
            int ultima = ImportANT.Instance.LoadFile(file, errori, ref importati, tipo, ANTVersion.v49, true, -1);
            DatiErrore server = ImportANT.Instance.LoadServer(new[] { "#TC", "2;2;B;12.5" }, ANTImportMode.Auto);

            Assert.Equal(ANTImportMode.CP, tipo);
            Assert.Equal(1, ultima);
            Assert.Equal(2, importati);
            Assert.Empty(errori);
            Assert.Equal(TypeErrore.Info, server.Tipo);
            DatiAtleta verdi = g.GetAtletaFromPettorale(2);
            Assert.Equal(new[] { "A", "B", "B" }, verdi.PuntiTrail.ConvertAll(p => p.Risposta));
            Assert.Equal(125, verdi.PuntiTrail[1].Tempo);
            Assert.Equal(new DateTime(2026, 12, 14, 10, 5, 0), verdi.PuntiTrail[0].DateTime);
            Assert.Equal(1, verdi.PunteggioTrail);
        }

        [Fact]
        public void SectionsOfThe410FileAreCheckedForDoubleAndLateAnswers()
        {
            DatiGara g = GaraTrail();
            string file = TestEnv.File("ant410.txt", string.Join("\n",
                "#PunchingStart", "1;10:02:00",
                "#CoursePart", "1;1;A;10:05:00", "1;1;B;10:06:00", "1;3;C;10:50:00", "1;4;A;10:30:00",
                "#TimedControl", "9;2;A;5",
                "#PunchingFinish", "1;10:42:00"));
            List<DatiErrore> errori = new List<DatiErrore>();
            int importati = 0;

            int ultima = ImportANT.Instance.LoadFile410(file, errori, ref importati, true, true, true, -1);
            int ancora = ImportANT.Instance.LoadFile410(file, new List<DatiErrore>(), ref importati, true, true, true, ultima);

            DatiAtleta rossi = g.GetAtletaFromPettorale(1);
            Assert.Equal(6, ultima);
            Assert.Equal(6, ancora);
            Assert.Equal(5, importati);
            Assert.Equal(2, errori.Count);
            Assert.Contains("4", errori[0].Messaggio);
            Assert.Contains("9", errori[1].Messaggio);
            Assert.Equal(TimeSpan.FromMinutes(2), rossi.TempoPartenza);
            Assert.Equal(TimeSpan.FromMinutes(40), rossi.TempoTotale);
            DatiPuntoTrail doppia = rossi.PuntiTrail[0];
            Assert.True(doppia.Doppia);
            Assert.Equal("B", doppia.Risposta);
            Assert.Equal("A", doppia.RispostaOrig);
            Assert.False(doppia.FuoriTempo);
            Assert.True(rossi.PuntiTrail[2].FuoriTempo);
            Assert.False(rossi.PuntiTrail[2].Doppia);
        }
    }
}
