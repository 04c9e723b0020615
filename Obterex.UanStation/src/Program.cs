/*
 * Console entry point that turns command-line switches into a dictionary and optionally sleeps. It
 * then opens serial readers, one per port entry of a configuration file or a single one from the
 * port switch, and reads console commands until 'exit' or end of input. Every reader created is
 * kept in the static Ports list so the console commands can reach it. The static Exit flag is the
 * only stop signal the polling threads see; they are foreground threads, so the process ends only
 * after each has noticed it.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO.Ports;
using System.Linq;
using System.Security.Cryptography.X509Certificates;
using System.Threading;
using System.Net.Security;
namespace Obterex.UanStation
{
	class Program
	{
		/// <summary>
		/// Set by the 'exit' command and read by every polling thread on each 50 ms pass; Main
		/// returns right after setting it.
		/// </summary>
		public static bool Exit = false;
		public static List<Sportident> Ports = new List<Sportident>();
		public static void Main(string[] args)
        {
            Console.ForegroundColor = ConsoleColor.Green;
            Console.WriteLine("Evnovo Obterex UanStation 1.0.6");
            Console.ForegroundColor = ConsoleColor.White;
            // ParseCmdLine always supplies 'port' and 'server' entries, so the lookups of those
            // keys below cannot miss.
            var cmd = ParseCmdLine(args);
            if (cmd.ContainsKey("help")) 
            {
                Help();
            }
            else
            {
                if (cmd.ContainsKey("wait"))
                {
                    int wait;
                    // The value is in seconds: '--wait 5' sleeps 5000 ms, while a value that is
                    // not a number falls back to 10 s.
                    if (int.TryParse(cmd["wait"], out wait))
                        wait *= 1000;
                    else
                        wait = 10000;
                    Console.WriteLine("Wait {0}s...", wait / 1000);
                    Thread.Sleep(wait);
                }
                string port = cmd["port"];
                // GetFirstPort returns an empty string when no serial port is present, which leads
                // to the 'Missing com port' branch unless a config file is given.
                if (port == "auto") // Per linux
                {
                    port = GetFirstPort();
                }
                // A config file takes precedence: the port, baudrate and finish switches are then
                // ignored, and every configured reader is created with finish off.
                if (cmd.ContainsKey("config"))
                {
                    Config conf = Obterex.UanStation.Config.CreateConfig(cmd["config"]);
                    if (conf == null)
                    {
                        Console.ForegroundColor = ConsoleColor.Red;
                        Console.WriteLine("Missing configuration file");
                        Console.ForegroundColor = ConsoleColor.White;
                    }
                    else
                    {
                        // Names already taken are passed to GetFirstPort, so each 'auto' entry
                        // gets a different port: with two ports present, two 'auto' entries get
                        // the first and then the second.
                        var usedports = new List<string>();
                        foreach (KeyValuePair<string, int> k in conf.Ports)
                        {
                            string portName = k.Key;
                            int baudrate = k.Value;
                            if (portName == "auto")
                                portName = GetFirstPort(usedports.ToArray());
                            usedports.Add(portName);
                            var sportident = new Sportident(portName, conf.Server, false, baudrate);
                            Program.Ports.Add(sportident);
                            // OpenPort prints its own failures instead of throwing, so one port
                            // that fails to open does not stop the remaining entries.
                            sportident.OpenPort();
                        }
                    }
                } else if (string.IsNullOrEmpty(port)) {
					Console.ForegroundColor = ConsoleColor.Red;
                    Console.WriteLine("Missing com port");
                    Console.ForegroundColor = ConsoleColor.White;
                } else {
					int baudrate = 38400;
					if (cmd.ContainsKey("baudrate"))
					{
						int.TryParse(cmd["baudrate"], out baudrate);
					}
					// With the finish switch, every punch from this port is sent as a finish time,
					// whatever its station number.
					var sportident = new Sportident(port, cmd["server"], cmd.ContainsKey("finish"), baudrate);
					Ports.Add(sportident);
					sportident.OpenPort();
				}
            }
            
            Console.WriteLine("Write 'exit' for close application");
            
            while(true)
            {
                string line = Console.ReadLine() ?? "exit"; // end of input closes like "exit"
                if (string.IsNullOrEmpty(line))
                    continue;
                // Lowercased with the invariant culture, so 'EXIT' or 'Ping' match regardless of
                // the system locale.
                line = line.ToLower(CultureInfo.InvariantCulture);
                switch (line)
                {
                    case "exit":
                        Exit = true;
                        return;
                    // Sends a dummy reading of station 0 and card 0 through the first reader only,
                    // since the loop breaks after one pass.
                    case "test":
                        foreach (var sportident in Ports)
                        {
                            sportident.SendServer(0, 0, "0:00:00");
                            break;
						}
                        break;
                    // Writes the text PING to every port; a reply starting with PING or APING is
                    // printed by the reader's parser.
                    case "ping":
                        foreach (var sportident in Ports)
                        {
                            sportident.Port.Write("PING");
                        }
                        break;
                }
            }
        }
        /// <summary>
        /// A switch that takes a value sets last and wait, so the next argument is stored as its
        /// value whatever it looks like: '--port --finish' sets port to '--finish'. A repeated
        /// value switch keeps its last value, unknown arguments are ignored, and a value switch at
        /// the very end adds nothing.
        /// </summary>
        static Dictionary<string, string> ParseCmdLine(string[] args)
        {
            var res = new Dictionary<string, string>();
            var wait = false;
            var last = "";
            foreach (var arg in args) 
            {
            	if (wait) 
            	{
            	    res[last] = arg;
                    wait = false;
            	} 
            	else
            	{
            		switch (arg) 
        		    {
        		        case "--help":
                        case "-?":
                        case "/?":
                            res.Add("help", "help");
                            break;
                        case "--finish":
        		        case "-f":
        		        case "/f":
        		            res.Add("finish", "true");
        		            break;
                        case "--port":
                        case "-p":
                        case "/p":
                            last = "port";
                            wait = true;
                            break;
                        case "--baudrate":
                        case "-b":
                        case "/b":
                            last = "baudrate";
                            wait = true;
                            break;
                        case "--server":
                        case "-s":
                        case "/s":
                            last = "server";
                            wait = true;
                            break;
                        case "--config":
                        case "-c":
                        case "/c":
                            last = "config";
                            wait = true;
                            break;
                        case "--wait":
        		        case "-w":
        		        case "/w":
        		            last = "wait";
        		            wait = true;
        		            break;
        		    }
            	}
            }
            // Defaults fill in what was not given, so an absent port means automatic detection.
            if (!res.ContainsKey("port"))
            {
                res["port"] = "auto";
            }
            if (!res.ContainsKey("server"))
            {
                res["server"] = "http://192.168.0.2:8080";
            }
            return res;
        }
        /// <summary>
        /// Prints each switch in yellow and its description in green, then resets the console color
        /// to white.
        /// </summary>
        static void Help()
        {
            Console.ForegroundColor = ConsoleColor.Yellow;
            Console.Write("-? --help\t");
            Console.ForegroundColor = ConsoleColor.Green;
            Console.WriteLine("Help page\t");

            Console.ForegroundColor = ConsoleColor.Yellow;
            Console.Write("-p --port\t");
            Console.ForegroundColor = ConsoleColor.Green;
            Console.WriteLine("Com port name. By default use first com port\t");

            Console.ForegroundColor = ConsoleColor.Yellow;
            Console.Write("-b --baudrate\t");
            Console.ForegroundColor = ConsoleColor.Green;
            Console.WriteLine("Port baudrate. Default is 38400\t");

            Console.ForegroundColor = ConsoleColor.Yellow;
            Console.Write("-s --server\t");
            Console.ForegroundColor = ConsoleColor.Green;
            Console.WriteLine("Obterex Web server address. Default is 'http://192.168.0.2:8080'\t");

            Console.WriteLine("\t\t- Alternative custom url with:");
            Console.WriteLine("\t\t%card%");
            Console.WriteLine("\t\t%point%");
            Console.WriteLine("\t\t%time%");
            Console.Write("\t\tExample: ");
            Console.ForegroundColor = ConsoleColor.Blue;
            Console.WriteLine("http://www.-----------.it/time.html?card=%card%&time=%time%&station=%point%");
            Console.WriteLine("");
            Console.WriteLine("\t\tEvnovo web service:");
            Console.WriteLine("\t\tobterex#{Id Event}#{password}");
            
            Console.ForegroundColor = ConsoleColor.Yellow;
            Console.Write("-f --finish\t");
            Console.ForegroundColor = ConsoleColor.Green;
            Console.WriteLine("force send server finish time");
            Console.WriteLine("\t\tFor automode -> set station number:\t");
            Console.WriteLine("\t\tFINISH 2, 10, 26->30");
            Console.WriteLine("\t\tSTART 21->25");
            Console.WriteLine("\t\tCLEAR 1, 16->20");
            Console.WriteLine("\t\tCHECK 11->15");
            Console.WriteLine("\t\tCONTROL 31->511");

            Console.ForegroundColor = ConsoleColor.Yellow;
            Console.Write("-c --config\t");
            Console.ForegroundColor = ConsoleColor.Green;
            Console.WriteLine("Load configuration file");

            Console.ForegroundColor = ConsoleColor.Yellow;
            Console.Write("-w --wait xx\t");
            Console.ForegroundColor = ConsoleColor.Green;
            Console.WriteLine("Wait xx second before open ports");

			Console.ForegroundColor = ConsoleColor.White;
        }


        /// <summary>
        /// Returns the first name from SerialPort.GetPortNames that is not in usedports, in the
        /// order that call yields them. It returns an empty string when every port is taken or none
        /// exists. Called with no arguments, usedports is an empty array.
        /// </summary>
        static string GetFirstPort(params string[] usedports)
        {
            var l = new List<string>();
            if (usedports != null)
                l.AddRange(usedports);
            foreach (var p in SerialPort.GetPortNames())
            {
                if (!l.Contains(p))
                    return p;
            }
            return "";
        }
        public static bool MyRemoteCertificateValidationCallback(
            object sender, 
            X509Certificate certificate, 
            X509Chain chain,
            SslPolicyErrors sslPolicyErrors)
        {
            return sslPolicyErrors == SslPolicyErrors.None;
        }
		}
}
