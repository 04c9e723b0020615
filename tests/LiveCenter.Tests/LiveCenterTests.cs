using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Obterex.Engine.Dati;
using Obterex.LiveCenter;
using Obterex.Net;
using Reader.Tests;
using Xunit;

namespace LiveCenter.Tests
{
    public class LiveCenterTests
    {
        public LiveCenterTests()
        {
            Assert.NotNull(UiTest.Root);
        }

        private static List<PunchData> Run(DatiLiveConfig config, bool externalApp, Func<List<PunchData>, bool> done)
        {
            var punches = new List<PunchData>();
            using (var frm = new FrmMainLiveCenter(config, externalApp))
            {
                frm.OnPunch += a => punches.Add(a.Punch);
                frm.Show();
                Assert.True(UiTest.Wait(() => done(punches)), UiTest.Field<TextBox>(frm, "txtLog").Text);
                frm.Close();
            }
            return punches;
        }

        /// <summary>
        /// ROC rows, a Learnjoy SSE event (device and control filters) and a SIRAP frame each
        /// reach OnPunch once.
        /// </summary>
        [Fact]
        public void PunchesOfEverySourceAreRaisedOnce()
        {
            UiTest.RunUi(() =>
            {
                using (var server = new LocalServer())
                {
                    server.RocRows = new[] { "1;34;300;2026-12-14 10:05:00", "2;35;301;2026-12-14 10:06:00" };
                    server.SseEvent = "{\"type\":\"station\",\"msg\":\"punch\",\"data\":["
                        + "{\"devId\":\"A\",\"num\":\"31\",\"cardId\":\"100\",\"punchAt\":36000000},"
                        + "{\"devId\":\"A\",\"num\":\"32\",\"cardId\":\"101\",\"punchAt\":36000000},"
                        + "{\"devId\":\"B\",\"num\":\"31\",\"cardId\":\"102\",\"punchAt\":36000000}]}";
                    var config = new DatiLiveConfig
                    {
                        UseROC = true, ROCOldData = true, RocEventId = 5, RocUrl = server.Url + "getpunches.php",
                        UseLearnjoy = true, LearnjoyUrl = server.Url + "sse", LearnjoyFilter = "A", LearnjoyFilterControl = 31, LearnjoyUseLocalTime = false,
                        UseSirap = true, SirapPort = TestEnv.FreePort(),
                    };
                    var sirap = new Sirap("127.0.0.1", config.SirapPort, 10, 2, false, TimeSpan.Zero);
                    var tempi = new DatiSITempi { Callero = 200, MancaStart = true, MancaFinish = true, NumeroPunzonature = 1 };
                    tempi.CodicePunto[0] = 33;
                    tempi.TempoSplit[0] = new TimeSpan(10, 7, 0);
                    bool sent = false;
                    List<PunchData> punches = Run(config, true, p =>
                    {
                        if (!sent)
                            sirap.AddTime(tempi);
                        sent = true;
                        return p.Count >= 4 && server.Count("/getpunches.php") >= 2;
                    });
                    sirap.Stop();
                    Assert.Equal(new[] { "100@31 10:00:00", "200@33 10:07:00", "300@34 10:05:00", "301@35 10:06:00" },
                        punches.Select(p => p.Card + "@" + p.Control + " " + p.Time).OrderBy(s => s));
                    Assert.Contains("/getpunches.php?unitId=5&lastId=2", server.Requests);
                }
            });
        }

        /// <summary>A failed poll with no log subscriber does not end polling; LF-ended rows all count.</summary>
        [Fact]
        public void RocPollsAgainAfterAnErrorAndReadsEveryLine()
        {
            using (var server = new LocalServer { RocFailsFirst = true })
            {
                server.RocRows = new[] { "1;34;300;2026-12-14 10:05:00", "2;35;301;2026-12-14 10:06:00" };
                var punches = new ConcurrentQueue<PunchData>();
                var roc = new ROC(5, true, server.Url + "getpunches.php");
                roc.OnPunch += a => punches.Enqueue(a.Punch);
                roc.Start();
                Assert.True(UiTest.Wait(() => punches.Count >= 2));
                roc.Stop();
                Assert.Equal(new[] { 300, 301 }, punches.Select(p => p.Card));
            }
        }

        /// <summary>
        /// A stored control filter out of the spinner's range still loads; OK refuses a SIRAP
        /// server sending to itself, then saves.
        /// </summary>
        [Fact]
        public void SettingsRefuseASirapLoopThenSave()
        {
            UiTest.RunUi(() =>
            {
                var config = new DatiLiveConfig { LearnjoyFilterControl = 5000, UseSirap = true, SendSirapClient = true };
                using (var boxes = new TestEnv.MessageBoxes())
                using (var frm = new FrmLiveImpostazioni(config, true))
                {
                    frm.Show();
                    Application.DoEvents();
                    UiTest.Field<TextBox>(frm, "txtROCEventId").Text = "7";
                    UiTest.Field<Button>(frm, "cmdOk").PerformClick();
                    Assert.Equal(DialogResult.None, frm.DialogResult);
                    Assert.Equal(0, config.RocEventId);
                    Assert.Single(boxes.Texts);
                    UiTest.Field<TextBox>(frm, "txtSendSirapPort").Text = "10001";
                    UiTest.Field<Button>(frm, "cmdOk").PerformClick();
                    frm.Close();
                }
                Assert.Equal(7, config.RocEventId);
                Assert.Equal(10001, config.SendSirapClientPort);
            });
        }

        /// <summary>
        /// The punches of a USB station (the stand-in's, from its data file) are raised and sent
        /// to the race web server as radio times.
        /// </summary>
        [Fact]
        public void UsbStationPunchesAreRaisedAndSentToObterex()
        {
            UiTest.RunUi(() =>
            {
                string file = Path.Combine(UiTest.Root, "station.txt");
                File.WriteAllLines(file, new[] { "station no=31 mode=2 extended=1 autosend=1", "backup card=2345678 time=10:05:00", "backup card=7654321 time=10:06:10" });
                Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", file);
                using (var server = new LocalServer())
                {
                    var uri = new Uri(server.Url);
                    var config = new DatiLiveConfig { UseUsb1 = true, Usb1 = "SPORTident station 31", SendObterex = true, ObterexAddress = uri.Host, ObterexPort = uri.Port };
                    List<PunchData> punches = Run(config, true, p => p.Count >= 2 && server.Requests.Count >= 2);
                    Assert.Equal(new[] { "2345678@31 10:05:00", "7654321@31 10:06:10" }, punches.Select(p => p.Card + "@" + p.Control + " " + p.Time));
                    Assert.Equal(new[] { "/radiotime.html?card=2345678&point=31&time=10:05:00.0", "/radiotime.html?card=7654321&point=31&time=10:06:10.0" }, server.Requests);
                }
            });
        }
    }
}
