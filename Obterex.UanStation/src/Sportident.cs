/*
 * Handles one serial port. The constructor resolves the server setting into either a URL template
 * with placeholders or a base URL. OpenPort opens the port and starts a polling thread. That
 * thread passes the bytes read to ParseAutoSend, which cuts them into 20-byte punch frames,
 * decodes station, card and time, and hands each punch to SendServer as one asynchronous HTTP GET.
 * Held and Retry are used only by the polling thread.
 */
using System;
using System.IO;
using System.IO.Ports;
using System.Threading;
using System.Net;

namespace Obterex.UanStation
{
    public class Sportident
    {
        public string PortName { get; private set; }
        public int PortBaudrate { get; private set; }
        public string Server { get; private set; }
        public bool CustomServer { get; private set; }
        public bool Finish { get; private set; }
        public SerialPort Port { get; set; }
        
        public const string PH_CARD = "%card%";
        public const string PH_TIME = "%time%";
        public const string PH_POINT = "%point%";
			
        /// <summary>
        /// Counts reopen attempts since data last arrived; it is reset only in the read path, not
        /// on a successful reopen.
        /// </summary>
        int Retry = 0;
        /// <summary>
        /// An empty server leaves Server null, so SendServer does nothing for this port while
        /// polling still runs.
        /// </summary>
        public Sportident(string portname, string server, bool finish, int baudrate)
        {
            PortName = portname;
            PortBaudrate = baudrate;
            Port = new SerialPort();
            Finish = finish;
            if (string.IsNullOrEmpty(server))
            	return;
            if (server.StartsWith("obterex"))
            {
                // "obterex#event#password" expands to a hosted template. Fewer than three '#' parts
                // leave Server null, which silently disables sending.
                string[] ss = server.Split('#');
                // The second and third parts fill the template, and the placeholders stay in it
                // for SendServer to replace, hence CustomServer.
                if (ss != null && ss.Length >= 3)
                {
                    Server = string.Format("http://www.evnovo.it/tm/tm.aspx?g={0}&psw={1}&t={2}&p={3}&c={4}", 
                            ss[1],
                            ss[2],
                            PH_TIME,
                            PH_POINT,
                            PH_CARD);
                    CustomServer = true;
                }
            } else {
                // A plain base URL gets a trailing '/' so page names like 'finish.html' can be
                // appended directly; a template is left unchanged.
                if (!server.EndsWith("/") && !IsCustomServer(server))
                {
                    server = string.Format("{0}/", server);
                }
                Server = server;
                CustomServer = IsCustomServer(Server);
            }
        }

        /// <summary>
        /// The polling thread starts only if the port reports itself open.
        /// </summary>
        public void OpenPort()
        {
            try
            {
                Console.WriteLine("Open port");
                Port.PortName = PortName;
                Port.BaudRate = PortBaudrate;
                Port.Open();
				if (Port.IsOpen)
				{
					Console.WriteLine("Port {0} is open", PortName);
					var t = new Thread(StartPolling);
                    t.Start();
				} 
				else 
				{
					Console.WriteLine("Port isn't open");
				}
                byte[] protocol = new byte[] { 0xff, 0x02, 0xf1, 0x00, 0xf1, 0x00, 0x03 };
				Port.Write(protocol, 0, 7);
            }
            catch (Exception ex)
            {
                Console.ForegroundColor = ConsoleColor.Red;
                Console.WriteLine(ex.ToString());
                Console.ForegroundColor = ConsoleColor.White;
            }
        }
        
        public bool IsRunningOnMono()
		{
			return Type.GetType ("Mono.Runtime") != null;
		}

        /// <summary>
        /// Runs until Program.Exit is set. While the port is closed it waits 10 s before each
        /// reopen attempt. The loop ends only when Open throws after more than 10 attempts since
        /// data last arrived, e.g. on the 11th.
        /// </summary>
        void StartPolling()
        {
            while(true)
            {
                if (Program.Exit)
                    break;
				Thread.Sleep(50);
				if (!Port.IsOpen)
                {
                    Console.ForegroundColor = ConsoleColor.Red;
					Console.WriteLine("Port {0} closed", PortName);
                    Console.ForegroundColor = ConsoleColor.White;
					Thread.Sleep(10000);
					Retry++;
					try {
						Console.WriteLine("Try re-open {0}", PortName);
						Port.Open();
						if (Port.IsOpen)
						{
							Console.WriteLine("Port {0} is open", PortName);
						} else {
							Console.WriteLine("Port isn't open");
							if (Retry > 10)
							{
								Console.WriteLine("Close pooling port {0}", PortName);
							}
						}
					} catch {
						if (Retry > 10)
						{
                            Console.ForegroundColor = ConsoleColor.Red;
							Console.WriteLine("Close pooling port {0}", PortName);
                            Console.ForegroundColor = ConsoleColor.White;
							break;
						}
						continue;
					}
                }
                try
                {
                    if (Port.BytesToRead > 0)
                    {
                        Retry = 0;
                        OnDataReceived(null, null);
                    }
                }
                catch (IOException)
                {
                    // The device is gone while the port still reports itself open. Closing it hands
                    // the port to the re-open above.
                    Port.Close();
                }
            }
        }
        
