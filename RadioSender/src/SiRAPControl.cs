/*
 * Runs a TCP server that receives SIRAP punch messages and passes each one to
 * Passaggio.HandlePassaggio. InizializzaSIRAPserver starts a listener on all interfaces, then
 * accepts clients while the form's SIRAPServerActive flag is true. Each client gets its own
 * thread, which reads fixed-size messages through HandleMessage. The listener and the accepted
 * sockets are kept in static fields so stopSIRAPServer can close them from another thread.
 * TestSIRAP only checks that the port can be bound.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security.Permissions;
using System.Text;
using System.Threading;

namespace RadioSender
{
    class SiRAPControl
    {
        /// <summary>
        /// Holds the listener and every accepted socket for stopSIRAPServer. A socket stays in the
        /// list after its client leaves, until that method replaces the list.
        /// </summary>
        private static TcpListener _server = null;
        private static List<Socket> _sockets = new List<Socket>();

        private static int version = 2;

        internal static void TestSIRAP()
        {
            try
            {
                int port;
                if (!int.TryParse(Program.MainForm.SIRAP_server_port.Text, out port))
                {
                    Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "SIRAP: numero di porta non valido." });
                    return;
                }

                // Demands permission to accept TCP connections on that address and port; an
                // unrestricted permission skips the demand.
                SocketPermission permission = new SocketPermission(PermissionState.None);
                permission.AddPermission(NetworkAccess.Accept, TransportType.Tcp, "0.0.0.0", port);
                if (!permission.IsUnrestricted())
                    permission.Demand();

                TcpListener testServer = new TcpListener(System.Net.IPAddress.Parse("0.0.0.0"), port);
                testServer.Start();
                testServer.Stop();

                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "SIRAP ok" });
            }
            catch (Exception ex)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore SIRAP: " + ex.Message });
            }
        }

        /// <summary>
        /// Stopping the listener makes a blocked AcceptSocket throw, and the empty catch at the end
        /// of InizializzaSIRAPserver takes it, ending the accept thread. Closing each socket ends
        /// that client's read loop. Errors are ignored, and both fields are reset either way.
        /// </summary>
        public static void stopSIRAPServer()
        {
            try
            {
                if (_server != null)
                {
                    _server.Stop();
                    _server = null;
                }
                foreach (Socket s in _sockets)
                {
                    s.Close();
                }
            }
            catch (Exception)
            {}
            _server = null;
            _sockets = new List<Socket>();
        }

        /// <summary>
        /// par holds the port as an int and the version text; "v1" selects 1, and any other text
        /// selects 2.
        /// </summary>
        public static void InizializzaSIRAPserver(Object[] par) //as a thread
        {
            // The flag is set before binding, so it is already true even if the listener then
            // fails to start.
            Program.MainForm.SIRAPServerActive = true;
            int port = (int)par[0];
            version = (string)par[1] == "v1" ? 1 : 2;
            try
            {
                SocketPermission permission = new SocketPermission(PermissionState.None);
                permission.AddPermission(NetworkAccess.Accept, TransportType.Tcp, "0.0.0.0", port);
                if (!permission.IsUnrestricted())
                    permission.Demand();

                _server = new TcpListener(System.Net.IPAddress.Parse("0.0.0.0"), port);
                _server.Start();

                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Server SIRAP inizializzato" });
            }
            catch (Exception ex)
            {
                Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "Errore inizializzazione server SIRAP: " + ex.Message });
            }

            // If the listener did not start, the first accept fails into the empty catch below,
            // and the thread ends without another message.
            try
            {
                while (Program.MainForm.SIRAPServerActive) //lascio il thread del server sempre aperto, ricollegamento automatico
                {
                    Socket sock = _server.AcceptSocket();
                    string socketEndpoint = sock.RemoteEndPoint.ToString();//solo x dbg e gestione messaggio
                    Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "SIRAP Connesso client: " + socketEndpoint});
                    _sockets.Add(sock);
                    // Each client thread reads messages until its socket closes or
                    // SIRAPServerActive turns false. An exception in one message is dropped and
                    // the next read begins, so a bad message does not end the connection.
                    Thread t = new Thread(delegate (Object state)
                    {
                        while (sock.Connected && Program.MainForm.SIRAPServerActive)
                        {
                            try
                            {
                                HandleMessage(sock);
                            }
                            catch (Exception) { }
                        }
                        Program.MainForm.Invoke(Program.MainForm.esitoCollegamentoDelegate, (object)new string[] { "newLine", "SIRAP Il client " + socketEndpoint + " si è disconnesso" });
                    });
                    t.Start();
                }
            }
            catch { }
        }


        /// <summary>
        /// One message is 36 bytes, read whole even when it arrives in several parts, with fields
        /// at fixed offsets: competitor id in bytes 1-20 (NUL-padded ASCII), passing number at 21,
        /// control code at 22-23, time of day in ms at 24-27, identifier at 28-31 and timestamp at
        /// 32-35, all little-endian on the usual Windows platform.
        /// </summary>
        private static void HandleMessage(Socket _sock)
        {
            // A receive of 0 bytes means the peer closed. Closing the socket here makes
            // sock.Connected false, which ends the client loop; the bytes of a partly received
            // message are dropped.
            Byte[] buffer = new Byte[36];
            int letti = 0;
            while (letti < buffer.Length)
            {
                int n = _sock.Receive(buffer, letti, buffer.Length - letti, SocketFlags.None);
                if (n == 0)
                {
                    _sock.Close();
                    return;
                }
                letti += n;
            }

            // NULs are removed before trimming, so a 20-byte field holding "AB" followed by NULs
            // gives "AB".
            string competitorId = Encoding.ASCII.GetString(buffer.Skip(1).Take(20).ToArray()).Replace("\0", string.Empty).Trim();
            byte passingNumber = buffer.Skip(21).First();
            long controlCode = BitConverter.ToInt16(buffer.Skip(22).Take(2).ToArray(), 0);
            long timeOfDayMilliseconds = BitConverter.ToInt32(buffer.Skip(24).Take(4).ToArray(), 0);
            int identifierCode = BitConverter.ToInt32(buffer.Skip(28).Take(4).ToArray(), 0);
            long timeStamp = BitConverter.ToInt32(buffer.Skip(32).Take(4).ToArray(), 0);
            // The timestamp counts hundredths of a second: 3673050 × 10 = 36 730 500 ms, counted
            // from DateTime's zero date, formats as 10:12:10.500. Whole days beyond the first are
            // not shown by the HH format.
            var time = new DateTime(TimeSpan.FromMilliseconds(timeStamp * 10).Ticks);

            string timeString = time.ToString("HH\\:mm\\:ss\\.fff");

            // Control code 999, or any code below 31, gets 4; every other code gets 0.
            byte controlCode2 = 0;

            //https://sportident.co.uk/wp-content/uploads/2019/03/SIRAP-communication-protocol-PC-Hardware-v1-3_20180814.pdf
            //IDENTIFIER CODE  extended mode. 999
            // bit 9 - code 511: Start
            // bit 10 - code 1024: Finish
            // bit 8 - code 255: Check
            if (controlCode == 999 || controlCode < 31)
                controlCode2 = 4;

            // The SIRAP control code and the time of day in ms go in the positions where the other
            // sources pass the station code and the card number.
            Passaggio.HandlePassaggio("SIRAP - " + competitorId, timeString, (int)controlCode, controlCode2, (int)timeOfDayMilliseconds);

        }
    }
}
