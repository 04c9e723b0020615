using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;

using Reader.Tests;

namespace LiveCenter.Tests
{
    /// <summary>Free ports and message boxes, with UiTest of Reader.Tests.</summary>
    internal static class TestEnv
    {
        public static int FreePort()
        {
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        /// <summary>While alive, closes each message box that opens and keeps its text.</summary>
        public sealed class MessageBoxes : IDisposable
        {
            private readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 100 };
            public readonly List<string> Texts = new List<string>();

            public MessageBoxes()
            {
                timer.Tick += (s, e) =>
                {
                    foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.GetType().Name.Contains("MessageBox")).ToList())
                    {
                        Texts.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic)?.GetValue(f));
                        f.Close();
                    }
                };
                timer.Start();
            }

            public void Dispose() => timer.Dispose();
        }
    }

    /// <summary>
    /// A local HTTP server: ROC's punch list at /getpunches.php (rows after lastId, LF-ended,
    /// the first reply optionally an error), a Learnjoy SSE stream at /sse, and any other path
    /// answered "Ok" as the race web server does.
    /// </summary>
    internal sealed class LocalServer : IDisposable
    {
        private readonly HttpListener listener = new HttpListener();
        private readonly ManualResetEvent closing = new ManualResetEvent(false);
        public readonly string Url;
        public readonly ConcurrentQueue<string> Requests = new ConcurrentQueue<string>();
        public string[] RocRows = new string[0];
        public bool RocFailsFirst;
        public string SseEvent;

        public LocalServer()
        {
            Url = "http://127.0.0.1:" + TestEnv.FreePort() + "/";
            listener.Prefixes.Add(Url);
            listener.Start();
            new Thread(() =>
            {
                while (listener.IsListening)
                {
                    try
                    {
                        HttpListenerContext c = listener.GetContext();
                        ThreadPool.QueueUserWorkItem(_ => Answer(c));
                    }
                    catch
                    {
                        return;
                    }
                }
            }) { IsBackground = true }.Start();
        }

        public int Count(string path) => Requests.Count(r => r.StartsWith(path));

        private void Answer(HttpListenerContext c)
        {
            string path = c.Request.Url.PathAndQuery;
            Requests.Enqueue(path);
            var res = c.Response;
            try
            {
                if (path.StartsWith("/sse"))
                {
                    res.ContentType = "text/event-stream";
                    res.SendChunked = true;
                    byte[] b = Encoding.UTF8.GetBytes("event: punch\ndata: " + SseEvent + "\n\n");
                    res.OutputStream.Write(b, 0, b.Length);
                    res.OutputStream.Flush();
                    closing.WaitOne(TimeSpan.FromSeconds(30));
                }
                else if (path.StartsWith("/getpunches.php"))
                {
                    if (RocFailsFirst && Count("/getpunches.php") == 1)
                        res.StatusCode = 500;
                    int lastId = int.Parse(c.Request.QueryString["lastId"]);
                    Write(res, string.Concat(RocRows.Where(r => int.Parse(r.Split(';')[0]) > lastId).Select(r => r + "\n")));
                }
                else
                    Write(res, "Ok");
                res.Close();
            }
            catch
            {
            }
        }

        private static void Write(HttpListenerResponse res, string text)
        {
            byte[] b = Encoding.UTF8.GetBytes(text);
            res.ContentLength64 = b.Length;
            res.OutputStream.Write(b, 0, b.Length);
        }

        public void Dispose()
        {
            closing.Set();
            listener.Close();
        }
    }
}
