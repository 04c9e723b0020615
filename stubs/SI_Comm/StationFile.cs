// The data file of the stand-in timing devices (SI_Comm.SiComm and its wrapper AxSI_Comm.AxSiComm,
// the SFR reader, the SPORTident USB device list): what a real station would deliver, one item a line,
// a kind followed by key=value words ('_' in a value stands for a space, '#' starts a comment line):
//   card no=123456 start=10:00:00 finish=10:31:15 check=09:58:00 punches=31@10:05:00,32@10:12:30
//   station no=31 mode=2 extended=1 autosend=1 battery=Battery_30%_3.05V battdate=2024-03-01
//   backup card=123456 time=10:05:00 date=2026-12-14
// Cards are put on the readout station in file order; backup lines are the memory of the station
// line above them. The file is the one the environment variable OBTEREX_STATION_FILE names.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace SI_Comm
{
    public class StationFile
    {
        public const string Variable = "OBTEREX_STATION_FILE";

        /// <summary>One line's key=value pairs; a station line also holds its backup lines.</summary>
        public class Entry : Dictionary<string, string>
        {
            public readonly List<Entry> Backup = new List<Entry>();

            public string Get(string key) => TryGetValue(key, out string v) ? v : null;

            /// <summary>A card's punches as {code, time} pairs, in the order written.</summary>
            public List<string[]> Punches => (Get("punches") ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(p => p.Split('@')).ToList();
        }

        public readonly List<Entry> Cards = new List<Entry>();
        public readonly List<Entry> Stations = new List<Entry>();

        /// <summary>Why Open found nothing, for the device's "not connected" message.</summary>
        public static string Missing => "station not connected: no data file (" + Variable + "='" + Environment.GetEnvironmentVariable(Variable) + "')";

        /// <summary>Reads the file; null when the variable is unset or names no file. There is
        /// always one station, a file without station lines getting one with no values.</summary>
        public static StationFile Open()
        {
            string path = Environment.GetEnvironmentVariable(Variable);
            if (string.IsNullOrEmpty(path) || !File.Exists(path))
                return null;
            var f = new StationFile();
            foreach (string line in File.ReadAllLines(path))
            {
                string[] words = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
                if (words.Length == 0 || words[0].StartsWith("#"))
                    continue;
                var e = new Entry();
                foreach (string w in words.Skip(1).Where(w => w.IndexOf('=') > 0))
                    e[w.Substring(0, w.IndexOf('='))] = w.Substring(w.IndexOf('=') + 1).Replace('_', ' ');
                if (words[0] == "card")
                    f.Cards.Add(e);
                else if (words[0] == "station")
                    f.Stations.Add(e);
                else if (words[0] == "backup")
                {
                    if (f.Stations.Count == 0)
                        f.Stations.Add(new Entry());
                    f.Stations[f.Stations.Count - 1].Backup.Add(e);
                }
            }
            if (f.Stations.Count == 0)
                f.Stations.Add(new Entry());
            return f;
        }
    }
}
