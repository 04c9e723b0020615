/*
 * Watches a directory for .txt result files, reads each changed file and turns every line of the
 * form "id#time" into a passage through Passaggio.HandlePassaggio. Watcher events only record
 * timestamps under lockList. The blocking loop in InizializzaBraneVan compares those timestamps
 * with the time each file was last read, then reads and parses the files that qualify.
 * BranevanSending holds one TCP socket and one point-number filter per server number, both
 * registered by StartSocketServerBranevan. HandleMPServer writes a text line to a server only when
 * that server is registered and its filter allows the point.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;
using System.Net;
using System.Net.Sockets;
using System.Text.RegularExpressions;

namespace RadioSender
{
    static class BraneVanControl
    {
        private static FileSystemWatcher watcher = null;
        private static object lockList = new object();
        /// <summary>
        /// Time of the latest watcher event for each full path, written by OnChanged.
        /// </summary>
        private static SortedDictionary<string, DateTime> lastChangeListened = new SortedDictionary<string, DateTime>();
        /// <summary>
        /// Time each path was last read. A new path starts at DateTime.MinValue, so its first event
        /// always qualifies.
        /// </summary>
        private static SortedDictionary<string, DateTime> lastChangeProcessed = new SortedDictionary<string, DateTime>();
        /// <summary>
        /// Set by OnChanged and cleared by the loop, both under lockList, so the loop scans the
        /// dictionaries only after new events.
        /// </summary>
        private static bool changeInList = false;

        private static void InizializzaBraneVan() {

        }

        /// <summary>
        /// Sets BranevanActive and starts the watcher, then processes files on the calling thread.
        /// Created and Changed events both go to OnChanged.
        /// </summary>
        public static void InizializzaBraneVan(string directory) {
            Program.MainForm.BranevanActive = true;
            watcher = new FileSystemWatcher();
            watcher.Path = directory;
            watcher.NotifyFilter = NotifyFilters.FileName | NotifyFilters.DirectoryName | NotifyFilters.LastWrite | NotifyFilters.LastAccess;
            watcher.Filter = "*.txt";
            watcher.Changed += new FileSystemEventHandler(OnChanged);
            watcher.Created += new FileSystemEventHandler(OnChanged);
            watcher.Deleted += new FileSystemEventHandler(OnDeleted);
            watcher.EnableRaisingEvents = true;

            List<string> toProcess = new List<string>();
            // Blocks the calling thread until BranevanActive is cleared, polling every 25 ms.
            while (Program.MainForm.BranevanActive) {
                if (changeInList) {
                    toProcess.Clear();
                    lock (lockList) {
                        foreach (KeyValuePair<string, DateTime> change in lastChangeListened) {
                            string path = change.Key;
                            DateTime listened = change.Value;
                            // OnChanged adds a path to both dictionaries together, so this lookup
                            // finds an entry for every listened path.
                            DateTime processed = lastChangeProcessed[path];
                            // A path qualifies only if its latest event is more than 25 ms after
                            // its last read. For example, a read stamped at 100 ms and an event at
                            // 110 ms differ by 10 ms, so the path is skipped as a notification
                            // caused by that read.
                            if (listened - processed > TimeSpan.FromMilliseconds(25))
                                toProcess.Add(path);
                        }
                        changeInList = false;
                    }

                    if (toProcess.Count != 0) {
                        foreach (string path in toProcess) {
                            int retries = 0;
                            while (true) {
                                try {
                                    using (FileStream fs = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)) {
                                        // An empty file may not be written yet. It is retried 11
                                        // times (retries 0 to 10) with 10 ms sleeps, about 110 ms
                                        // in all. After that it is read as empty and yields no
                                        // passages.
                                        if (fs.Length == 0 && retries <= 10) {
                                            retries++;
                                            Thread.Sleep(10);
                                            continue;
                                        }
                                        using (StreamReader reader = new StreamReader(fs)) {
                                            string content = reader.ReadToEnd();
                                            ProcessContent(path, content);
                                        }
                                        lock (lockList) {
                                            lastChangeProcessed[path] = DateTime.Now;
                                        }
                                    }
                                    break;
                                } catch {
                                    break;
                                }
                            }
                        }
                    }
                }
                Thread.Sleep(25);
            }
        }

        public static void Stop() {
            // BranevanActive is not cleared here, so the polling loop keeps running until that
            // flag is cleared elsewhere.
            watcher.EnableRaisingEvents = false;
        }

        private static void OnChanged(object source, FileSystemEventArgs e) {
            if (!Program.MainForm.BranevanActive)
                return;
            lock (lockList) {
                if (lastChangeListened.ContainsKey(e.FullPath)) {
                    lastChangeListened[e.FullPath] = DateTime.Now;
                } else {
                    lastChangeListened.Add(e.FullPath, DateTime.Now);
                    lastChangeProcessed.Add(e.FullPath, DateTime.MinValue);
                }
                changeInList = true;
            }
        }

        private static void OnDeleted(object source, FileSystemEventArgs e) {
            bool active = Program.MainForm.BranevanActive;
        }

        private static void ProcessContent(string file, string content) {
            string[] lines = Regex.Split(content, "\\r?\\n|\\r");
            FileInfo info = new FileInfo(file);
            // The kind comes from the file name. "timeF.txt" gives "F" and "timeS.txt" gives "S".
            // Any other name returns without processing.
            string kind = info.Name.Replace("time", "").Replace(info.Extension, "");
            int numeroPunto = 0;
            int tipoPunto = 2;
            if (kind == "F") {
                numeroPunto = 999;
                tipoPunto = 4;
            } else if (kind == "S") {
                numeroPunto = 21;
                tipoPunto = 3;
            } else {
                return;
            }

            foreach (string line in lines) {
                try {
                    if (!line.Contains('#'))
                        continue;
                    // The line "12#5:30" gives id "12" and time "5:30". Any text after a second
                    // '#' is ignored.
                    string[] parts = line.Split('#');
                    string id = parts[0];
                    string tempo = parts[1];

                    int colons = tempo.Count((ch) => ch == ':');

                    // The first field is padded to two digits. "5:30" becomes "05:30", and with
                    // one colon it becomes "00:05:30". "7" becomes "00:00:07", and "1:02:03"
                    // becomes "01:02:03".
                    if (tempo.Split(':')[0].Length == 1)
                        tempo = "0" + tempo;

                    switch (colons) {
                        case 0:
                            tempo = "00:00:" + tempo;
                            break;
                        case 1:
                            tempo = "00:" + tempo;
                            break;
                    }
                    // A non-numeric id or a line with nothing after '#' throws. The exception is
                    // caught for that line only, so the remaining lines are still handled.
                    Passaggio.HandlePassaggio("MP - " + kind, tempo, numeroPunto, tipoPunto, Int32.Parse(id));
                } catch { }
            }
        }
    }

    static class BranevanSending
    {

        /// <summary>
        /// Both dictionaries are keyed by the server number n.
        /// </summary>
        static Dictionary<int, Socket> socketList = new Dictionary<int, Socket>();
        static Dictionary<int, List<int>> filterList = new Dictionary<int, List<int>>();

        internal static void StartSocketServerBranevan() {

        }

        private static void StartSocketServerBranevan(int n, string serverForm, string filterForm) {
            if(string.IsNullOrEmpty(serverForm))
                return;

            bool mandatoryServer = Regex.Match(serverForm, "(.*):(\\d*)").Success;
            // The host must be an IPv4 literal, because it goes to IPAddress.Parse and an
            // InterNetwork socket, and the text after the first colon must parse as the port.
            if (!Regex.Match(serverForm, "(.*):(\\d*)").Success)
                throw new Exception("Not valid MP server " + (n));

            if (string.IsNullOrEmpty(filterForm) || !Regex.Match(filterForm, "(\\d{1,4};?)+").Success)
                throw new Exception("Not valid filter on MP server " + (n));


            string host = serverForm.Split(':')[0];
            int port = Int32.Parse(serverForm.Split(':')[1]);
            Socket s = new Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp);
            IPEndPoint ep = new IPEndPoint(IPAddress.Parse(host), port);
            s.Connect(ep);
            // Dictionary.Add throws if n is already registered.
            socketList.Add(n, s);

            // "21;999" gives the filter [21, 999], and "21" gives [21]. Each item must parse as an
            // int.
            if (filterForm.Contains(';')) {
                filterList.Add(n, filterForm.Split(';').ToList().Select((p) => { return Int32.Parse(p); }).ToList());
            } else {
                filterList.Add(n, new List<int>() { Int32.Parse(filterForm) });
            }
        }

        internal static void StopSocketServerBranevan() {
            filterList.Clear();
            socketList.ToList().ForEach((s) => {
                s.Value.Close();
            });
            socketList.Clear();
        }

        internal static void sendPunchToBranevan() {
            
        }

        internal static void HandleMPServer(int serverN, string tempo, int numeropunto, int tipoPunto, int id) {
            // Nothing is sent for an unregistered server or for a point missing from its filter.
            // With filter [21], S-file passages (point 21) are sent and F-file passages (point
            // 999) are not.
            if (!socketList.ContainsKey(serverN) || !filterList.ContainsKey(serverN))
                return;
            if (!filterList[serverN].Contains(numeropunto))
                return;
            try {
                Socket s = socketList[serverN];

                // With id 12, server 1 and time "00:05:30" this sends "1;12;1; CN;ONL;0; <today's
                // local date as yyyy-MM-dd>; 00:05:30;0;1" followed by CRLF. The date comes from
                // the clock, not from the input.
                Byte[] bytes = System.Text.Encoding.ASCII.GetBytes(String.Format("1;{0};{1}; CN;ONL;0; {2}; {3};0;1\r\n", id, serverN, DateTime.Now.ToString("yyyy-MM-dd"), tempo));
                s.Send(bytes);
            } catch { }
        }
    }
}
