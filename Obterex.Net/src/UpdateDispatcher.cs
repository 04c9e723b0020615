using Obterex.Engine.Dati;

namespace Obterex.Net
{
    /// <summary>
    /// Hands an athlete's change to the station sync server (TcpIpObterex), which sends it to its
    /// registered clients.
    /// </summary>
    public class UpdateDispatcher
    {
        public static UpdateDispatcher Instance = new UpdateDispatcher();

        private UpdateDispatcher()
        {
        }

        public void SendUpdate(UpdateDispacherType type, DatiAtleta atleta, int pointKey = 0)
        {
            TcpIpObterex server = TcpIpObterex.Instance;
            switch (type)
            {
                case UpdateDispacherType.Status:
                    server.UpdateStatus(atleta);
                    break;
                case UpdateDispacherType.RadioPoint:
                    server.UpdateRadioPoint(atleta, pointKey);
                    break;
                case UpdateDispacherType.StartTime:
                    server.UpdateStartTime(atleta);
                    break;
                case UpdateDispacherType.FinishLine:
                    server.UpdateFinish(atleta);
                    break;
                case UpdateDispacherType.UpdateAll:
                    server.UpdateAll();
                    break;
            }
        }
    }
}
