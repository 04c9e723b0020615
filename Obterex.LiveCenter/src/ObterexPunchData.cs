using System.Collections.Generic;
using Obterex.Engine;
using Obterex.Net;

namespace Obterex.LiveCenter
{
    /// <summary>
    /// A punch sent to the race web server of Obterex: a start, finish, check or clear as the
    /// card's time, any other control as a radio time.
    /// </summary>
    public class ObterexPunchData : GenericData
    {
        private static readonly Dictionary<PunchControlType, string> Pagine = new Dictionary<PunchControlType, string>
        {
            { PunchControlType.Start, "start.html" },
            { PunchControlType.Finish, "finish.html" },
            { PunchControlType.Check, "check.html" },
            { PunchControlType.Clear, "clear.html" },
        };

        public PunchData Punch { get; private set; }

        public ObterexPunchData(PunchData punch)
        {
            Punch = punch;
        }

        public override string GetSendString()
        {
            string tempo = Utils.Instance.TsToString(Punch.Time, true);
            if (Pagine.TryGetValue(Punch.ControlType, out string pagina))
                return string.Format("{0}?card={1}&time={2}", pagina, Punch.Card, tempo);
            return string.Format("radiotime.html?card={0}&point={1}&time={2}", Punch.Card, Punch.Control, tempo);
        }
    }
}
