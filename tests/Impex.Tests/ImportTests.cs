using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading.Tasks;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Impex;
using Xunit;

namespace Impex.Tests
{
    [Collection("engine")]
    public class ImportTests
    {
        public ImportTests()
        {
            TestEnv.Init();
        }

        [Fact]
        public void OcadCourseExportGivesCoursesWithTheirControlsAndClasses()
        {
            DatiGara g = TestEnv.NuovaGara();
            string file = TestEnv.File("courses.txt", "W21\t3,5\t80\t3\t101-102-103\n" +
                "M21\t4,5\t120\t4\t101-(104/105)-106\n");
            List<DatiErrore> logs = new List<DatiErrore>();

            ImportOcad10.Instance.Import(file, g, TypeImportaPercorsi.Tutto, TypeCreazionePercorsi.Sovrascrivi, logs);

            Assert.Empty(logs);
            Assert.Equal(new[] { "M21", "W21" }, g.Categorie.Values.Select(x => x.Nome).OrderBy(x => x));
            DatiPercorso w21 = g.GetPercorso("W21");
            Assert.Equal(new[] { 101, 102, 103 }, w21.SequenzaPunti.Take(w21.NumeroPunti));
            Assert.Equal(3500, w21.LunghezzaM);
            Assert.Equal(80, w21.DislivelloM);
            Assert.Equal(new[] { 101, 104, 106 }, g.GetPercorso("M21-A").SequenzaPunti.Take(3));
            Assert.Equal(new[] { 101, 105, 106 }, g.GetPercorso("M21-B").SequenzaPunti.Take(3));
            Assert.Equal("M21-B", g.GetCategoria("M21").Percorso);
        }

        [Fact]
        public void OcadLineWithoutAllColumnsStopsTheImportWithItsMessage()
        {
            DatiGara g = TestEnv.NuovaGara();
            string file = TestEnv.File("short.txt", "W21\t3,5\t101-102\n");
            List<DatiErrore> logs = new List<DatiErrore>();

            ImportOcad10.Instance.Import(file, g, TypeImportaPercorsi.Tutto, TypeCreazionePercorsi.CreaNuovo, logs);

            Assert.Contains("Riga 1: Dati mancanti", Assert.Single(logs).Messaggio);
            Assert.Null(g.GetPercorso("W21"));
            Exception ex = Assert.Throws<Exception>(() => ImportOcad10.Instance.GetPercorsi(file));
            Assert.Contains("Riga 1", ex.Message);
        }

        [Fact]
        public void OcadCourseWithEmptyBranchAndTrailingTabIsRead()
        {
            Task<OcadCourse> t = Task.Run(() => new OcadCourse("A\ts1\tl\tb\tp\tf1\t", 10000, new List<OcadControlPoint>()));

            Assert.True(t.Wait(5000));
            Assert.Equal(new[] { "s", "l", "f" }, t.Result.courseObjects.Select(x => x.type));
        }

        [Fact]
        public void OnlineEntriesFileGivesEventClassesClubsAndEntries()
        {
            string file = TestEnv.File("ool.xml", "<document><version>2</version>" +
                "<competitionData><id>9</id><name>Trofeo</name><numberOfStages>2</numberOfStages><competitionStartDate>14.12.2026</competitionStartDate>" +
                "<entryDate1>01.12.2026</entryDate1><entryDate2>10.12.2026</entryDate2></competitionData>" +
                "<classes><class><id>3</id><name>M21</name><dateAllDaysFee1>20.5</dateAllDaysFee1><dateOneDayFee1>12</dateOneDayFee1></class></classes>" +
                "<clubs><club><id>7</id><longName>Club Sette</longName><shortName>C7</shortName><countryId>1</countryId></club></clubs>" +
                "<entries><entry><entryId>40</entryId><firstName>Mario</firstName><lastName>Rossi</lastName><yearOfBirth>1990</yearOfBirth>" +
                "<classId>3</classId><clubId>7</clubId><chipNumber>123456</chipNumber><day1>1</day1><day2>0</day2>" +
                "<insertDate>05.12.2026</insertDate><customFields><customField><fieldId>2</fieldId><value>XL</value></customField></customFields></entry></entries>" +
                "</document>");
            string errore = TestEnv.File("err.xml", "<document><error><message>Evento non trovato</message></error></document>");

            OOLEvent ev = ImportOOL.Instance.Import(file, null);
            OOLEvent ko = ImportOOL.Instance.Import(errore, null);

            Assert.Equal("2", ev.Version);
            Assert.Equal("Trofeo", ev.CompetitionData.Name);
            Assert.Equal(2, ev.CompetitionData.Stages);
            Assert.Equal(new DateTime(2026, 12, 14), ev.CompetitionData.StartDate);
            Assert.Equal(new[] { new DateTime(2026, 12, 1), new DateTime(2026, 12, 10) }, ev.CompetitionData.EntryDates);
            Assert.Equal(new[] { 20.5 }, ev.Classes[3].AllDaysFees);
            Assert.Equal("Club Sette", ev.Clubs[7].Name);
            OOLEntry e = Assert.Single(ev.Entries);
            Assert.Equal(40, e.Id);
            Assert.Equal("Rossi Mario", e.Name);
            Assert.Equal(3, e.ClassId);
            Assert.Equal(7, e.ClubId);
            Assert.Equal(123456, e.ChipNumber);
            Assert.Equal(new[] { true, false }, e.Entries);
            Assert.Equal(new DateTime(2026, 12, 5), e.InsertDate);
            Assert.Equal("XL", e.CustomFields[2]);
            Assert.Equal(-1, e.CustomEntryFee);
            Assert.Equal("Evento non trovato", ko.ErrorMessage);
            Assert.Empty(ko.Entries);
        }

