using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Net;
using System.Threading;
using System.Xml;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Net;
using Xunit;

namespace Net.Tests
{
    /// <summary>
    /// The race web server as 011 starts it, on a free port, with a race loaded; clients as the
    /// reader programs (012, 025), Crono (005) and the other stations use them, on 127.0.0.1.
    /// </summary>
    [Collection("net")]
    public class WebServerTests : IDisposable
    {
        private readonly DatiGara Gara;
        private readonly int Port;
        private readonly string Url;

        public WebServerTests()
        {
            TestEnv.Init();
            Gara = TestEnv.NuovaGara();
            Port = TestEnv.FreePort();
            Url = "http://127.0.0.1:" + Port;
            ORHttpServer.Start(Port);
        }

        public void Dispose()
        {
            ORHttpServer.Stop();
        }

        [Fact]
        public void RaceInfoResultsAndFolderFilesAreServed()
        {
            HttpStatusCode status;
            WebHeaderCollection headers;
            string info = TestEnv.Get(Port, "ORServer.raceinfo.jsp", out status, out headers);
            Assert.Equal(HttpStatusCode.OK, status);
            Assert.Contains("\"desc\":\"Gara di prova\"", info);
            Assert.Equal("application/json", headers["Content-Type"]);
            Assert.Equal("*", headers["Access-Control-Allow-Origin"]);
            Assert.Contains("no-cache", headers["Cache-Control"]);

            string results = TestEnv.Get(Port, "ORServer.classifica_M21.jsp");
            Assert.Contains("\"nome\": \"Rossi Mario\",\"tempo\": \"00:40:00\"", results);

            File.WriteAllText(Path.Combine(ORHttpServer.Server.Folder, "pagina.html"), "<p>pagina</p>");
            Assert.Equal("<p>pagina</p>", TestEnv.Get(Port, "pagina.html?x=1", out status, out headers));
            Assert.Equal("text/html", headers["Content-Type"]);
            Assert.Null(headers["Cache-Control"]);
            Assert.Equal("*", headers["Access-Control-Allow-Origin"]);

            TestEnv.Get(Port, "manca.html", out status, out headers);
            Assert.Equal(HttpStatusCode.NotFound, status);
        }

        [Fact]
        public void StoppedServerFreesItsPortForTheNextStart()
        {
            TestEnv.Get(Port, "ORServer.raceinfo.jsp");
            ORHttpServer.Stop();
            Assert.Null(ORHttpServer.Server);
            // As 011's server reset does.
            Thread.Sleep(500);
            ORHttpServer.Start(Port);
            Assert.Contains("Gara di prova", TestEnv.Get(Port, "ORServer.raceinfo.jsp"));
        }

        [Fact]
        public void CardReadsAndFinishesReachTheProgram()
        {
            string cardXml = null;
            CronoData crono = null;
            ManualResetEvent card = new ManualResetEvent(false), finish = new ManualResetEvent(false);
            ORHttpServer.Server.CardIn += xml => { cardXml = xml; card.Set(); };
            ORHttpServer.Server.OnGenericCallback += (type, data) =>
            {
                if (type == WebCallbackType.CronoFinish) { crono = (CronoData)data; finish.Set(); }
            };

            DatiSITempi tempi = new DatiSITempi { Callero = 1001, TempoPartenzaSportident = new TimeSpan(10, 0, 0), TempoArrivoSportIdent = new TimeSpan(10, 41, 30) };
            new CalleroResults(Url, 3, false).AddTime(tempi);
            TestEnv.Wait(card);
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(cardXml);
            DatiSITempi letti = new DatiSITempi();
            letti.FromXml(doc.DocumentElement);
            Assert.Equal(1001, letti.Callero);
            Assert.Equal(new TimeSpan(10, 41, 30), letti.TempoArrivoSportIdent);

            GenericSendData<CronoData> send = new GenericSendData<CronoData>(Url, 3, false);
            send.AddData(new CronoData { Pettorale = 1, Tempo = new TimeSpan(10, 42, 0) });
            TestEnv.Wait(finish);
            Assert.Equal(1, crono.Pettorale);
            Assert.Equal(new TimeSpan(10, 42, 0), crono.Tempo);
            Assert.False(crono.Annullato);

            Assert.Contains("Ok;Rossi Mario;Club;", TestEnv.Get(Port, "finish.html?card=1001&time=10:43:00"));
            Assert.Contains(";00:43:00", TestEnv.Get(Port, "finish.html?card=1001&time=10:43:00"));
            Assert.Contains("Card not valid", TestEnv.Get(Port, "finish.html?card=x&time=10:43:00"));
        }

