// Stand-in for the SITOS (SportIdent Center) stamps service, an online SOAP service (an outside
// server, not to be had here). A small SOAP 1.1 server on 127.0.0.1 (path /stamps/soap) answering
// SelectEventNameById, SelectStampsCount and SelectStampListFromEvent from the events and punches it
// is given; a request whose SI_Verification header carries another API key gets error 10, an unknown
// event error 4, an offset past the end error 6. Run as a program (SITOS.exe [port [apikey]], default
// 8453, no key) it reads one item a line on standard input: "event ID NAME", or a punch
// "ID CARD CONTROL MODE [yyyy-MM-dd HH:mm:ss.fff]" (now when no time is given); end of input stops it.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Security;
using System.Text;
using System.Threading;
using System.Xml;

namespace SITOS
{
    public class SitosServer : IDisposable
    {
        private const string Ns = "https://www.sportident.com:8453/stamps/soap";
        private readonly HttpListener listener = new HttpListener();
        private readonly string apiKey;
        private readonly Dictionary<long, string> events = new Dictionary<long, string>();
        private readonly List<Tuple<long, int, int, int, DateTime>> stamps = new List<Tuple<long, int, int, int, DateTime>>();

        public string Url { get; }

        public SitosServer(int port, string apiKey)
        {
            this.apiKey = apiKey ?? "";
            Url = "http://127.0.0.1:" + port + "/stamps/soap";
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        public void AddEvent(long id, string name)
        {
            lock (stamps)
                events[id] = name;
        }

        /// <summary>A punch of the event: card at control, in the control's mode (2 control, 3 start, 4 finish...).</summary>
        public void Add(long eventId, int card, int control, int mode, DateTime time)
        {
            lock (stamps)
                stamps.Add(Tuple.Create(eventId, card, control, mode, time));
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
                string body;
                try
                {
                    var doc = new XmlDocument();
                    doc.Load(c.Request.InputStream);
                    lock (stamps)
                        body = Answer(doc);
                }
                catch (Exception ex)
                {
                    c.Response.StatusCode = 500;
                    body = "<s:Fault><faultcode>s:Client</faultcode><faultstring>" + SecurityElement.Escape(ex.Message) + "</faultstring></s:Fault>";
                }
                byte[] b = Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=\"http://schemas.xmlsoap.org/soap/envelope/\"><s:Body>" + body + "</s:Body></s:Envelope>");
                c.Response.ContentType = "text/xml; charset=utf-8";
                c.Response.OutputStream.Write(b, 0, b.Length);
                c.Response.Close();
            }
        }

        private string Answer(XmlDocument doc)
        {
            XmlElement request = doc.DocumentElement.ChildNodes.OfType<XmlElement>().First(e => e.LocalName == "Body").ChildNodes.OfType<XmlElement>().First();
            string operation = request.LocalName.Replace("Request", "");
            Func<string, string> param = n => request.ChildNodes.OfType<XmlElement>().FirstOrDefault(e => e.LocalName == n)?.InnerText;
            XmlNode key = doc.GetElementsByTagName("apikey").OfType<XmlNode>().FirstOrDefault();
            long eventId = long.Parse(param("param0"));
            List<int> list = Enumerable.Range(0, stamps.Count).Where(i => stamps[i].Item1 == eventId).ToList();
            int error = (key?.InnerText ?? "") != apiKey ? 10 : !events.ContainsKey(eventId) ? 4 : 0;
            string result = "";
            int count = 0;
            if (error == 0 && operation == "SelectEventNameById")
            {
                result = SecurityElement.Escape(events[eventId]);
                count = 1;
            }
            else if (error == 0 && operation == "SelectStampsCount")
            {
                result = list.Count.ToString();
                count = 1;
            }
            else if (error == 0 && operation == "SelectStampListFromEvent")
            {
                int offset = int.Parse(param("param1"));
                if (offset > list.Count)
                    error = 6;
                else
                {
                    var items = list.Skip(offset).Take(int.Parse(param("param2"))).ToList();
                    count = items.Count;
                    result = string.Concat(items.Select((s, i) => Item(s + 1, offset + i + 1, stamps[s])));
                }
            }
            else if (error == 0)
                throw new InvalidOperationException(operation + " is not served here");
            return "<" + operation + "Response xmlns=\"" + Ns + "\"><return><Called_Function>" + operation + "</Called_Function><errorCode>" + error
                + "</errorCode><resultCount>" + count + "</resultCount><result>" + result + "</result></return></" + operation + "Response>";
        }

        /// <summary>One stamp, its fields in the order of the service's stamp record.</summary>
        private static string Item(int id, int pointer, Tuple<long, int, int, int, DateTime> s)
        {
            var f = new[] { "id_stamp", id.ToString(), "id_event", s.Item1.ToString(), "stamp_card_id", s.Item2.ToString(), "stamp_control_code", s.Item3.ToString(),
                "stamp_control_mode", s.Item4.ToString(), "stamp_station_serial", "0", "stamp_pointer", pointer.ToString(), "stamp_type", "0",
                "stamp_readout_datetime", s.Item5.ToString("yyyy-MM-dd HH:mm:ss"), "stamp_punch_timesi", ((int)s.Item5.TimeOfDay.TotalSeconds).ToString(),
                "stamp_punch_datetime", s.Item5.ToString("yyyy-MM-dd HH:mm:ss"), "stamp_punch_ms", s.Item5.Millisecond.ToString(), "stamp_punch_wday", ((int)s.Item5.DayOfWeek).ToString() };
            return "<item>" + string.Concat(Enumerable.Range(0, f.Length / 2).Select(i => "<" + f[2 * i] + ">" + f[2 * i + 1] + "</" + f[2 * i] + ">")) + "</item>";
        }

        public void Dispose()
        {
            listener.Close();
        }

        public static void Main(string[] args)
        {
            using (var server = new SitosServer(args.Length > 0 ? int.Parse(args[0]) : 8453, args.Length > 1 ? args[1] : ""))
            {
                Console.WriteLine("SITOS stand-in at " + server.Url + "; lines: event ID NAME, or ID CARD CONTROL MODE [yyyy-MM-dd HH:mm:ss.fff]");
                string line;
                while ((line = Console.ReadLine()) != null)
                {
                    string[] w = line.Split((char[])null, 5, StringSplitOptions.RemoveEmptyEntries);
                    if (w.Length >= 3 && w[0] == "event")
                        server.AddEvent(long.Parse(w[1]), string.Join(" ", w.Skip(2)));
                    else if (w.Length >= 4)
                        server.Add(long.Parse(w[0]), int.Parse(w[1]), int.Parse(w[2]), int.Parse(w[3]), w.Length > 4 ? DateTime.Parse(w[4], CultureInfo.InvariantCulture) : DateTime.Now);
                }
            }
        }
    }
}