        [Fact]
        public void StationBackupCsvGivesCardsAndPunches()
        {
            string file = TestEnv.File("backup.csv", "No.;Read at;SI-Card;ST_time;FI_time;No. of punches;1.CN;1.Time;2.CN;2.Time\n" +
                "1;14/12/2026 10:40:00;123456;10:00:00;10:35:10;2;31;10:10:00;32;10:20:05\n" +
                "2;14/12/2026 10:41:00;234567;;;0\n");

            List<DatiSITempi> letti = ImportSI.Instance.ImportBackupCSV(file);

            Assert.Equal(new[] { 123456, 234567 }, letti.Select(x => x.Callero));
            Assert.Equal(new DateTime(2026, 12, 14, 10, 40, 0), letti[0].TempoLettura);
            Assert.Equal(new TimeSpan(10, 35, 10), letti[0].TempoArrivoSportIdent);
            Assert.Equal(new[] { 31, 32 }, letti[0].CodicePunto);
            Assert.Equal(new TimeSpan(10, 20, 5), letti[0].TempoSplit[1]);
            Assert.True(letti[1].MancaStart);
            Assert.True(letti[1].MancaFinish);
        }

        [Fact]
        public void WreRankingGivesAthletesAndRejectsOtherFiles()
        {
            string file = TestEnv.File("wre.xml", "<athleteList xmlns=\"http://iof.6prog.org\"><athlete identity=\"77\" surname=\"ROSSI\" forename=\"MARIO\">" +
                "<better surname=\"Rossi\" forename=\"Mario\"/><FootO rank=\"120\"/></athlete></athleteList>");
            string altro = TestEnv.File("other.xml", "<athleteList/>");

            AthleteWRE a = Assert.Single(ImportIofWRE.Instance.ImportRanking(file));

            Assert.Equal("77", a.Id);
            Assert.Equal("Rossi", a.Surname);
            Assert.Equal(120, a.FootO);
            Assert.Equal(0, a.SkiO);
            Assert.Equal("formato non riconosciuto", Assert.Throws<Exception>(() => ImportIofWRE.Instance.ImportRanking(altro)).Message);
        }

        [Fact]
        public void StartAppChangesApplyOnlyOverTheCurrentValue()
        {
            DatiGara g = TestEnv.NuovaGara();
            DatiAtleta a = TestEnv.Atleta(g, 1, "Rossi", 0, 45);
            a.CalleRo = 100;
            a.Situazione = TypeSituazione.PAR;
            string file = TestEnv.File("start.csv", string.Join("\n",
                "id;type;entry;old;new",
                "1;ChipNumber;" + a.MyId + ";100;200",
                "2;StartStatus;" + a.MyId + ";PAR;NP",
                "3;StartTime;" + a.MyId + ";00:05:00;00:07:00",
                "4;StartTime;99999;00:00:00;00:01:00",
                "5;Class;99999;M21;W21"));

            List<DatiErrore> esito = ImportObterexStart.Instance.Import(file, g, true);

            Assert.Equal(200, a.CalleRo);
            Assert.Equal(TypeSituazione.NPA, a.Situazione);
            Assert.Equal(TimeSpan.Zero, a.TempoPartenza);
            Assert.Equal(new[] { TypeErrore.Info, TypeErrore.Info, TypeErrore.Warning, TypeErrore.Warning }, esito.Select(x => x.Tipo).ToArray());
            Assert.Contains("Id 99999", esito[3].Messaggio);
            Assert.Equal(5, g.GetRowLiveObterexStartLastImported(0));

            List<SLChange> nuove = ImportObterexStart.Instance.GetChanges(file, g, false);
            Assert.Equal(new[] { 1, 2, 5 }, nuove.Select(x => x.Id));
        }
    }
}
