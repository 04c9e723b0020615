using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Reader.Forms;
using Xunit;

namespace Reader.Tests
{
    public class ReaderTests
    {
        public ReaderTests()
        {
            Assert.NotNull(UiTest.Root);
        }

        [Fact]
        public void CardPutOnTheStationReachesOnCardIn()
        {
            UiTest.RunUi(() =>
            {
                TestEnv.Station("card no=2345678 start=10:00:00 finish=10:31:15 punches=31@10:05:00,32@10:12:30");
                var cards = new List<int>();
                using (var frm = new FrmCard())
                {
                    frm.OnCardIn += cards.Add;
                    TestEnv.Connect(frm);
                    Assert.True(UiTest.Wait(() => cards.Count > 0));
                    Assert.Equal("2345678", UiTest.Field<Label>(frm, "lblCard").Text);
                    frm.Close();
                }
                Assert.Equal(new[] { 2345678 }, cards);
            });
        }

        /// <summary>An open that fails (no station answers) leaves a later open free to connect.</summary>
        [Fact]
        public void OpenAfterAFailedOpenConnects()
        {
            UiTest.RunUi(() =>
            {
                Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", null);
                using (var frm = new FrmBackup())
                {
                    TestEnv.Connect(frm);
                    RichTextBox log = UiTest.Field<RichTextBox>(frm, "txtLog");
                    Assert.DoesNotContain("Stazione connessa", log.Text);
                    TestEnv.Station("station no=31 mode=2 extended=1");
                    TestEnv.Click(frm, "cmdApriConnessione");
                    Assert.Contains("Stazione connessa", log.Text);
                    frm.Close();
                }
            });
        }

        /// <summary>
        /// Extended records (8 bytes, dated): a punch of another day is left out by the date
        /// filter; then the cards read are marked "in race" and the unread ones "not started".
        /// </summary>
        [Fact]
        public void BackupReadMarksReadCardsInRaceAndOthersNotStarted()
        {
            UiTest.RunUi(() =>
            {
                DatiGara g = TestEnv.NuovaGara();
                DatiAtleta letto = TestEnv.Atleta(g, 2345678, TypeSituazione.PAR);
                DatiAtleta assente = TestEnv.Atleta(g, 7654321, TypeSituazione.PAR);
                DatiAtleta altroGiorno = TestEnv.Atleta(g, 222222, TypeSituazione.PAR);
                TestEnv.Station("station no=31 mode=2 extended=1",
                    "backup card=2345678 time=10:05:00",
                    "backup card=222222 time=10:06:00 date=2020-05-01",
                    "backup card=8888888 time=10:07:00");
                List<int> lette = null;
                using (var frm = new FrmBackup())
                {
                    frm.OnModifiche += l => lette = l;
                    TestEnv.Connect(frm);
                    UiTest.Field<CheckBox>(frm, "chkFiltra").Checked = true;
                    UiTest.Field<DateTimePicker>(frm, "dtFiltroData").Value = DateTime.Today;
                    TestEnv.Click(frm, "cmdLeggi");
                    RichTextBox log = UiTest.Field<RichTextBox>(frm, "txtLog");
                    Assert.True(UiTest.Wait(() => log.Text.Contains("Lettura Completata")), log.Text);
                    TestEnv.Click(frm, "cmdModificheRapide");
                    TestEnv.Click(frm, "cmdGA");
                    TestEnv.Click(frm, "cmdNP");
                    Assert.Contains("8888888", log.Text);
                    frm.Close();
                }
                Assert.Equal(new[] { 2345678, 8888888 }, lette);
                Assert.Equal(TypeSituazione.GAR, letto.Situazione);
                Assert.Equal(TypeSituazione.NPA, assente.Situazione);
                Assert.Equal(TypeSituazione.NPA, altroGiorno.Situazione);
            });
        }

        /// <summary>Old records (6 bytes): SI5 cards keep their series above 65535.</summary>
        [Fact]
        public void BackupReadInTheOldProtocolKeepsTheCardSeries()
        {
            UiTest.RunUi(() =>
            {
                TestEnv.Station("station no=31 mode=2 extended=0",
                    "backup card=312345 time=10:05:00",
                    "backup card=54321 time=10:06:00");
                List<int> lette = null;
                using (var frm = new FrmBackup())
                {
                    frm.OnModifiche += l => lette = l;
                    TestEnv.Connect(frm);
                    TestEnv.Click(frm, "cmdLeggi");
                    RichTextBox log = UiTest.Field<RichTextBox>(frm, "txtLog");
                    Assert.True(UiTest.Wait(() => log.Text.Contains("Lettura Completata")), log.Text);
                    Assert.Contains("Non Esteso", log.Text);
                    TestEnv.Click(frm, "cmdModificheRapide");
                    frm.Close();
                }
                Assert.Equal(new[] { 312345, 54321 }, lette);
            });
        }

        /// <summary>
        /// A PM athlete missing control 32 gets it from the station's backup, in course order,
        /// once even though the card punched the station twice.
        /// </summary>
        [Fact]
        public void VerificaPMFillsTheMissingControlOnce()
        {
            UiTest.RunUi(() =>
            {
                DatiGara g = TestEnv.NuovaGara();
                DatiAtleta pm = TestEnv.Atleta(g, 2345678, TypeSituazione.MAN, 31, 33);
                TestEnv.Station("station no=32 mode=2 extended=1",
                    "backup card=2345678 time=10:12:30",
                    "backup card=2345678 time=10:12:35");
                using (var frm = new FrmVerificaPM(true))
                {
                    TestEnv.Connect(frm);
                    TestEnv.Click(frm, "cmdLeggi");
                    RichTextBox log = UiTest.Field<RichTextBox>(frm, "txtLog");
                    Assert.True(UiTest.Wait(() => log.Text.Contains("Lettura Completata")), log.Text);
                    frm.Close();
                }
                Assert.Equal(3, pm.NumeroPunti);
                Assert.Equal(new[] { 31, 32, 33 }, pm.CodicePunto.Take(3));
                Assert.Equal(new TimeSpan(10, 12, 30), pm.TempoSplit[1]);
            });
        }
    }
}
