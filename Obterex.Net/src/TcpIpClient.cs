/*
 * Registers this machine with an update server over a TcpIp wrapper and pings it later.
 * StartSocket creates the wrapper once and adds the message callback. It opens the local port and,
 * if that succeeds, sends a Register update carrying the local address and port as DatiUpdate XML.
 * SendPing reuses the address and server stored during registration, so it needs a successful
 * StartSocket first.
 */
using Evnovo.Net;

namespace Obterex.Net
{
    public class TcpIpClient
    {
        public TcpIp TcpWrapper { get; private set; }

        private const int INITIAL_PORT = 2300;
        private string MyIp;
        private string ServerIp;
        private int ServerPort;

        public TcpIpClient()
        {
        }

        public bool StartSocket(string serverIp, int serverPort, TcpIp.MessageEventHandler callback)
        {
            if (TcpWrapper == null)
                TcpWrapper = new TcpIp();
            ServerIp = serverIp;
            ServerPort = serverPort;
            // Each call adds the callback again, so calling StartSocket twice delivers messages
            // twice.
            TcpWrapper.MessageEvent += callback;
            // On failure nothing is sent and MyIp stays unset.
            if (!TcpWrapper.OpenPort(INITIAL_PORT, true, false))
                return false;
            SendRegistration(serverIp, serverPort);
            return true;
        }

        public void SendPing()
        {
            var up = new DatiUpdate();
            up.Ip = MyIp;
            up.Port = TcpWrapper.Port;
            up.Type = NetUpdateType.Ping;
            TcpWrapper.SendAsync(ServerIp, ServerPort, up.ToXml());
        }

        private void SendRegistration(string serverIp, int serverPort)
        {
            // The local address is chosen with regard to serverIp and kept in MyIp for later
            // pings.
            string ip = IPUtils.GetCompatibleAddress(serverIp);
            MyIp = ip;
            var up = new DatiUpdate();
            up.Ip = ip;
            up.Port = TcpWrapper.Port;
            up.Type = NetUpdateType.Register;
            TcpWrapper.SendAsync(serverIp, serverPort, up.ToXml());
        }
    }
}
