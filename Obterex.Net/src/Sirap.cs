/*
 * Queues SportIdent timing records and streams them as SIRAP binary punch frames over a single TCP
 * connection to Address:Port. One background thread connects, then polls the queue every 500 ms
 * while it is empty. For each record it writes an optional start punch, one punch per split and an
 * optional finish punch, flushes, and only then removes the record. InProgess lets Stop end the
 * loop. On a socket error the thread closes the client and, unless BloccaInvioDatiServer is set,
 * StartRetry reconnects on a new thread and resends the head record from its start. Version
 * chooses the frame layout and the time unit.
 */
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace Obterex.Net
{
    public class Sirap
    {
        private int Max = 5;
        /// <summary>
        /// 2 selects the 36-byte frame with a name header and times of day in hundredths. Any other
        /// value gives a 15-byte frame with tenths counted from PartenzaGara.
        /// </summary>
        private int Version = 2;
        private List<DatiSITempi> Datas;
        private string Message = "";
        private int Retry;
        private bool InProgess;
        /// <summary>
        /// Zero time of the race, subtracted from punch times only in the non-2 frame format.
        /// </summary>
        private TimeSpan PartenzaGara = TimeSpan.Zero;
        public string Address { get; set; }
        public int Port { get; set; }
        private TcpClient Client;

        public bool BloccaInvioDatiServer { get; set; }

        public int Queue
        {
            get
            {
                lock (Datas)
                {
                    return Datas.Count;
                }
            }
        }

        public delegate void DErrorServer(string message);

        public event DErrorServer ErrorServer;

        public Sirap(string address, int port, int max, int version, bool bloccaDopoErrore, TimeSpan partenzaGara)
        {
            Address = address;
            Port = port;
            Max = max;
            BloccaInvioDatiServer = bloccaDopoErrore;
            Version = version;
            PartenzaGara = partenzaGara;
            Datas = new List<DatiSITempi>();
        }

        public void AddTime(DatiSITempi tempi)
        {
            lock (Datas)
            {
                Datas.Add(tempi);
            }
            // A running thread already polls the queue, so a new item needs no new thread.
            if (InProgess)
                return;
            StartThead();
        }

        public void Restart()
        {
            InProgess = false;
            Retry = 0;
            StartThead();
        }

        /// <summary>
        /// The sending thread sees the cleared flag on its next loop pass and closes the
        /// connection.
        /// </summary>
        public void Stop()
        {
            InProgess = false;
        }

        public void Reset()
        {
            InProgess = false;
            lock (Datas)
            {
                Datas.Clear();
            }
        }

        private void StartThead()
        {
            Thread th = new Thread(SendTh);
            th.Start();
        }

        private void SendTh()
        {
            InProgess = true;
            // Drops any connection left by an earlier thread before reconnecting.
            StopClient();
            try
            {
                Client = new TcpClient(Address, Port);
                DatiSITempi actual = null;
                while (true)
                {
                    if (!InProgess)
                    {
                        StopClient();
                        return;
                    }
                    // Sleeps only after an idle pass, so queued records are sent back to back.
                    if (actual == null)
                    {
                        Thread.Sleep(500);
                    }
                    lock (Datas)
                    {
                        if (Datas.Count <= 0)
                        {
                            actual = null;
                            continue;
                        }
                        actual = Datas[0];
                    }
                    // Start and finish are sent as controls 25 and 30, which
                    // PunchData.GetControlType classifies as Start and Finish.
                    if (!actual.MancaStart)
                        SendData(new PunchData(actual.Callero, actual.TempoPartenzaSportident, 25, PunchControlType.Start));
                    for (int unit = 0; unit < actual.NumeroPunzonature; unit++)
                        SendData(new PunchData(actual.Callero, actual.TempoSplit[unit], actual.CodicePunto[unit], PunchControlType.Control));
                    if (!actual.MancaFinish)
                        SendData(new PunchData(actual.Callero, actual.TempoArrivoSportIdent, 30, PunchControlType.Finish));
                    Client.GetStream().Flush();
                    lock (Datas)
                    {
                        // Removed only after every frame of the record was written, so an error
                        // midway resends the whole record.
                        Datas.RemoveAt(0);
                    }
                    Retry = 0;
                }
            }
            catch (Exception ex)
            {
                // A stop requested by Stop or Reset causes the closing error, which is ignored
                // here.
                if (!InProgess)
                    return;
                Message = ex.Message;
                InProgess = false;
                if (!BloccaInvioDatiServer)
                    StartRetry();
                // Raised after StartRetry as well; OnErrorServer clears Message, so a second raise
                // in one failure passes an empty string.
                OnErrorServer();
            }
        }

        /// <summary>
        /// Counts a failed connection. At Max it reports and stops; otherwise it waits 500 ms and
        /// starts a new thread.
        /// </summary>
        private void StartRetry()
        {
            Retry++;
            if (Retry == Max)
            {
                OnErrorServer();
                return;
            }
            Thread.Sleep(500);
            InProgess = false;
            StartThead();
        }

        private void OnErrorServer()
        {
            if (ErrorServer != null) ErrorServer.Invoke(Message);
            Message = "";
        }

        private void StopClient()
        {
            if (Client != null)
                try
                {
                    Client.Close();
                    Client = null;
                }
                catch
                {
                }
        }

        private void SendData(PunchData punch)
        {
            byte[] buffer = GetBytes(punch, Version, PartenzaGara);
            if (buffer == null)
                return;
            Client.GetStream().Write(buffer, 0, buffer.Length);
        }

        /// <summary>
        /// In version 2 the frame has 36 bytes, all little-endian: name length (1), name padded to
        /// 20, a zero byte, ushort control, int card, int day of week (Sunday 0), int time. This
        /// matches the offsets SirapServer.Parse reads.
        /// </summary>
        private byte[] GetBytes(PunchData punch, int version, TimeSpan zeroTime)
        {
            using (MemoryStream stream = new MemoryStream())
            {
                using (BinaryWriter writer = new BinaryWriter(stream))
                {
                    if (version == 2)
                    {
                        string name = "Obterex Reader";
                        writer.Write((byte)name.Length);
                        var bytesName = new byte[20];
                        byte[] tmp = Encoding.UTF8.GetBytes(name);
                        for (int i = 0; i < tmp.Length; i++)
                            bytesName[i] = tmp[i];
                        writer.Write(bytesName);
                    }
                    writer.Write((byte)0);
                    writer.Write((ushort)punch.Control);
                    writer.Write(punch.Card);
                    writer.Write((int)DateTime.Now.DayOfWeek);

                    int msec;
                    if (punch.Time == TimeSpan.Zero)
                    {
                        // A zero punch time is sent as this fixed value instead of a computed
                        // time, whatever the version.
                        msec = 36000001;
                    }
                    else if (version == 2)
                    {
                        // In hundredths of a second; 10:00:00 is 36,000,000 ms, which gives
                        // 3,600,000. A negative time is moved forward by one day (8,640,000
                        // hundredths).
                        msec = (int)punch.Time.TotalMilliseconds;
                        msec = msec / 10;
                        if (msec < 0)
                            msec += 24 * 60 * 60 * 100;
                    }
                    else
                    {
                        // In tenths from the zero time: a punch at 10:30:00 with a 10:00:00 start
                        // is 1,800,000 ms, which gives 18,000. A punch at 9:50:00 gives -6,000 +
                        // 864,000 = 858,000.
                        msec = (int)(punch.Time.TotalMilliseconds - zeroTime.TotalMilliseconds);
                        msec = msec / 100;
                        if (msec < 0)
                            msec += 24 * 60 * 60 * 10;
                    }
                    writer.Write(msec);
                    return stream.ToArray();
                }
            }
        }
    }
}