        void OnDataReceived(object sender, SerialDataReceivedEventArgs e)
        {
            // Reads at most 256 bytes per poll. The rest stays buffered for the next pass. The
            // buffer is 20 bytes longer, so ParseAutoSend also sees a frame cut short at its end.
            byte[] read = new byte[256 + 20];
            // With 300 bytes waiting, 256 are read on this pass and the remaining 44 on a later
            // pass.
            int readlen = Port.BytesToRead;
            if (readlen == 0)
                return;
            // Port.Read can return fewer bytes than asked, so its return value, not readlen, is
            // the valid length.
            ParseAutoSend(read, Port.Read(read, 0, Math.Min(readlen, 256)));
        }

        /// <summary>
        /// The start of a frame that the last read cut short. It goes before the next read.
        /// </summary>
        byte[] Held = new byte[0];

        void ParseAutoSend(byte[] buffer, int length)
        {
        	if (buffer.Length < 19) 
			{
				return;
			}
        	// The held bytes go first and the whole buffer follows, so the valid bytes stay
        	// contiguous: 7 held bytes plus 13 read give length 20, enough for one frame at index
        	// 0.
        	if (Held.Length > 0)
        	{
        		byte[] joined = new byte[Held.Length + buffer.Length];
        		Held.CopyTo(joined, 0);
        		buffer.CopyTo(joined, Held.Length);
        		buffer = joined;
        		length += Held.Length;
        		Held = new byte[0];
        	}
        	
            try 
			{
				// The whole buffer, zero padding included, is decoded. After PING and APING are
				// removed, the text up to the first '_' is printed; with no '_', Substring throws,
				// the catch swallows it, and the bytes are parsed as frames.
				string s1 = System.Text.Encoding.ASCII.GetString(buffer);
				if (s1.StartsWith("PING") || s1.StartsWith("APING"))
				{
						s1 = s1.Replace("APING", "");
						s1 = s1.Replace("PING", "");
						int pos = s1.IndexOf("_");
						string ping = s1.Substring(0, pos);
						Console.WriteLine("RESPONSE PING: {0}", ping);
					return;
				}
			} catch {}
        	
        	int i = 0;
        	// Frames are taken as 20 bytes after optional 0xff prefixes. Parsing stops at the
        	// first position that does not start with 0x02 0xd3, or at the end of the bytes read,
        	// where the start of a frame cut short is kept for the next read.
        	while(i + 19 < buffer.Length)
        	{
        		// At most two 0xff bytes are skipped before each frame.
        		if (buffer[i] == 0xff) 
				{
					++i;
                }
                if (buffer[i] == 0xff) 
				{
                    ++i;
                }
                // Fewer than 19 valid bytes remain from i. With length 30 and one frame consumed,
                // i is 20, and bytes 20 to 29 are held if they begin 0x02 0xd3.
                if (i + 18 >= length)
                {
                    if (i < length && buffer[i] == 0x02 && (i + 1 == length || buffer[i + 1] == 0xd3))
                    {
                        Held = new byte[length - i];
                        Array.Copy(buffer, i, Held, 0, Held.Length);
                    }
                    return;
                }
		        if (buffer[i] != 0x02 || buffer[i + 1] != 0xd3) 
		        {
		            return;
		        }
		        // Station sits at offsets 3 and 4, card at 6 to 8, and time at 9 to 12 from the
		        // 0x02 byte.
		        int station = GetStationNumber(buffer[i + 3], buffer[i + 4]);
		        int card = GetCardNumber(buffer[i + 6], buffer[i + 7], buffer[i + 8]);
		        string time = GetTime(buffer[i + 9], buffer[i + 10], buffer[i + 11], buffer[i + 12]);
		        i += 20;
		        SendServer(station, card, time);
        	}
        }

