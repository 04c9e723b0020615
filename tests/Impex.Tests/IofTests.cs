using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Impex;
using Xunit;

namespace Impex.Tests
{
    [Collection("engine")]
    public class IofTests
    {
        const string Ns = "xmlns=\"http://www.orienteering.org/datastandard/3.0\" iofVersion=\"3.0\"";

        public IofTests()
        {
            TestEnv.Init();
        }

        [Fact]
        public void EntryListAndStartListGiveAthletesClubsClassesAndStartTimes()
        {
            string entries = TestEnv.File("entries.xml", "<EntryList " + Ns + "><Event><Name>Gara</Name></Event>" +
                "<PersonEntry><Person sex=\"F\"><Id type=\"IOF\">555</Id><Name><Family>Rossi</Family><Given>Anna</Given></Name></Person>" +
                "<Organisation><Id>0012</Id><Name>Club Dodici</Name><Country code=\"ITA\">Italia</Country></Organisation>" +
                "<ControlCard punchingSystem=\"SI\">123456</ControlCard><Class><Id>W21</Id><Name>Women 21</Name></Class><RaceNumber>1</RaceNumber>" +
                "<AssignedFee><Fee><Amount>10</Amount><TaxableAmount>2</TaxableAmount></Fee></AssignedFee></PersonEntry>" +
                "<PersonEntry><Person><Name><Family>Bianchi</Family><Given>Bruno</Given></Name></Person><Class><Id>M21</Id><Name>Men 21</Name></Class></PersonEntry>" +
                "</EntryList>");
            string start = TestEnv.File("start.xml", "<StartList " + Ns + "><Event><Name>Gara</Name></Event>" +
                "<ClassStart><Class><Id>W21</Id><Name>Women 21</Name></Class>" +
                "<PersonStart><Person><Name><Family>Rossi</Family><Given>Anna</Given></Name></Person><Organisation><Id>0012</Id><Name>Club Dodici</Name></Organisation>" +
                "<Start><BibNumber>7</BibNumber><StartTime>2026-12-14T10:05:30</StartTime><ControlCard>123456</ControlCard></Start></PersonStart>" +
                "<PersonStart><Person><Name><Family>Verdi</Family><Given>Carla</Given></Name></Person><Start><BibNumber>8</BibNumber><StartTime>2026-12-14T10:07:00</StartTime></Start></PersonStart>" +
                "</ClassStart></StartList>");

            List<IofPersonEntry> iscritti = ImportIof30.Instance.ImportEntryList(entries, IofExtension.Standard);
            List<IofStartClass> griglia = ImportIof30.Instance.ImportStartList(start, IofExtension.Standard);

            Assert.Equal(new[] { "Rossi Anna", "Bianchi Bruno" }, iscritti.Select(x => x.Name));
            IofPersonEntry rossi = iscritti[0];
            Assert.Equal("555", rossi.IofId);
            Assert.Equal("F", rossi.Sex);
            Assert.Equal("Club Dodici", rossi.Organisation.Name);
            Assert.Equal("0012", rossi.Organisation.Id);
            Assert.Equal("ITA", rossi.Organisation.Country);
            Assert.Equal("123456", rossi.ControlCard);
            Assert.Equal("W21", rossi.ClassId);
            Assert.Equal("Women 21", rossi.Class);
            Assert.Equal(new[] { 1 }, rossi.Races);
            Assert.Equal(12, rossi.Quota);
            Assert.Equal("Men 21", iscritti[1].Class);

            IofStartClass w21 = Assert.Single(griglia);
            Assert.Equal("Women 21", w21.Name);
            Assert.Equal(new[] { "7", "8" }, w21.Athletes.Select(x => x.Bib));
            Assert.Equal(new TimeSpan(10, 5, 30), w21.Athletes[0].StartTime);
            Assert.Equal(new TimeSpan(10, 7, 0), w21.Athletes[1].StartTime);
            Assert.Equal("W21", w21.Athletes[1].ClassId);
            Assert.Equal("Club Dodici", w21.Athletes[0].Organisation.Name);
            Assert.Equal("123456", w21.Athletes[0].ControlCard);
        }

        [Fact]
        public void TeamMemberWithItsOwnOrganisationKeepsIt()
        {
            string membro = "<Person><Name><Family>Neri</Family><Given>Ugo</Given></Name></Person><Organisation><Id>0034</Id><Name>Club Tre</Name><Country code=\"SUI\"/></Organisation>";
            string entries = TestEnv.File("teams.xml", "<EntryList " + Ns + "><Event><Name>Gara</Name></Event><TeamEntry><Name>Squadra</Name>" +
                "<Organisation><Id>0012</Id><Name>Club Dodici</Name></Organisation><TeamEntryPerson>" + membro + "</TeamEntryPerson><Class><Name>M21</Name></Class></TeamEntry></EntryList>");
            string start = TestEnv.File("teamstart.xml", "<StartList " + Ns + "><Event><Name>Gara</Name></Event><ClassStart><Class><Name>M21</Name></Class><TeamStart>" +
                "<Organisation><Id>0012</Id><Name>Club Dodici</Name></Organisation><TeamMemberStart>" + membro + "</TeamMemberStart></TeamStart></ClassStart></StartList>");

            IofOrganisation org = Assert.Single(Assert.Single(ImportIof30.Instance.ImportEntryListTeam(entries, IofExtension.Standard)).Persons).Organisation;
            IofOrganisation org2 = Assert.Single(Assert.Single(Assert.Single(ImportIof30.Instance.ImportStartListTeam(start, IofExtension.Standard)).Teams).Persons).Organisation;

            Assert.Equal(new[] { "0034", "Club Tre", "SUI" }, new[] { org.Id, org.Name, org.Country });
            Assert.Equal(new[] { "0034", "Club Tre", "SUI" }, new[] { org2.Id, org2.Name, org2.Country });
        }

