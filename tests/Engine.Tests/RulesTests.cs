using System;
using System.IO;
using System.Text;
using System.Xml;
using Obterex;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Managers;
using Xunit;

namespace Engine.Tests
{
    [Collection("engine")]
    public class RulesTests
    {
        public RulesTests()
        {
            TestEnv.Init();
        }

        [Theory]
        [InlineData("1:02:03.4", "01:02:03.4")]
        [InlineData("75:20", "01:15:20.0")]
        [InlineData("10.30.15", "10:30:15.0")]
        [InlineData("-0:00:01", "-00:00:01.0")]
        public void TimeTextIsReadAndWrittenBack(string testo, string atteso)
        {
            bool valido;
            TimeSpan ts = Utils.Instance.StringToTs(testo, out valido);
            Assert.True(valido);
            Assert.Equal(atteso, Utils.Instance.TsToString(ts, true));
        }

        [Theory]
        [InlineData("12:75")]
        [InlineData("abc")]
        [InlineData("")]
        public void BadTimeTextIsInvalidAndZero(string testo)
        {
            bool valido;
            Assert.Equal(TimeSpan.Zero, Utils.Instance.StringToTs(testo, out valido));
            Assert.False(valido);
        }

        [Fact]
        public void SavedOperationsAreReadBackOneByOne()
        {
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".xml");
            FileOperazioni elenco = new FileOperazioni();
            elenco.Operazioni.Add(new DatiOperazione { NomeFile = "a.html", Tempo = 1 });
            elenco.Operazioni.Add(new DatiOperazione { NomeFile = "b.html", Tempo = 2 });
            using (XmlWriter writer = elenco.GetWriter(file))
                elenco.ToXml(writer);

            FileOperazioni letto = new FileOperazioni();
            letto.LoadXml(file);
            Assert.Equal(new[] { "a.html", "b.html" }, letto.Operazioni.ConvertAll(o => o.NomeFile).ToArray());
        }

        [Fact]
        public void EntryMarkedRegisteredIsCheckedAndUncheckingCancelsIt()
        {
            DatiIscrizione d = new DatiIscrizione(new ElencoAtleta { Cognome = "Rossi", Nome = "Ada" });
            d.Iscrivi = true;
            d.Iscritto();
            Assert.True(d.Iscrivi);
            d.Iscrivi = false;
            Assert.Equal(Obterex.Engine.Enums.TypeStatoIscrizione.DaCancellare, d.StatoIscrizione);
        }

        [Fact]
        public void AbsentElementTakesTheSavedDefault()
        {
            XmlDocument doc = new XmlDocument();
            doc.LoadXml("<liveconfig><ObterexPort>9090</ObterexPort></liveconfig>");
            DatiLiveConfig c = new DatiLiveConfig(doc.DocumentElement);
            Assert.Equal(9090, c.ObterexPort);
            Assert.EndsWith("getpunches.php", c.RocUrl);
        }

        [Fact]
        public void StageRecordWritesPersonalDataOnlyForTheWeb()
        {
            TestEnv.NuovaGara();
            DatiAtleta master = new DatiAtleta { Cognome = "Rossi" };
            DatiAtletaMD md = new DatiAtletaMD(master);
            Assert.DoesNotContain("<Cognome>", Scrivi(md, false));
            Assert.Contains("<Cognome>Rossi</Cognome>", Scrivi(md, true));
            Assert.Contains("<MyAtletaId>" + master.MyId + "</MyAtletaId>", Scrivi(md, false));
        }

        [Fact]
        public void AthleteListIsSavedToAndReadFromTheDatabase()
        {
            Elenchi e = Elenchi.Instance;
            Assert.True(File.Exists(MyEngine.Instance.DBElenchi));
            ElencoAtleta a = new ElencoAtleta { NazioneDB = "ITA", Tessera = "X99", Cognome = "D'Rossi", Nome = "Ada", Data = new DateTime(2001, 3, 5), Agonista = true, CodiceSocieta = 12 };
            e.Atleti["ITA"] = new System.Collections.Generic.Dictionary<string, ElencoAtleta> { { a.Tessera, a } };
            e.SalvaAtletiDB();
            e.Atleti.Clear();

            e.CaricaAtletiDB();

            ElencoAtleta b = e.GetAtleti("ITA")["X99"];
            Assert.Equal("D'Rossi", b.Cognome);
            Assert.Equal(new DateTime(2001, 3, 5), b.Data.Date);
            Assert.True(b.Agonista);
            Assert.Equal(12, b.CodiceSocieta);
        }

        private static string Scrivi(DatiSalvaBase d, bool web)
        {
            StringBuilder sb = new StringBuilder();
            using (XmlWriter w = XmlWriter.Create(sb, new XmlWriterSettings { OmitXmlDeclaration = true }))
            {
                w.WriteStartElement("x");
                d.ToXml(w, web);
                w.WriteEndElement();
            }
            return sb.ToString();
        }
    }
}
