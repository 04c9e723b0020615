/*
 * Pairs an IP with a port; Name joins them, e.g. Ip "pc1" and Port 2300 give "pc1:2300".
 */
namespace Obterex.Net
{
    public class UpdateClient
    {
        public string Ip { get; set; }
        public int Port { get; set; }

        public string Name
        {
            get
            {
                return string.Format("{0}:{1}", Ip, Port);
            }
        }

        public UpdateClient(string ip, int port)
        {
            Ip = ip;
            Port = port;
        }
    }
}