        [Fact]
        public void ResultListExportedIsValidAndReadsBack()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, 1, "Lento", 0, 45);
            TestEnv.Atleta(g, 2, "Veloce", 2, 40);
            DatiAtleta mp = TestEnv.Atleta(g, 3, "Mancante", 4, 30);
            mp.Situazione = TypeSituazione.MAN;
            string file = TestEnv.File("results.xml");

            ExportIof30.Instance.ExportResults(file, g);
            List<string> logs = new List<string>();
            Assert.True(ExportIof30.Instance.Validate(file, logs), string.Join("\n", logs));
            IofResult res = ImportIof30.Instance.ImportResult(file);

            Assert.Equal("Test", res.Name);
            IofResultClass m21 = Assert.Single(res.Classes);
            Assert.Equal("M21", m21.Name);
            Assert.Equal(new[] { "Veloce N", "Lento N", "Mancante N" }, m21.Athletes.Select(x => x.Name));
            IofResultPerson primo = m21.Athletes[0];
            Assert.Equal(1, primo.Position);
            Assert.Equal(IofResultStatus.OK, primo.Status);
            Assert.Equal("2", primo.Bib);
            Assert.Equal("1002", primo.ControlCard);
            Assert.Equal(new TimeSpan(10, 2, 0), primo.StartTime);
            Assert.Equal(new TimeSpan(10, 42, 0), primo.FinishTime);
            Assert.Equal(new[] { 31, 32, 33 }, primo.SplitTimes.Select(x => x.Code));
            Assert.Equal(TimeSpan.FromMinutes(2), primo.SplitTimes[1].Time);
            Assert.Equal(2, m21.Athletes[1].Position);
            Assert.Equal(IofResultStatus.MissingPunch, m21.Athletes[2].Status);
        }

        [Fact]
        public void ResultScoreWithADecimalPointKeepsItsValueWhereThePointGroupsThousands()
        {
            string file = TestEnv.File("score.xml", "<ResultList " + Ns + "><Event><Name>Gara</Name></Event>" +
                "<ClassResult><Class><Name>M21</Name></Class><PersonResult><Person><Name><Family>Rossi</Family><Given>Anna</Given></Name></Person>" +
                "<Result><Score>12.5</Score></Result></PersonResult></ClassResult></ResultList>");
            var culture = System.Threading.Thread.CurrentThread.CurrentCulture;
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            try
            {
                IofResultPerson p = Assert.Single(Assert.Single(ImportIof30.Instance.ImportResult(file).Classes).Athletes);

                Assert.Equal(12.5, p.Score);
            }
            finally
            {
                System.Threading.Thread.CurrentThread.CurrentCulture = culture;
            }
        }

        [Fact]
        public void LiveExportGivesResultsOrStartList()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, 1, "Rossi", 0, 45);

            XmlDocument risultati = Esporta(IofExport.Risultati, g);
            XmlDocument griglia = Esporta(IofExport.StartList, g);

            Assert.Equal("ResultList", risultati.DocumentElement.LocalName);
            Assert.Equal("Rossi", risultati.DocumentElement.SelectSingleNode("//*[local-name()='Family']").InnerText);
            Assert.Equal("StartList", griglia.DocumentElement.LocalName);
        }

        [Fact]
        public void StartListExportedReadsBack()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.TipoGriglia = GrigliaType.Griglia;
            TestEnv.Atleta(g, 4, "Rossi", 3, 0).Situazione = TypeSituazione.PAR;
            string file = TestEnv.File("startlist.xml");

            ExportIof30.Instance.ExportStartList(file, g);
            IofStartClass m21 = Assert.Single(ImportIof30.Instance.ImportStartList(file, IofExtension.Standard));

            IofPersonStart rossi = Assert.Single(m21.Athletes);
            Assert.Equal("Rossi N", rossi.Name);
            Assert.Equal("4", rossi.Bib);
            Assert.Equal(new TimeSpan(10, 3, 0), rossi.StartTime);
            Assert.Equal("Club", rossi.Organisation.Name);
        }

        [Fact]
        public void WreResultsLeaveOutAthletesWithoutWreId()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, 1, "ConId", 0, 45).WRE = "5001";
            TestEnv.Atleta(g, 2, "SenzaId", 0, 40);
            string file = TestEnv.File("wre.xml");

            ExportIof30.Instance.ExportResultsWRE(file, g, g.GetCategoria("M21"), null);

            Assert.True(ExportIof30.Instance.Validate(file, new List<string>()));
            IofResultClass cls = Assert.Single(ImportIof30.Instance.ImportResult(file).Classes);
            Assert.Equal("1", cls.Id);
            IofResultPerson p = Assert.Single(cls.Athletes);
            Assert.Equal("5001", p.IofId);
        }

        [Fact]
        public void RelayResultsListTeamsWithTheirLegs()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.TipoGara = TypeGara.Staffetta;
            DatiAtleta primo = TestEnv.Atleta(g, 101, "Primo", 0, 30);
            DatiAtleta secondo = TestEnv.Atleta(g, 102, "Secondo", 30, 35);
            primo.Percorso = secondo.Percorso = "A";
            DatiStaffetta s = new DatiStaffetta(g) { Pettorale = 100, Nome = "Squadra" };
            s.Atleti.Add(primo.MyId);
            s.Atleti.Add(secondo.MyId);
            g.AddStaffetta(s);

            XmlDocument doc = Esporta(IofExport.Risultati, g);

            XmlNodeList membri = doc.SelectNodes("//*[local-name()='TeamResult']/*[local-name()='TeamMemberResult']");
            Assert.Equal("Squadra", doc.SelectSingleNode("//*[local-name()='TeamResult']/*[local-name()='Name']").InnerText);
            Assert.Equal(2, membri.Count);
            Assert.Equal("2", membri[1].SelectSingleNode("*[local-name()='Result']/*[local-name()='Leg']").InnerText);
        }

        private static XmlDocument Esporta(IofExport tipo, DatiGara g)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                ExportIof30.Instance.ExportMS(ms, tipo, IofExtension.Standard, g);
                ms.Position = 0;
                XmlDocument doc = new XmlDocument();
                doc.Load(ms);
                return doc;
            }
        }

        [Fact]
        public void FilesOfAnotherKindOrVersionAreRejected()
        {
            string lista = TestEnv.File("start.xml", "<StartList " + Ns + "/>");
            string vecchio = TestEnv.File("old.xml", "<EntryList xmlns=\"http://www.orienteering.org/datastandard/3.0\" iofVersion=\"2.0.3\"/>");
            string rotto = TestEnv.File("broken.xml", "<EntryList " + Ns + "><PersonEntry>");

            Exception tipo = Assert.Throws<Exception>(() => ImportIof30.Instance.ImportEntryList(lista, IofExtension.Standard));
            Exception versione = Assert.Throws<Exception>(() => ImportIof30.Instance.ImportEntryList(vecchio, IofExtension.Standard));
            Assert.ThrowsAny<XmlException>(() => ImportIof30.Instance.ImportEntryList(rotto, IofExtension.Standard));
            List<string> logs = new List<string>();
            bool valido = ExportIof30.Instance.Validate(vecchio, logs);

            Assert.Contains("EntryList", tipo.Message);
            Assert.Contains("2.0.3", versione.Message);
            Assert.False(valido);
            Assert.NotEmpty(logs);
        }

        [Fact]
        public void Iof203ResultsCarryStatusAndPosition()
        {
            DatiGara g = TestEnv.NuovaGara();
            TestEnv.Atleta(g, 1, "Rossi", 0, 45);
            TestEnv.Atleta(g, 2, "Verdi", 0, 50).Situazione = TypeSituazione.RIT;
            string file = TestEnv.File("iof203.xml");

            ExportIof203.Instance.ExportResults(file, g);
            XmlDocument doc = new XmlDocument();
            doc.Load(file);

            XmlNodeList persone = doc.SelectNodes("/ResultList/ClassResult/PersonResult");
            Assert.Equal(2, persone.Count);
            Assert.Equal("Rossi", persone[0].SelectSingleNode("Person/PersonName/Family").InnerText);
            Assert.Equal("OK", persone[0].SelectSingleNode("Result/CompetitorStatus/@value").Value);
            Assert.Equal("DidNotFinish", persone[1].SelectSingleNode("Result/CompetitorStatus/@value").Value);
        }

        [Fact]
        public void Iof203ScoreSplitsTakePunchesInAnyOrder()
        {
            DatiGara g = TestEnv.NuovaGara();
            g.TipoGara = TypeGara.Score;
            DatiAtleta a = TestEnv.Atleta(g, 1, "Rossi", 0, 45);
            a.NumeroPunti = 2;
            a.CodicePunto[0] = 33;
            a.CodicePunto[1] = 31;
            string file = TestEnv.File("iof203score.xml");

            ExportIof203.Instance.ExportResults(file, g);
            XmlDocument doc = new XmlDocument();
            doc.Load(file);

            XmlNodeList split = doc.SelectNodes("/ResultList/ClassResult/PersonResult/Result/SplitTime");
            Assert.Equal(new[] { "0:02:00", "", "0:01:00" }, split.Cast<XmlNode>().Select(x => x.SelectSingleNode("Time")?.InnerText ?? ""));
        }
    }
}
