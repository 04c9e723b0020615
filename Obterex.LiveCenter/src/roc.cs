/*
 * Polls a web endpoint every five seconds on its own thread for punches of one unit and raises
 * OnPunch for each. Each request sends unitId and the highest id seen so far as lastId. The reply
 * is read as lines of id;control;card;time and parsed by GetList and ParsePunch into PunchData.
 * When old data was not requested, ParseData advances LastId but swallows the first non-empty
 * batch. Failures go to OnLog and polling continues.
 */
using System;
using Obterex.Langs;
using Obterex.Net;
using System.Collections.Generic;
using System.Text;
using System.Net;
using System.Threading;

namespace Obterex.LiveCenter
{
    public class ROC
    {


        public delegate void DLogServer(string message, bool error);
    
        public event DLogServer OnLog;

        public delegate void DPunch(PunchArgs args);
        public event DPunch OnPunch;
        private int EventId;
        private bool ScartaPrimi;
        private bool IsRunning;
        private int LastId;
        private string Url = "";
        /// <summary>
        /// StartEx loops only while its thread is the one stored here, so a second Start makes the
        /// earlier thread exit after its current sleep.
        /// </summary>
        private volatile Thread Worker;


        public ROC( int eventid, bool requestOldData, string url )
        {
            EventId = eventid;
            ScartaPrimi = !requestOldData;
            Url = url;
        }

        public void Start()
        {
            Thread t = new Thread(StartEx);
            Worker = t;
            t.Start();
        }

        public void Stop()
        {
            IsRunning = false;
            // The first non-empty batch after a later Start is dropped too, while LastId still
            // moves past it.
            ScartaPrimi = true;
            // The worker is not joined, and it sees the cleared flag only after its current
            // download and five-second sleep.
            Thread.Sleep(200);
        }

        private void StartEx()
        {
            this.IsRunning = true;
            while (this.IsRunning && Thread.CurrentThread == Worker)
            {
                try
                {

                    WebClient wc = new WebClient();
                    // With EventId 5 and LastId 120 the query appended to Url is
                    // ?unitId=5&lastId=120.
                    byte[] buffer = wc.DownloadData(new Uri(string.Format("{2}?unitId={0}&lastId={1}", EventId, LastId, Url)));
                    ParseData(buffer);

                }
                catch (Exception ex)
                {
                    // A failed poll is only logged; the thread polls again.
                    OnLog?.Invoke(ex.Message, true);

                }
                // Ogni 5 secondi aggiorna i dati
                System.Threading.Thread.Sleep(5000);
            }
        }

        PunchData ParsePunch(string data, out int id)
        {
            // Lines with fewer than four fields return null with id -1. A non-numeric first field
            // gives id 0, and unparsable control or card fields keep the PunchData defaults.
            id = -1;

            string[] values = data.Split(';');
            if (values == null || values.Length < 4)
                return null;

            PunchData res = new PunchData();

            int.TryParse(values[0], out id);

            int control;
            if (int.TryParse(values[1], out control))
                res.Control = control;


            int card;
            if (int.TryParse(values[2], out card))
                res.Card = card;

            res.ControlType = PunchData.GetControlType(res.Control);

            res.Time = ParseTime(values[3]);


            return res;
        }

        private TimeSpan ParseTime(string dt)
        {
            // Only the second space-separated part is read as hours, minutes and seconds, so "d
            // 10:05:07" gives 10:05:07. Missing parts give a zero TimeSpan, and a field like
            // "07.5" fails to parse and counts as 0.
            string[] components = dt.Split(' ');
            if (components == null || components.Length < 2)
                return new TimeSpan();

            string[] tempo = components[1].Split(':');
            if (tempo == null || tempo.Length < 3)
                return new TimeSpan();
            int hh, mm, ss;
            int.TryParse(tempo[0], out hh);
            int.TryParse(tempo[1], out mm);
            int.TryParse(tempo[2], out ss);
            return new TimeSpan(hh, mm, ss);
        }

        void OnDownloadDataCompleted(object sender, DownloadDataCompletedEventArgs e)
        {

            if (e.Error != null)
            {
                OnLog.Invoke(e.Error.Message, true);
                return;
            }

            if (e.Cancelled)
            {
                OnLog.Invoke("Roc cancelling request", true);
                return;
            }

            ParseData(e.Result);
        }

        void ParseData(byte[] buffer)
        {

            string temp = Encoding.UTF8.GetString(buffer);
            List<PunchData> all = GetList(temp, out int max);

            // An empty reply leaves LastId and ScartaPrimi untouched, so the discard waits for the
            // first batch that has punches.
            if (all.Count <= 0)
                return;
            LastId = Math.Max(max, LastId);

            if (ScartaPrimi)
            {
                ScartaPrimi = false;
                return;
            }

            foreach (PunchData punch in all)
            {
                PunchArgs Args = new PunchArgs();
                Args.Punch = punch;

                if (OnPunch != null)
                    OnPunch.Invoke(Args);
            }
        }
        List<PunchData> GetList(string data, out int max)
        {
            max = -1;

            List<PunchData> all = new List<PunchData>();

            // CRLF is turned into CR before splitting, and CR and LF alike end a line.
            data = data.Replace("\r\n", "\r");
            // "5;31;100;d 10:00:00\r\n7;32;101;d 10:00:05\r\n" gives two punch lines and a
            // trailing empty entry. The empty entry parses to null with id -1, so two punches are
            // returned and max is 7.
            string[] values = data.Split('\r', '\n');
            if (values == null || values.Length == 0)
                return all;

            foreach (string line in values)
            {
                PunchData temp = ParsePunch(line, out int id);
                max = Math.Max(max, id);
                if (temp != null)
                    all.Add(temp);
            }

            return all;
        }
    }
}