        string GetTime(byte td, byte th, byte tl, byte tss)
        {
            // Two bytes give seconds since midnight or noon, bit 0 of td telling which (1 = noon).
            // For example, 0x8C 0xA0 = 36000 s, which becomes "10.00.00.x", or "22.00.00.x" after noon.
            int sec = (th << 8) + tl + (td & 1) * 43200;
            int hour = (int)Math.Floor((double)sec / 3600);
            sec -= hour * 3600;
            int min = (int)Math.Floor((double)sec / 60);
            sec -= min * 60;
            return string.Format("{0:D2}.{1:D2}.{2:D2}.{3}", hour, min, sec, GetDS(tss));
        }
        /// <summary>
        /// Only bit 0 of s1 is kept, as bit 8, so stations range from 0 to 511: 0x03 and 0x05 give
        /// 256 + 5 = 261.
        /// </summary>
        int GetStationNumber(byte s1, byte s0)
        {
            s1 &= 1;
            return (s1 << 8) + s0;
        }
        /// <summary>
        /// For s2 of 0 or 1, the number is the low 16 bits alone. For 2 to 4, s2 counts as
        /// hundred-thousands: 2, 0x01, 0x00 gives 200256. A higher s2 becomes the top byte of a
        /// 24-bit number.
        /// </summary>
        int GetCardNumber(byte s2, byte s1, byte s0)
        {
            int card = 0;
            switch (s2) 
            {
                case 0:
                case 1:
                    card = (s1 << 8) + s0;
                    break;
                case 2:
                case 3:
                case 4:
                    card = (s2 * 100000) + (s1 << 8) + s0;
                    break;
                default:
                    card = (s2 << 16) + (s1 << 8) + s0;
                    break;
            }
            return card;
        }
        /// <summary>
        /// Scales a 0 to 255 fraction of a second to tenths, truncating: 128 gives 5, and 255 gives
        /// 9.96, so 9.
        /// </summary>
        int GetDS(byte tss)
        {
            var x = ((double)(tss) * 1000 / 256) / 100;
            return (int)Math.Floor(x);
        }

        /// <summary>
        /// Each call makes a new WebClient and does not wait for the reply. The completion handler
        /// reports only cancellation and errors. Template placeholders are replaced by the raw
        /// values, with no URL escaping.
        /// </summary>
        internal void SendServer(int station, int card, string time)
        {
            if (string.IsNullOrEmpty(Server))
                return;
            WebClient w = new WebClient();
            w.DownloadStringCompleted += OnDownloadStringCompleted;
            string url;
			if (CustomServer)
			{
				url = Server;
			    url = url.Replace(PH_CARD, card.ToString());
				url = url.Replace(PH_POINT, station.ToString());
				url = url.Replace(PH_TIME, time);
                w.DownloadStringAsync(new Uri(url));
				return;
           	}
           	FunctionType t = GetStationType(station);
            // The finish flag is checked before the station type, so with it set every punch goes
            // to finish.html.
            if (Finish || t == FunctionType.Finish)
            {
                url = string.Format("{0}finish.html?card={1}&time={2}", Server, card, time);
                Console.WriteLine("Finish {0}: \t{1} \t{2}", station, card, time);
            } else if (t == FunctionType.Start) {
                url = string.Format("{0}start.html?card={1}&time={2}", Server, card, time);
                Console.WriteLine("Start {0}: \t{1} \t{2}", station, card, time);
            } else if (t == FunctionType.Clear) {
                url = string.Format("{0}clear.html?card={1}&time={2}", Server, card, time);
                Console.WriteLine("Clear {0}: \t{1} \t{2}", station, card, time);
            } else if (t == FunctionType.Check) {
                url = string.Format("{0}check.html?card={1}&time={2}", Server, card, time);
                Console.WriteLine("Check {0}: \t{1} \t{2}", station, card, time);
            } else {
                // Only control punches carry the station number, as the point parameter.
                url = string.Format("{0}radiotime.html?card={1}&time={2}&point={3}", Server, card, time, station);
                Console.WriteLine("Point {0}: \t{1} \t{2}", station, card, time);
            }
            w.DownloadStringAsync(new Uri(url));
        }

        void OnDownloadStringCompleted(object sender, DownloadStringCompletedEventArgs e)
        {
            if (e.Cancelled)
            {
                Console.ForegroundColor = ConsoleColor.Red;
                Console.WriteLine("Request cancelled");
                Console.ForegroundColor = ConsoleColor.White;
            }
            if (e.Error != null)
            {
                Console.ForegroundColor = ConsoleColor.Red;
                Console.WriteLine("Request error: {0}", e.Error.Message);
                Console.ForegroundColor = ConsoleColor.White;
            }
        }

        bool IsCustomServer(string server)
        {
        	if (server.Contains(PH_CARD))
        	{
				return true;
	       	}
			if (server.Contains(PH_TIME))
			{
				return true;
			}
			if (server.Contains(PH_POINT))
			{
				return true;
			}
			return false;
        }

        /// <summary>
        /// Stations not listed, including 0 and everything above 30, are control points.
        /// </summary>
        FunctionType GetStationType(int station)
        {
            switch(station)
            {
                case 2: case 3: case 4: case 5: case 6: case 7: case 8: case 9: case 10: // finish single
                case 26: case 27: case 28: case 29: case 30: // finish due
                    return FunctionType.Finish;
				
                case 21: case 22: case 23: case 24: case 25: // check start
                    return FunctionType.Start;

                case 1: case 16: case 17: case 18: case 19: case 20: // controllo clear
					return FunctionType.Clear;
                case 11: case 12: case 13: case 14: case 15: // controllo check
					return FunctionType.Check;
                default:
					return FunctionType.Control;

            }
        }

        enum FunctionType
        {
            Control,
            Clear,
            Check,
            Finish,
            Start
        }
    }
}
