using System;
using System.Collections.Concurrent;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.ServiceModel;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Net;
using RadioSender.SiSOAP3;
using Reader.Tests;
using Xunit;

namespace RadioSender.Tests
{
    /// <summary>
    /// Each source's punches, connected through the main window, reach the punch list once and the
    /// race web server (a local listener answering as 018's server does, or that server itself) as
    /// the page of their kind.
    /// </summary>
    public class RadioSenderTests
    {
        static RadioSenderTests()
        {
            // The user settings are saved under the user's data folders.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(UiTest.Root, "data"));
            Environment.SetEnvironmentVariable("HOME", Path.Combine(UiTest.Root, "home"));
        }

        private static int FreePort()
        {
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        /// <summary>The race web server: keeps each request; the first Fails answers name an error.</summary>
        private sealed class Web : IDisposable
        {
            private readonly HttpListener listener = new HttpListener();
            public readonly int Port = FreePort();
            public readonly ConcurrentQueue<string> Requests = new ConcurrentQueue<string>();
            public int Fails;

            public Web()
            {
                listener.Prefixes.Add("http://127.0.0.1:" + Port + "/");
                listener.Start();
                new Thread(() =>
                {
                    try
                    {
                        while (true)
                        {
                            HttpListenerContext c = listener.GetContext();
                            Requests.Enqueue(c.Request.RawUrl);
                            byte[] b = Encoding.UTF8.GetBytes("<html><body><h1>" + (Interlocked.Decrement(ref Fails) >= 0 ? "Missing time" : "Ok") + "</h1></body></html>");
                            c.Response.OutputStream.Write(b, 0, b.Length);
                            c.Response.Close();
                        }
                    }
                    catch (Exception)
                    {
                    }
                }) { IsBackground = true }.Start();
            }

            public string[] Sorted => Requests.OrderBy(r => r).ToArray();

            public void Dispose() => listener.Close();
        }

        /// <summary>The main window as Program.Main opens it, from the default settings, sending to web.</summary>
        private static MainForm Open(int port)
        {
            Properties.Settings.Default.Reset();
            MainForm form = Program.MainForm = new MainForm();
            form.Show();
            UiTest.Field<ComboBox>(form, "cmbServer").Text = "127.0.0.1";
            UiTest.Field<TextBox>(form, "txtPorta").Text = port.ToString();
            form.send_to_obterex.Checked = true;
            return form;
        }

        private static string Log(MainForm form) => UiTest.Field<TextBox>(form, "txtLog").Text;

        private static void Check(MainForm form, string name) => UiTest.Field<CheckBox>(form, name).Checked = true;

        private static void Type(MainForm form, string name, string text) => UiTest.Field<TextBox>(form, name).Text = text;

        /// <summary>
        /// The station reports its mode and battery, then sends its punches; one sent twice is
        /// forwarded once, and the CSV export marks both as sent.
        /// </summary>
        [Fact]
        public void StationPunchesAreForwardedOnceAndExported()
        {
            string file = Path.Combine(UiTest.Root, "station.txt");
            File.WriteAllLines(file, new[] { "station no=31 mode=2 autosend=1 battery=Battery_30%_3.05V battdate=2024-03-01",
                "backup card=123456 time=10:05:00", "backup card=123456 time=10:05:00", "backup card=123457 time=10:06:00" });
            Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", file);
            UiTest.RunUi(() =>
            {
                using (var web = new Web())
                {
                    MainForm form = Open(web.Port);
                    // A port as Windows names it: this machine may have none.
                    form.ComComboBoxesList[0].Items.Add("COM4");
                    form.ComComboBoxesList[0].SelectedItem = "COM4";
                    form.connect_btn.PerformClick();
                    Assert.True(UiTest.Wait(() => web.Requests.Count == 2 && form.passaggi.Count == 2 && form.passaggi.All(p => p.inviato)));
                    string csv = Path.Combine(UiTest.Root, "radio.csv");
                    form.EsportaCsv(csv);
                    form.connect_btn.PerformClick();
                    form.Close();
                    Assert.Contains("COM4 (38400): CONTROL, batteria OK", Log(form));
                    Assert.Equal(new[] { "/radiotime.html?card=123456&time=10.05.00&point=31", "/radiotime.html?card=123457&time=10.06.00&point=31" }, web.Sorted);
                    string[] lines = File.ReadAllLines(csv);
                    Assert.Equal(3, lines.Length);
                    Assert.StartsWith("123456;31;2;10.05.00;", lines[1]);
                    Assert.EndsWith(";1", lines[1]);
                }
            });
            Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", null);
        }

        /// <summary>Only the unit's punches are read; a repeated one goes once, a finish station's to finish.html.</summary>
        [Fact]
        public void RocPunchesOfTheUnitAreForwardedOnce()
        {
            UiTest.RunUi(() =>
            {
                using (var web = new Web())
                using (var roc = new ROC.RocServer(FreePort()))
                {
                    DateTime t = DateTime.Today.AddHours(10).AddMinutes(5);
                    roc.Add(5, 31, 300, t);
                    roc.Add(6, 32, 301, t);
                    roc.Add(5, 31, 300, t);
                    roc.Add(5, 2, 302, t);
                    MainForm form = Open(web.Port);
                    Check(form, "chkRoc");
                    Type(form, "txtRocUrl", roc.Url);
                    Type(form, "txtRocEvento", "5");
                    form.connect_btn.PerformClick();
                    Assert.True(UiTest.Wait(() => form.passaggi.Count == 2 && web.Requests.Count == 2));
                    form.connect_btn.PerformClick();
                    form.Close();
                    Assert.Contains("Collegamento riuscito al server ROC", Log(form));
                    Assert.Equal(new[] { "/finish.html?card=302&time=10.05.00", "/radiotime.html?card=300&time=10.05.00&point=31" }, web.Sorted);
                }
            });
        }

        /// <summary>Polling goes on past several empty answers: a punch that comes later still arrives.</summary>
        [Fact]
        public void RocPollingGoesOnPastEmptyAnswers()
        {
            UiTest.RunUi(() =>
            {
                using (var web = new Web())
                using (var roc = new ROC.RocServer(FreePort()))
                {
                    MainForm form = Open(web.Port);
                    Check(form, "chkRoc");
                    Type(form, "txtRocUrl", roc.Url);
                    Type(form, "txtRocEvento", "5");
                    form.connect_btn.PerformClick();
                    Assert.True(UiTest.Wait(() => Log(form).Contains("Collegamento riuscito al server ROC")));
                    Thread.Sleep(3000);
                    roc.Add(5, 31, 300, DateTime.Today.AddHours(10));
                    Assert.True(UiTest.Wait(() => form.passaggi.Count == 1 && web.Requests.Count == 1), Log(form));
                    form.connect_btn.PerformClick();
                    form.Close();
                }
            });
        }

        /// <summary>A finish of an athlete of the race open in 018's web server is sent once and marked sent.</summary>
        [Fact]
        public void AFinishOfARaceAthleteIsSentOnceToTheRaceWebServer()
        {
            TestEnv.Atleta(TestEnv.NuovaGara(), 700, TypeSituazione.GAR);
            int port = FreePort(), arrivi = 0;
            ORHttpServer.Start(port);
            ORHttpServer.Server.OnFinish += (card, tempo) => Interlocked.Increment(ref arrivi);
            try
            {
                UiTest.RunUi(() =>
                {
                    MainForm form = Open(port);
                    Passaggio.HandlePassaggio("Prova", "10.40.00", 2, 4, 700);
                    Assert.True(UiTest.Wait(() => form.passaggi[0].inviato), Log(form));
                    form.Close();
                    Assert.Equal(1, arrivi);
                });
            }
            finally
            {
                ORHttpServer.Stop();
            }
        }

        /// <summary>018's SIRAP sender's frames: a control below 31 is a finish.</summary>
        [Fact]
        public void SirapFramesAreForwardedByTheirControl()
        {
            UiTest.RunUi(() =>
            {
                using (var web = new Web())
                {
                    int port = FreePort();
                    MainForm form = Open(web.Port);
                    Check(form, "chkSirap");
                    form.SIRAP_server_port.Text = port.ToString();
                    form.connect_btn.PerformClick();
                    Assert.True(UiTest.Wait(() => Log(form).Contains("Server SIRAP inizializzato")));
                    var sirap = new Sirap("127.0.0.1", port, 10, 2, false, TimeSpan.Zero);
                    var split = new DatiSITempi { Callero = 4567, MancaStart = true, MancaFinish = true, NumeroPunzonature = 1 };
                    split.CodicePunto[0] = 31;
                    split.TempoSplit[0] = new TimeSpan(10, 0, 0);
                    sirap.AddTime(split);
                    Assert.True(UiTest.Wait(() => web.Requests.Count == 1));
                    sirap.AddTime(new DatiSITempi { Callero = 4568, MancaStart = true, MancaFinish = false, TempoArrivoSportIdent = new TimeSpan(10, 30, 0) });
                    Assert.True(UiTest.Wait(() => web.Requests.Count == 2));
                    sirap.Stop();
                    Assert.True(UiTest.Wait(() => Log(form).Contains("si è disconnesso")));
                    form.connect_btn.PerformClick();
                    form.Close();
                    Assert.Equal(new[] { "/finish.html?card=4568&time=10:30:00.000", "/radiotime.html?card=4567&time=10:00:00.000&point=31" }, web.Sorted);
                }
            });
        }

        /// <summary>A frame that arrives in two parts is read whole.</summary>
        [Fact]
        public void SirapFrameInTwoPartsIsForwardedOnce()
        {
            UiTest.RunUi(() =>
            {
                using (var web = new Web())
                {
                    int port = FreePort();
                    MainForm form = Open(web.Port);
                    Check(form, "chkSirap");
                    form.SIRAP_server_port.Text = port.ToString();
                    form.connect_btn.PerformClick();
                    Assert.True(UiTest.Wait(() => Log(form).Contains("Server SIRAP inizializzato")));
                    byte[] frame = new byte[36];
                    BitConverter.GetBytes((short)31).CopyTo(frame, 22);
                    BitConverter.GetBytes(4567).CopyTo(frame, 24);
                    BitConverter.GetBytes(3600000).CopyTo(frame, 32);
                    using (var client = new TcpClient("127.0.0.1", port) { NoDelay = true })
                    {
                        Assert.True(UiTest.Wait(() => Log(form).Contains("SIRAP Connesso client")));
                        client.GetStream().Write(frame, 0, 20);
                        DateTime pausa = DateTime.Now.AddMilliseconds(500);
                        UiTest.Wait(() => DateTime.Now > pausa);
                        client.GetStream().Write(frame, 20, 16);
                        Assert.True(UiTest.Wait(() => web.Requests.Count == 1));
                    }
                    Assert.True(UiTest.Wait(() => Log(form).Contains("si è disconnesso")));
                    form.connect_btn.PerformClick();
                    form.Close();
                    Assert.Equal(new[] { "/radiotime.html?card=4567&time=10:00:00.000&point=31" }, web.Sorted);
                }
            });
        }

        /// <summary>
        /// The service's error for an unknown event is shown; the stamps of the event, old and new,
        /// are forwarded with their milliseconds, a finish-mode stamp to finish.html.
        /// </summary>
        [Fact]
        public void SitosStampsAreForwardedAndAnUnknownEventIsReported()
        {
            UiTest.RunUi(() =>
            {
                using (var web = new Web())
                using (var sitos = new SITOS.SitosServer(FreePort(), "chiave"))
                {
                    sitos.AddEvent(7, "Gara di prova");
                    sitos.Add(7, 500, 33, 2, DateTime.Today.Add(new TimeSpan(0, 10, 5, 0, 45)));
                    sitos.Add(8, 501, 34, 2, DateTime.Today.AddHours(10));
                    // The client as CreateClient makes it from the program's configuration, pointed at this test's port.
                    typeof(SiTosControl).GetMethod("CreateClient", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new object[] { "chiave" });
                    var client = (StampsPortClient)typeof(SiTosControl).GetField("client", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);
                    client.Endpoint.Address = new EndpointAddressBuilder(client.Endpoint.Address) { Uri = new Uri(sitos.Url) }.ToEndpointAddress();
                    MainForm form = Open(web.Port);
                    Type(form, "txtTosApiKey", "chiave");
                    Type(form, "txtTosEvento", "9");
                    UiTest.Field<Button>(form, "btnTestTos").PerformClick();
                    Assert.True(UiTest.Wait(() => Log(form).Contains("Evento non valido o non esistente")), Log(form));
                    Check(form, "chkTos");
                    Type(form, "txtTosEvento", "7");
                    form.TOS_receive_old_data.Checked = true;
                    form.connect_btn.PerformClick();
                    Assert.True(UiTest.Wait(() => web.Requests.Count == 1));
                    sitos.Add(7, 502, 35, 4, DateTime.Today.AddHours(10).AddMinutes(6));
                    Assert.True(UiTest.Wait(() => web.Requests.Count == 2));
                    form.connect_btn.PerformClick();
                    form.Close();
                    Assert.Contains("evento: Gara di prova", Log(form));
                    Assert.Equal(new[] { "/finish.html?card=502&time=10.06.00,000", "/radiotime.html?card=500&time=10.05.00,045&point=33" }, web.Sorted);
                }
            });
        }

        /// <summary>A finish file's lines go to finish.html, their times padded to h:mm:ss.</summary>
        [Fact]
        public void MpFinishFileLinesAreForwarded()
        {
            string dir = Path.Combine(UiTest.Root, "mp");
            Directory.CreateDirectory(dir);
            UiTest.RunUi(() =>
            {
                using (var web = new Web())
                {
                    MainForm form = Open(web.Port);
                    Check(form, "chkMp");
                    Type(form, "txtMpCartella", dir);
                    form.connect_btn.PerformClick();
                    Assert.True(UiTest.Wait(() => form.BranevanActive));
                    Thread.Sleep(500);
                    File.WriteAllText(Path.Combine(dir, "timeF.txt"), "77#5:23.4\nriga senza tempo\n");
                    Assert.True(UiTest.Wait(() => web.Requests.Count == 1));
                    form.connect_btn.PerformClick();
                    form.Close();
                    Assert.Equal(new[] { "/finish.html?card=77&time=00:05:23.4" }, web.Sorted);
                }
            });
        }

        /// <summary>A refused send is tried again when TRY_AGAIN is set, else it is logged.</summary>
        [Fact]
        public void ARefusedSendIsTriedAgainOrLogged()
        {
            UiTest.RunUi(() =>
            {
                using (var web = new Web { Fails = 1 })
                {
                    MainForm form = Open(web.Port);
                    Passaggio.HandlePassaggio("Prova", "10.05.00", 31, 0, 600);
                    Assert.True(UiTest.Wait(() => web.Requests.Count == 2 && form.passaggi[0].inviato));
                    Properties.Settings.Default.TRY_AGAIN = false;
                    web.Fails = 1;
                    Passaggio.HandlePassaggio("Prova", "10.06.00", 31, 0, 601);
                    Assert.True(UiTest.Wait(() => Log(form).Contains("Errore invio a Obterex del passaggio 601 alle 10.06.00: risposta non valida del server")));
                    form.Close();
                    Assert.Equal(3, web.Requests.Count);
                    Assert.False(form.passaggi[1].inviato);
                }
            });
        }
    }
}
