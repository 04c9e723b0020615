using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Runtime.CompilerServices;
using System.Threading;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Xunit;

namespace Net.Tests
{
    /// <summary>
    /// The engine and the servers are process-wide, so the tests run one after the other.
    /// </summary>
    [CollectionDefinition("net", DisableParallelization = true)]
    public class NetCollection
    {
    }

    /// <summary>
    /// Points the engine's data and temp folders at a new temp folder before the engine is first
    /// touched, builds a small race and gives free loopback ports.
    /// </summary>
    internal static class TestEnv
    {
        public static readonly string Root;

        static TestEnv()
        {
            Root = Path.Combine(Path.GetTempPath(), "net-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(Root, "tmp"));
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("APPDATA", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(Root, "tmp"));
            Avvia();
        }

        /// <summary>
        /// Mono may start the engine as soon as it compiles a method that names it, so the engine
        /// is named only in a method compiled after the folders above are set.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static void Avvia()
        {
            MyEngine.Instance.MaxAtleti = 50;
        }

        public static void Init()
        {
        }

        /// <summary>
        /// A started race (made current) at 10:00 with course A (31-32-33), class M21 and one
        /// classified athlete, Rossi, bib 1, card 1001, started at 10:00 and finished at 10:40.
        /// </summary>
        public static DatiGara NuovaGara()
        {
            MyEngine.Instance.NuovoProgetto(Path.Combine(Root, Guid.NewGuid().ToString("N") + ".og4"), TypeProgetto.SingleDay);
            DatiProgetto p = MyEngine.Instance.Progetto;
            p.Gara = p.CreaNuovaGara();
            DatiGara g = p.Gara;
            g.DescrizioneGara = "Gara di prova";
            g.DataGara = new DateTime(2026, 12, 14);
            DatiPercorso per = new DatiPercorso { Nome = "A", NumeroPunti = 3 };
            per.SequenzaPunti[0] = 31;
            per.SequenzaPunti[1] = 32;
            per.SequenzaPunti[2] = 33;
            g.AddPercorso(per);
            g.AddCategoria(new DatiCategoria { Nome = "M21", NomeBreve = "M21", Percorso = "A" });
            DatiAtleta a = new DatiAtleta { Pettorale = 1, Cognome = "Rossi", Nome = "Mario", Categoria = "M21", Societa = "Club", CalleRo = 1001 };
            a.TempoPartenza = new TimeSpan(10, 0, 0);
            a.TempoArrivo = new TimeSpan(10, 40, 0);
            a.Situazione = TypeSituazione.CLA;
            g.AddAtleta(a);
            a.CalcolaTempoTotale(g);
            g.StatoGara = TypeStatoGara.Partenza;
            return g;
        }

        public static int FreePort()
        {
            TcpListener l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        /// <summary>
        /// GET on this machine: the status, the headers and the body.
        /// </summary>
        public static string Get(int port, string path, out HttpStatusCode status, out WebHeaderCollection headers)
        {
            HttpWebRequest req = (HttpWebRequest)WebRequest.Create(string.Format("http://127.0.0.1:{0}/{1}", port, path));
            req.Timeout = 10000;
            HttpWebResponse resp;
            try
            {
                resp = (HttpWebResponse)req.GetResponse();
            }
            catch (WebException ex) when (ex.Response != null)
            {
                resp = (HttpWebResponse)ex.Response;
            }
            using (resp)
            using (StreamReader r = new StreamReader(resp.GetResponseStream()))
            {
                status = resp.StatusCode;
                headers = resp.Headers;
                return r.ReadToEnd();
            }
        }

        public static string Get(int port, string path)
        {
            HttpStatusCode status;
            WebHeaderCollection headers;
            string body = Get(port, path, out status, out headers);
            Assert.Equal(HttpStatusCode.OK, status);
            return body;
        }

        /// <summary>
        /// Waits (at most 10 s) for the handle a server thread sets.
        /// </summary>
        public static void Wait(WaitHandle h)
        {
            Assert.True(h.WaitOne(10000), "nothing arrived in 10 s");
        }
    }
}
