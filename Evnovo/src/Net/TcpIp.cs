/*
 * Listens for TCP connections, accepts clients asynchronously, decodes each chunk received from a
 * client as UTF-8 and hands it to MessageEvent subscribers. OpenPort binds the listening socket,
 * searching upward for a free port if asked, and starts an accept chain in which OnConnect re-arms
 * itself and starts a ReadCallback loop for each client. Sending is separate and opens a fresh
 * connection for every message. Port is written only when a bind succeeds.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace Evnovo.Net
{
    /// <summary>
    /// Each OpenPort call creates its own listening socket, and Port keeps only the most recently
    /// bound port.
    /// </summary>
    public class TcpIp
    {
        /// <summary>
        /// Receives the remote endpoint and the text decoded from a single receive.
        /// </summary>
        public delegate void MessageEventHandler(EndPoint client, string message);
        /// <summary> Invoked when a message is received. </summary>
        public event MessageEventHandler MessageEvent;
        /// <summary> Attempted listening port. </summary>
        public int Port { get; private set; }
        /// <summary> Offer 10 maximum connections for a default listen socket. </summary>
        private const int MAX_CONNECTION = 10;
        /// <summary>Maximum number of ports tried past the initial one.</summary>
        private const int MAX_PORTS = 20;
        /// <summary>
        /// Loopback, so when local is true only connections from the same machine can reach the
        /// listener.
        /// </summary>
        private const string LOCAL_ADDRESS = "127.0.0.1";

        /// <summary> Data holding. </summary>
        private int BufferSize = 1024;

        public TcpIp() { }

        /// <summary> Returns all local ip addresses. </summary>
        public List<string> GetLocalIpAddresses()
        {
            // Addresses are resolved from this machine's host name.
            var host = Dns.GetHostName();
            var list = new List<string>();
            foreach (IPAddress ip in Dns.GetHostAddresses(host))
            {
                // Only IPv6 link-local addresses are dropped; IPv4 and other IPv6 addresses are
                // kept.
                if (!ip.IsIPv6LinkLocal)
                    list.Add(ip.ToString());
            }

            return list;
        }

        public bool OpenPort(int port, bool recursive, bool local)
        {
            // Uses MAX_CONNECTION as the backlog.
            return OpenPort(port, recursive, local, MAX_CONNECTION);
        }

        /// <summary>Attempt to open a local port for listening. if port is busy, try port + 1</summary>
        public bool OpenPort(int port, bool recursive, bool local, int maxConnection)
        {
            // Kept so the search limit is measured from the first port tried.
            var intialPort = port;
            // The same socket is reused for every bind attempt in the loop.
            var socket = new Socket(AddressFamily.InterNetwork,
                                    SocketType.Stream,
                                    ProtocolType.Tcp);
            while (true)
            {
                try
                {
                    IPAddress ip;
                    if (local)
                    {
                        ip = IPAddress.Parse(LOCAL_ADDRESS);
                    }
                    else
                    {
                        ip = IPAddress.Any;
                    }
                    var endPoints = new IPEndPoint(ip, port);
                    socket.Bind(endPoints);
                }
                catch (Exception e)
                {
                    // Only socket errors, such as a port already in use, lead to a retry or a
                    // false result; any other exception propagates to the caller.
                    if (!(e is SocketException))
                        throw e;

                    if (recursive)
                    {
                        port++;
                        // With port 5000, attempts cover 5000 through 5020; when port reaches 5021
                        // the method gives up and returns false.
                        if (port > intialPort + MAX_PORTS)
                            return false;
                    }

                    // If the port is busy, return false.
                    else return false;
                    // Retries the bind with the incremented port.
                    continue;
                }
                break;
            }
            Port = port;
            // maxConnection is the listen backlog, the number of pending connections the OS
            // queues.
            socket.Listen(maxConnection);
            // Starts the accept chain; OnConnect re-arms it after each client.
            socket.BeginAccept(new AsyncCallback(OnConnect), socket);
            return true;
        }
        /// <summary>Blocking</summary>
        public void Send(string address, int port, string msg)
        {
            // All errors are swallowed, so a failed connect or send gives the caller no signal.
            try
            {
                // Disposing at the end of the using block closes the connection right after the
                // data is handed to the socket.
                using (var socket = new Socket(AddressFamily.InterNetwork,
                                               SocketType.Stream,
                                               ProtocolType.Tcp))
                {
                    socket.Connect(new IPEndPoint(IPAddress.Parse(address), port));
                    socket.Send(Encoding.UTF8.GetBytes(msg));
                }
            }
            catch { }
        }

        /// <summary>Non-blocking</summary>
        public void SendAsync(string address, int port, string msg)
        {
            try
            {
                // Not disposed here; SendCallback closes it once the send completes.
                var socket = new Socket(AddressFamily.InterNetwork,
                                        SocketType.Stream,
                                        ProtocolType.Tcp);
                // The connect is synchronous; only the send itself is asynchronous.
                socket.Connect(new IPEndPoint(IPAddress.Parse(address), port));
                var callback = new AsyncCallback(SendCallback);
                var data = Encoding.UTF8.GetBytes(msg);
                socket.BeginSend(data, 0, data.Length, SocketFlags.None, callback, socket);
            }
            catch { }
        }
        private void SendCallback(IAsyncResult result)
        {
            try
            {
                ((Socket)result.AsyncState).Close();
            }
            catch { }
        }
        private void OnConnect(IAsyncResult ar)
        {
            try
            {
                var socket = ar.AsyncState as Socket;
                if (socket == null)
                    return;

                try
                {
                    // A failure accepting one client is caught here, so the listener still re-arms
                    // below.
                    var client = socket.EndAccept(ar);
                    // Each accepted client gets its own buffer of BufferSize bytes, and
                    // ReadCallback keeps receiving until the peer closes.
                    var data = new byte[BufferSize];
                    client.BeginReceive(data,
                                        0,
                                        BufferSize,
                                        SocketFlags.None,
                                        new AsyncCallback(ReadCallback),
                                        Tuple.Create(client, data));
                }
                catch { }

                // Waits for the next client; if the listening socket is closed this throws and the
                // outer catch ends the accept chain.
                socket.BeginAccept(new AsyncCallback(OnConnect), socket);
            }
            catch { }
        }

        private void ReadCallback(IAsyncResult ar)
        {
            Socket client = null;
            try
            {
                // The tuple carries the client socket and its buffer between receive calls.
                var state = ar.AsyncState as Tuple<Socket, byte[]>;
                if (state == null)
                    return;
                client = state.Item1;

                int bytesRead = client.EndReceive(ar);
                // A zero read means the peer closed, so the socket is closed and no event is raised.
                if (bytesRead <= 0)
                {
                    client.Close();
                    return;
                }

                var message = Encoding.UTF8.GetString(state.Item2, 0, bytesRead);

                //Invoke message event.
                RaiseMessageEvent(client.RemoteEndPoint, message);

                // The buffer is reused because its contents were already decoded into a string
                // above.
                client.BeginReceive(state.Item2,
                                    0,
                                    BufferSize,
                                    SocketFlags.None,
                                    new AsyncCallback(ReadCallback),
                                    state);
            }
            catch
            {
                // Any failure, including an exception thrown by a MessageEvent handler, closes
                // this client's connection and ends its receive loop.
                if (client != null)
                    client.Close();
            }
        }

        /// <summary>Invoke message event.</summary>
        private void RaiseMessageEvent(EndPoint endpoint, string message)
        {
            // Handlers run on whichever thread completes the receive.
            if (MessageEvent != null)
                MessageEvent(endpoint, message);
        }
    }
}
