/*
 * Reads a line-based settings file into one server string and a list of port-name and baud-rate
 * pairs, which Program.Main turns into one open reader per pair.
 */
using System;
using System.Collections.Generic;
using System.IO;
namespace Obterex.UanStation
{
    public class Config
    {
        public string Server { get; private set; }
        public List<KeyValuePair<string, int>> Ports { get; private set; }

        /// <summary>
        /// Returns null only when the file is missing. Reading stops at the first empty line or at
        /// end of file. Lines starting with ';;' are skipped, and any other line that is not a
        /// keyword is ignored.
        /// </summary>
        public static Config CreateConfig(string file)
        {
            if (!File.Exists(file))
                return null;
            var c = new Config();
            using (StreamReader r = new StreamReader(file))
            {
                while(true)
                {
                    string line = r.ReadLine();
                    if (string.IsNullOrEmpty(line))
                        break;
                    if (line.StartsWith(";;"))
                        continue;
                    switch (line)
                    {
                        case ";server":
                            c.Server = r.ReadLine();
                            break;
                        case ";port":
                            string port = r.ReadLine();
                            int baudrate;
                            // A ';port' entry takes the next two lines as name and baud rate, so
                            // 'auto' then '9600' gives (auto, 9600). A baud line that does not
                            // parse gives 38400.
                            if (!int.TryParse(r.ReadLine(), out baudrate))
                            {
                                baudrate = 38400;
                            }
                            if (!string.IsNullOrEmpty(port))
							{
								// Kept as a list, so that several "auto" entries can stand.
								c.Ports.Add(new KeyValuePair<string, int>(port, baudrate));
							}
                            break;
                    }
                }
            }
            return c;
        }
        private Config()
        {
            Ports = new List<KeyValuePair<string, int>>();
        }
    }
}
