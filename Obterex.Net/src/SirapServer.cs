/*
 * Listens on all interfaces at Port and turns incoming 36-byte SIRAP frames into OnPunch events.
 * StartEx runs on its own thread. It begins one asynchronous accept at a time and blocks on an
 * auto-reset handle until the callback signals that the accept has finished. The callback signals
 * before it reads, so the loop can accept the next client while the previous one is still sending.
 * Each accepted client is read frame by frame on the callback thread until a read fails, and then
 * it is closed. Stop clears IsRunning and stops the listener.
 */
#region Using directives

using System;
using System.Net;
using System.Net.Sockets;
using System.Threading;

#endregion

namespace Obterex.Net
{
    public class SirapServer
    {
        private int Port = 10000;
        private int Version = 1;
        private TcpListener Server;
        private bool IsRunning;

        public event DLogServer OnLog;

        public event DPunch OnPunch;

        public SirapServer(int port, int version)
        {
            Port = port;
            Version = version;
        }

        public void Start()
        {
            // Runs the accept loop off the caller's thread, because StartEx blocks until the
            // server stops.
            Thread th = new Thread(StartEx);
            th.Start();
        }

        public void StartEx()
        {
            IPAddress ip = IPAddress.Any;
            Server = new TcpListener(ip, Port);
            var wait = new EventWaitHandle(false, EventResetMode.AutoReset);
            long n = 1;

            AsyncCallback callback = delegate (IAsyncResult asyncResult)
            {
                object obj = asyncResult.AsyncState;

                TcpClient client = null;
                try
                {
                    if (Server != null)
                        client = Server.EndAcceptTcpClient(asyncResult);
                }
                catch
                {
                }
                // Signalled before the client is served, so the accept loop does not wait for this
                // client to disconnect.
                wait.Set();
                if (client != null)
                {
                    // Reads frames until Read returns null (short read, closed stream or error);
                    // the client is closed afterwards.
                    while (true)
                    {
                        var args = new PunchArgs();
                        args.Punch = Read(client);
                        if (args.Punch == null)
                            break;
                        if (OnPunch != null) OnPunch.Invoke(args);
                    }
                    client.Close();
                }
                return;
            };

            IsRunning = true;
            try
            {
                Server.Start();
            }
            catch (Exception ex)
            {
                // A listener that cannot start, for example because the port is in use, is only
                // logged, and no accept loop runs.
                SendLog(true, ex.ToString());
                return;
            }
            SendLog(false, "Apertura SIRAP server...");

            for (; IsRunning && Server != null;)
            {
                try
                {
                    Server.BeginAcceptTcpClient(callback, n++);
                }
                catch
                {
                    break;
                }
                // Waits for the callback of this accept before beginning another, so at most one
                // accept is pending.
                wait.WaitOne();
                Thread.Sleep(1);
            }
        }

        /// <summary>
        /// Stopping the listener ends the pending accept, whose callback signals the handle, and
        /// the loop then finds IsRunning false or Server null.
        /// </summary>
        public void Stop()
        {
            IsRunning = false;
            Thread.Sleep(200);
            try
            {
                Server.Stop();
            }
            catch
            {
            }
            Server = null;
        }

        /// <summary>
        /// Reads until all 36 bytes have arrived; a stream that ends mid-frame gives null and ends
        /// that client's loop.
        /// </summary>
        private PunchData Read(TcpClient client)
        {
            var stream = client.GetStream();
            if (stream == null)
                return null;
            try
            {
                var buffer = new byte[36];
                int n = 0;
                while (n < 36)
                {
                    int r = stream.Read(buffer, n, 36 - n);
                    if (r <= 0)
                        return null;
                    n += r;
                }
                return Parse(buffer);
            }
            catch
            {
                return null;
            }
        }

        /// <summary>
        /// Offsets follow the version 2 frame from Sirap.GetBytes: control Int16 at 22, card Int32
        /// at 24, time Int32 at 32. The day of week at 28 is skipped. Values are read in the
        /// machine's byte order.
        /// </summary>
        private PunchData Parse(byte[] buffer)
        {
            var punch = new PunchData();
            punch.Control = BitConverter.ToInt16(buffer, 22);
            punch.ControlType = PunchData.GetControlType(punch.Control);
            punch.Card = BitConverter.ToInt32(buffer, 24);
            // The frame holds hundredths of a second, so 3,600,000 becomes 36,000,000 ms, which is
            // 10:00:00.
            int ms = BitConverter.ToInt32(buffer, 32) * 10;
            punch.Time = TimeSpan.FromMilliseconds(ms);
            return punch;
        }

        /// <summary>
        /// If formatting fails, for example braces in an exception text, the message is logged
        /// unformatted.
        /// </summary>
        private void SendLog(bool error, string message, params object[] args)
        {
            if (OnLog == null)
                return;
            try
            {
                message = string.Format(message, args);
            }
            catch
            {
            }
            OnLog.Invoke(message, error);
        }

        public delegate void DLogServer(string message, bool error);

        public delegate void DPunch(PunchArgs args);
    }
}
