/*
 * Runs a single-threaded, non-blocking TCP server that accepts clients on every local address and
 * wraps each one in a SocketWrapper carrying this listener's EOL and Xlat values. Listen loops
 * forever: it polls for a pending connection, then walks the open clients, raising DataReceived
 * for each message read. It closes and drops a client when its read yields no message, or when the
 * availability check or the read throws. Subscribers learn of startup through Start and of the
 * live connection count through ConnectionOpen and ConnectionClosed.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace Evnovo.Net
{
    public class SocketListener
    {
        public delegate void StartEventHandler(SocketListener sender, string host, int port, IPEndPoint client);

        public event StartEventHandler Start;

        public delegate void ConnectionOpenEventHandler(SocketListener sender, int count);

        public event ConnectionOpenEventHandler ConnectionOpen;

        public delegate void ConnectionClosedEventHandler(SocketListener sender, int count);

        public event ConnectionClosedEventHandler ConnectionClosed;

        public delegate void DataReceivedEventHandler(SocketListener sender, string data);

        public event DataReceivedEventHandler DataReceived;

        /// <summary>
        /// Assigned to each SocketWrapper at accept time, so replacing this property later does not
        /// affect wrappers already created.
        /// </summary>
        public Dictionary<string, string> Xlat
        {
            get;
            set;
        }

        public string EOL
        {
            get;
            set;
        }

        public SocketListener()
        {
            // Defaults to CRLF. A change applies only to clients accepted afterwards, because the
            // value is handed to each wrapper when it is created.
            this.EOL = "\r\n";
            this.Xlat = new Dictionary<string, string>();
        }

        public void Listen(int port)
        {
            List<SocketWrapper> list = new List<SocketWrapper>();
            IPEndPoint localEP = new IPEndPoint(IPAddress.Any, port);
            Socket socket = new Socket(localEP.Address.AddressFamily, SocketType.Stream, ProtocolType.Tcp);
            // In non-blocking mode Accept is called only after Poll reports a pending connection,
            // so the loop does not stall waiting for clients.
            socket.Blocking = false;
            socket.Bind(localEP);
            socket.Listen(32);
            // The endpoint passed as the client argument is the local wildcard endpoint bound
            // above.
            this.OnStart(Dns.GetHostName(), port, localEP);
            // This flag records whether the current pass accepted a client or received a message.
            // When neither happened, the loop waits 200 ms before polling again.
            bool flag = false;
            while (true)
            {
                if (socket.Poll(0, SelectMode.SelectRead))
                {
                    SocketWrapper socketWrapper = new SocketWrapper(socket.Accept())
                    {
                        EOL = this.EOL,
                        Xlat = this.Xlat
                    };
                    list.Add(socketWrapper);
                    this.OnOpen(list.Count);
                    flag = true;
                }
                // Walking backwards lets RemoveAt(i) drop a client without shifting the indexes
                // that are still to be visited.
                for (int i = list.Count - 1; i >= 0; i--)
                {
                    SocketWrapper socketWrapper2 = list[i];
                    try
                    {
                        // Idle clients are skipped and stay open.
                        if (!socketWrapper2.DataAvailable)
                        {
                            continue;
                        }
                        socketWrapper2.Read();
                        if (socketWrapper2.Message != null)
                        {
                            this.OnData(socketWrapper2.Message);
                            flag = true;
                            // Continuing keeps the client. Reaching the close below means the read
                            // gave no message or an exception was thrown.
                            continue;
                        }
                    }
                    catch
                    {
                    }
                    try
                    {
                        // Close errors are swallowed so that one broken client cannot stop the
                        // loop.
                        socketWrapper2.Close();
                    }
                    catch
                    {
                    }
                    list.RemoveAt(i);

                    // The count is taken after removal: with 3 clients, when one closes, the
                    // handler receives 2.
                    this.OnClosed(list.Count);
                }
                if (!flag)
                {
                    // A timed Join on the current thread cannot complete, so this simply blocks
                    // for the full 200 ms.
                    Thread.CurrentThread.Join(200);
                }
                flag = false;
            }
        }

        /// <summary>
        /// Handlers are optional, and each On method skips the raise when nobody has subscribed.
        /// </summary>
        protected void OnStart(string host, int port, IPEndPoint client)
        {
            if (this.Start != null)
            {
                this.Start(this, host, port, client);
            }
        }

        protected void OnOpen(int count)
        {
            if (this.ConnectionOpen != null)
            {
                this.ConnectionOpen(this, count);
            }
        }

        protected void OnClosed(int count)
        {
            if (this.ConnectionClosed != null)
            {
                this.ConnectionClosed(this, count);
            }
        }

        protected void OnData(string data)
        {
            if (this.DataReceived != null)
            {
                this.DataReceived(this, data);
            }
        }
    }
}
