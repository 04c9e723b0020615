// Stand-in for SI_Comm.SiComm, the SportIdent station control (a device reached through a COM
// control, neither to be had here). It plays a station from the data file that StationFile reads:
// once the port is open it puts the file's cards on the station one by one and answers the
// requests, raising ReceiveComplete with the command codes a station sends, on the UI thread
// through a Windows Forms timer. With no file, Initialize and PortOpen raise Error: not connected.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace SI_Comm
{
    public class SiComm
    {
        public event __SiComm_ReceiveCompleteEventHandler ReceiveComplete;
        public event __SiComm_ErrorEventHandler Error;

        private readonly Timer timer = new Timer { Interval = 300 };
        private readonly Queue<string> replies = new Queue<string>();
        private StationFile data;
        // The station answering (a station line of the file), the card on it and the last card read.
        private StationFile.Entry station, card, read;
        private int nextCard, nextPunch, stationIndex, idle;
        private bool portOpen, busy, asked;

        public SiComm()
        {
            timer.Tick += Tick;
        }

        public short CommPort { get; set; }

        public string Settings { get; set; } = "38400,n,8,1";

        public bool Use_BS3_6_Commands { get; set; }

        /// <summary>Opening reads the file unless Initialize did; closing takes the card off.</summary>
        public bool PortOpen
        {
            get { return portOpen; }
            set
            {
                portOpen = value && (data != null || Load());
                replies.Clear();
                card = null;
                timer.Enabled = portOpen;
            }
        }

        public void Initialize(ref object port, ref object baud, ms_Type ms = ms_Type.ms_no, string text = "")
        {
            PortOpen = false;
            CommPort = Convert.ToInt16(port);
            Settings = baud + ",n,8,1";
            Load();
        }

        private bool Load()
        {
            data = StationFile.Open();
            // Port n is the file's station line n (from 1, wrapping round): one device a station line.
            stationIndex = data == null ? 0 : Math.Max(CommPort - 1, 0) % data.Stations.Count;
            station = data?.Stations[stationIndex];
            nextCard = nextPunch = 0;
            asked = false;
            if (data != null)
                return true;
            string no = "1", description = StationFile.Missing;
            Error?.Invoke(ref no, ref description);
            return false;
        }

        /// <summary>One step a tick: a pending reply, else taking the card off, else after a pause
        /// the next card, or in autosend mode the next punch of the station's memory.</summary>
        private void Tick(object sender, EventArgs e)
        {
            if (busy)
                return;
            if (replies.Count > 0)
                Raise(replies.Dequeue());
            else if (card != null)
            {
                card = null;
                Raise(SiS_ExtendedProtocol ? "E7" : "46");
            }
            else if (++idle >= 3)
            {
                idle = 0;
                if (nextCard < data.Cards.Count)
                    Insert(data.Cards[nextCard++]);
                else if (SiS_AutoSend && nextPunch < station.Backup.Count)
                {
                    read = station.Backup[nextPunch++];
                    SiC_No = read.Get("card");
                    Raise("D3");
                }
            }
        }

        /// <summary>SI5 numbers are below 500000, SI6 below 1000000; a station without the extended
        /// protocol reports no later card. "CalleRo5 in" is what the callers wait for on an SI5
        /// card in the old protocol.</summary>
        private void Insert(StationFile.Entry c)
        {
            int no = int.Parse(c.Get("no"));
            int type = no < 500000 ? 0 : no < 1000000 ? 1 : 2;
            string code = SiS_ExtendedProtocol ? new[] { "E5", "E6", "E8" }[type] : new[] { "46", "66", null }[type];
            if (code == null)
                return;
            card = c;
            SiC_No = code == "46" ? "CalleRo5 in" : c.Get("no");
            Raise(code);
        }

        private void Raise(string code)
        {
            busy = true;
            try
            {
                ReceiveComplete?.Invoke(ref code);
            }
            finally
            {
                busy = false;
            }
        }

        /// <summary>The answer comes on a later tick, in the command set the caller chose.</summary>
        private void Reply(string old, string extended)
        {
            if (portOpen)
                replies.Enqueue(Use_BS3_6_Commands && old != null ? old : extended);
        }

        private void ReadCard(string old, string extended)
        {
            if (card == null)
                return;
            read = card;
            SiC_No = card.Get("no");
            Reply(old, extended);
        }

        public void Read_SiC_5() => ReadCard("31", "B1");

        public void Read_SiC_6(Card6Read_Type type) => ReadCard("61", "E1");

        public void Read_SiC_CardX(CardXCardRead_Type type) => ReadCard(null, "EF");

        public void Read_SIAC_Block3() => ReadCard(null, "EF");

        public void SetModeDirect() => Reply("70", "F0");

        public void SetModeRemote() => Reply("70", "F0");

        public void GetMode() => Reply("73", "83");

        public void GetSiS_sdata_NewBoard() => Reply("73", "83");

        public void GetSiS_LastAdr_NewBoard() => Reply("73", "83");

        /// <summary>Each call after the first answers for the next station line, in turn, as when
        /// the next station is put on the master.</summary>
        public void GetSiS_No_NewBoard()
        {
            if (!portOpen)
                return;
            if (asked)
                station = data.Stations[++stationIndex % data.Stations.Count];
            asked = true;
            Reply("73", "83");
        }

        /// <summary>Three address bytes, then up to size bytes of the memory from that address.</summary>
        public void GetSiS_BackUp_NewBoard(int address, byte size)
        {
            SiS_BackUp = new[] { (byte)(address >> 16), (byte)(address >> 8), (byte)address }
                .Concat(Memory().Skip(address - 256).Take(size)).ToArray();
            Reply("81", "81");
        }

        /// <summary>The backup lines as the station's memory from address 256 on: 8-byte records
        /// (card, date, seconds of the day) with the extended protocol, else 6-byte ones.</summary>
        private byte[] Memory()
        {
            var m = new List<byte>();
            foreach (StationFile.Entry b in station.Backup)
            {
                int no = int.Parse(b.Get("card"));
                int s = (int)TimeSpan.Parse(b.Get("time"), CultureInfo.InvariantCulture).TotalSeconds;
                DateTime d = b.Get("date") == null ? DateTime.Today : DateTime.Parse(b.Get("date"), CultureInfo.InvariantCulture);
                // SI5 numbers keep their series (hundred thousands) in the top byte.
                int hi = no < 65536 ? 0 : no < 500000 ? no / 100000 : no >> 16;
                int lo = no < 500000 ? no % 100000 : no & 0xFFFF;
                int[] r = SiS_ExtendedProtocol
                    ? new[] { hi, lo >> 8, lo, (d.Year - 2000) << 2 | d.Month >> 2, (d.Month & 3) << 6 | d.Day << 1, s >> 8, s, 0 }
                    : new[] { lo >> 8, lo, s >> 8, s, 0, hi };
                m.AddRange(r.Select(x => (byte)x));
            }
            return m.ToArray();
        }

        /// <summary>Switches the station off: it sends nothing more until the port opens again.</summary>
        public void SetSiS_OFF() => timer.Enabled = false;

        /// <summary>The station beeps; there is nothing to hear here.</summary>
        public void BeepIfCardReady()
        {
        }

        public string SiC_No { get; private set; }

        public int SiC_PunchingCounter => read?.Punches.Count ?? 0;

        public string SiC_StartTime => read?.Get("start");

        public string SiC_FinishTime => read?.Get("finish");

        public string SiC_CheckTime => read?.Get("check");

        public string SiC_BattDate => read?.Get("battdate");

        public string SiC_Volt => read?.Get("volt");

        public string SiC_TriggerPunchTime => read?.Get("time");

        /// <summary>Numbered from 1, as the control numbers the punches.</summary>
        public string SiC_PunchingCodeNumbers(int index) => read.Punches[index - 1][0];

        public string SiC_PunchingTimes(int index) => read.Punches[index - 1][1];

        public string SiS_No => station?.Get("no");

        public string SiS_OpMode => station?.Get("mode");

        public bool SiS_ExtendedProtocol => station?.Get("extended") != "0";

        public bool SiS_AutoSend => station?.Get("autosend") == "1";

        public string SiS_BattValue => station?.Get("battery");

        public string SiS_BattDate => station?.Get("battdate");

        public int SiS_LastAdr => 256 + Memory().Length;

        public byte[] SiS_BackUp { get; private set; }
    }
}
