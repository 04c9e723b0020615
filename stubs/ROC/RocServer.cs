// Stand-in for ROC, the online service that collects radio-control punches (an outside server, not
// to be had here). A small HTTP server on 127.0.0.1 answering GET ?unitId=U&lastId=N[&date=yyyy-MM-dd]
// with the punches of unit U after id N (of that date), one a line: id;station;card;yyyy-MM-dd HH:mm:ss.
// Punches come from Add or, run as a program (ROC.exe [port], default 8091), one a line on standard
// input: UNIT STATION CARD [yyyy-MM-dd HH:mm:ss] (now when no time is given); end of input stops it.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;

namespace ROC
{
    public class RocServer : IDisposable
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly List<Tuple<long, DateTime, string>> punches = new List<Tuple<long, DateTime, string>>();

        /// <summary>The address to poll, e.g. http://127.0.0.1:8091/roc.</summary>
        public string Url { get; }

        public RocServer(int port)
        {
            Url = "http://127.0.0.1:" + port + "/roc";
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        /// <summary>A punch of unit at station by card; its id is the next one.</summary>
        public void Add(long unit, int station, int card, DateTime time)
        {
            lock (punches)
                punches.Add(Tuple.Create(unit, time, string.Join(";", punches.Count + 1, station, card, time.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))));
        }

        private void Serve()
        {
            while (listener.IsListening)
            {
                HttpListenerContext c;
                try
                {
                    c = listener.GetContext();
                }
                catch (Exception)
                {
                    return;
                }
                var q = c.Request.QueryString;
                string answer;
                long unit;
                int lastId;
                if (!long.TryParse(q["unitId"], out unit) || !int.TryParse(q["lastId"], out lastId))
                {
                    c.Response.StatusCode = 400;
                    answer = "unitId and lastId needed";
                }
                else
                    lock (punches)
                        answer = string.Join("\r\n", punches.Skip(Math.Max(lastId, 0))
                            .Where(p => p.Item1 == unit && (q["date"] == null || p.Item2.ToString("yyyy-MM-dd") == q["date"])).Select(p => p.Item3));
                byte[] b = Encoding.UTF8.GetBytes(answer);
                c.Response.ContentType = "text/plain";
                c.Response.OutputStream.Write(b, 0, b.Length);
                c.Response.Close();
            }
        }

        public void Dispose()
        {
            listener.Close();
        }

        public static void Main(string[] args)
        {
            using (var server = new RocServer(args.Length > 0 ? int.Parse(args[0]) : 8091))
            {
                Console.WriteLine("ROC stand-in at " + server.Url + "; punches: UNIT STATION CARD [yyyy-MM-dd HH:mm:ss]");
                string line;
                while ((line = Console.ReadLine()) != null)
                {
                    string[] w = line.Split((char[])null, 4, StringSplitOptions.RemoveEmptyEntries);
                    if (w.Length >= 3)
                        server.Add(long.Parse(w[0]), int.Parse(w[1]), int.Parse(w[2]), w.Length > 3 ? DateTime.Parse(w[3], CultureInfo.InvariantCulture) : DateTime.Now);
                }
            }
        }
    }
}
