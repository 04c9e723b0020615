using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Threading;
using Obterex.Net;
using Xunit;

namespace Net.Tests
{
    /// <summary>The send queue that Crono and the Live Center post their times through.</summary>
    [Collection("net")]
    public class SendQueueTests
    {
        [Fact]
        public void ItemsAddedBackToBackAreEachSentOnce()
        {
            TestEnv.Init();
            int port = TestEnv.FreePort();
            HttpListener listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            List<string> bibs = new List<string>();
            new Thread(() =>
            {
                try
                {
                    while (true)
                    {
                        HttpListenerContext c = listener.GetContext();
                        lock (bibs) bibs.Add(c.Request.QueryString["pett"]);
                        c.Response.Close();
                    }
                }
                catch (Exception) { }
            }) { IsBackground = true }.Start();
            try
            {
                GenericSendData<CronoData> send = new GenericSendData<CronoData>("http://127.0.0.1:" + port, 3, false);
                for (int i = 1; i <= 5; i++)
                    send.AddData(new CronoData { Pettorale = i, Tempo = TimeSpan.FromMinutes(i) });
                for (int t = 0; t < 100 && bibs.Count < 5; t++)
                    Thread.Sleep(100);
                Thread.Sleep(500);
                lock (bibs) Assert.Equal(new[] { "1", "2", "3", "4", "5" }, bibs.OrderBy(b => b).ToArray());
            }
            finally
            {
                listener.Stop();
            }
        }
    }
}
