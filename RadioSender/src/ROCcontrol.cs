/*
 * Polls a ROC web server over HTTP for new punches and hands each one to
 * Passaggio.HandlePassaggio, reporting results as lines sent through the main form's
 * esitoCollegamentoDelegate. CollegamentoROC makes one test request, then loops on
 * ScaricaPassaggiROC, feeding back the id it returned so that each request asks only for rows
 * after it. The loop runs while the form's ROCConnectionActive flag stays true. TestROC makes only
 * the test request. Any exception ends the polling thread with one error line.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Net;

namespace RadioSender
{
    class ROCcontrol
    {
        /// <summary>
        /// state holds the URL, the unit id as text, the date-check flag and the date string, in
        /// that order; a unit id that fails Int64.Parse lands in the general catch below.
        /// </summary>
        internal static void CollegamentoROC(Object[] state)
        {
            try //connessione
            {
                // Set before the first request so the loop below can start; when the flag turns
                // false, polling stops at the next check, once per cycle.
                Program.MainForm.ROCConnectionActive = true;
                string url = (string)state[0];
                long unit = Int64.Parse((string)state[1]);
                bool checkDate = (bool)state[2];
                string date = (string)state[3];

                // The test asks from id 0 only to see that the server answers; its body is read
                // and dropped.
                string testConnection = url + "?unitId=" + unit + "&lastId=0";
                var testReq = WebRequest.Create(testConnection);
                testReq.Timeout = 7000;
                using (var res = testReq.GetResponse())
                    new StreamReader(res.GetResponseStream()).ReadToEnd();

                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object) new string[] { "newLine", "Collegamento riuscito al server ROC" });
                int startID = 0;
                Stopwatch stopwatch = new Stopwatch();
                // The pause depends on how long the last poll took: under 500 ms it waits 500 ms,
                // under 2 s it waits 1 s, over 10 s it waits 5 s, and otherwise 1.5 s. For
                // example, a 1.2 s poll is followed by a 1 s sleep, so that cycle lasts about 2.2
                // s.
                while (Program.MainForm.ROCConnectionActive)
                {
                    stopwatch.Reset();
                    stopwatch.Start();
                    startID = ScaricaPassaggiROC(url, unit, checkDate, date, startID);
                    long elapsed = stopwatch.ElapsedMilliseconds;
                    if (elapsed < 500)
                    {
                        System.Threading.Thread.Sleep(500);
                    }
                    else if (elapsed < 2000)
                    {
                        System.Threading.Thread.Sleep(1000);
                    }
                    else if (elapsed > 10000)
                    {
                        System.Threading.Thread.Sleep(5000);
                    }
                    else
                    {
                        System.Threading.Thread.Sleep(1500);
                    }
                }
            }
            catch (TimeoutException we) //timeout
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore: server ROC irragiungibile (" + we.Message + ")" });
            }
            catch (Exception ex) //qualunque altra eccezione (es. parsing)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore collegamento ROC: " + ex.Message });
            }
        }

        /// <summary>
        /// Fetches the rows after lastId and adds the date filter only when checkDate is true. It
        /// returns the id of the last row handled, or lastId unchanged when no line holds a ';', so
        /// the next call resumes from the same point.
        /// </summary>
        internal static int ScaricaPassaggiROC(string url, long eventid, bool checkDate, string date, int lastId)
        {
            string req = url + "?unitId=" + eventid + "&lastId=" + lastId;
            if (checkDate)
            {
                req += "&date=" + date;
            }

            var reqobj = WebRequest.Create(req);
            reqobj.Timeout = 7000;
            string reqresp;
            using (var res = reqobj.GetResponse())
                reqresp = new StreamReader(res.GetResponseStream()).ReadToEnd();

            // The body is split on CRLF; lines without ';', such as an empty trailing line, are
            // skipped.
            string[] reads = reqresp.Split(new string[] { "\r\n" }, System.StringSplitOptions.None);
            foreach (string read in reads)
            {
                if (read.IndexOf(';') >= 0)
                {
                    // Fields are id;station;card;timestamp, and the part of the timestamp after
                    // its first space becomes the time, e.g. "... 10:15:30" gives "10.15.30". The
                    // control code is always 0 for ROC.
                    string[] substr = read.Split(';');
                    byte controlCode = 0;
                    int cardNr = int.Parse(substr[2]);
                    int stationCode = int.Parse(substr[1]);
                    string time = substr[3].Split(' ')[1].Replace(':', '.');
                    // Each row overwrites lastId, so the value returned is the id on the last
                    // parsed line.
                    lastId = int.Parse(substr[0]);

                    Passaggio.HandlePassaggio("ROC", time, stationCode, controlCode, cardNr);
                }
            }
            return lastId;
        }

        /// <summary>
        /// Makes the same test request and sends the same success message as the start of
        /// CollegamentoROC, but does not set ROCConnectionActive or poll; every error, timeout
        /// included, gives the general message.
        /// </summary>
        internal static void TestROC(Object[] state)
        {
            try //connessione
            {
                string url = (string)state[0];
                long unit = Int64.Parse((string)state[1]);
                string testConnection = url + "?unitId=" + unit + "&lastId=0";
                var testReq = WebRequest.Create(testConnection);
                testReq.Timeout = 7000;
                using (var res = testReq.GetResponse())
                    new StreamReader(res.GetResponseStream()).ReadToEnd();

                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Collegamento riuscito al server ROC" });
            }
            catch (Exception ex) //qualunque altra eccezione (es. parsing o timeout)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore collegamento ROC: " + ex.Message });
            }
        }
    }
}