        [Fact]
        public void CardReadsAddedBackToBackEachReachTheProgramOnce()
        {
            List<int> cards = new List<int>();
            ORHttpServer.Server.CardIn += xml =>
            {
                XmlDocument doc = new XmlDocument();
                doc.LoadXml(xml);
                DatiSITempi letti = new DatiSITempi();
                letti.FromXml(doc.DocumentElement);
                lock (cards) cards.Add(letti.Callero);
            };
            CalleroResults results = new CalleroResults(Url, 3, false);
            for (int card = 1001; card <= 1005; card++)
                results.AddTime(new DatiSITempi { Callero = card, TempoArrivoSportIdent = new TimeSpan(10, 41, 30) });
            for (int t = 0; t < 100 && results.Queue > 0; t++)
                Thread.Sleep(100);
            Thread.Sleep(500);
            lock (cards) Assert.Equal(new[] { 1001, 1002, 1003, 1004, 1005 }, cards.OrderBy(c => c).ToArray());
        }

        [Fact]
        public void AthleteSentByAnotherStationChangesTheRaceUnlessChangedSince()
        {
            DatiAtleta rossi = Gara.GetAtletaFromCallero(1001);
            DateTime letto = DateTime.Now;
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(TestEnv.Get(Port, "atleta.xml?id=" + rossi.MyId));
            DatiAtleta copia = new DatiAtleta();
            copia.FromXml(doc.SelectSingleNode("atweb/atleta"), true);
            copia.TempoArrivo = new TimeSpan(10, 45, 0);
            string risposta;

            Assert.Null(ORHttpServer.SendUpdateAtletaSync(Url, copia, letto.AddMinutes(-1), Gara, out risposta));
            Assert.Contains("id=\"202\"", risposta);
            Assert.Equal(new TimeSpan(10, 40, 0), rossi.TempoArrivo);

            Assert.Null(ORHttpServer.SendUpdateAtletaSync(Url, copia, DateTime.Now, Gara, out risposta));
            Assert.Contains("id=\"0\"", risposta);
            Assert.Equal(new TimeSpan(10, 45, 0), rossi.TempoArrivo);

        }

        [Fact]
        public void ChangesQueuedByOtherProgramsReachTheirPages()
        {
            ChangeData cardChange = null, courseChange = null;
            ManualResetEvent done = new ManualResetEvent(false);
            ORHttpServer.Server.OnGenericCallback += (type, data) =>
            {
                if (type == WebCallbackType.ChangeCard) cardChange = (ChangeData)data;
                if (type == WebCallbackType.ChangeCourse) { courseChange = (ChangeData)data; done.Set(); }
            };
            GenericSendData<ChangeData> send = new GenericSendData<ChangeData>(Url, 3, false);
            send.AddData(new ChangeData { Type = WebCallbackType.ChangeCard, Pettorale = 1, Card2 = 2002 });
            send.AddData(new ChangeData { Type = WebCallbackType.ChangeCourse, Pettorale = 1, Name = "A" });
            TestEnv.Wait(done);
            Assert.Equal(2002, cardChange.Card2);
            Assert.Equal(1, courseChange.Pettorale);
            Assert.Equal("A", courseChange.Name);
        }
    }
}
