/*
 * Pairs a card number with a start time and builds a "start.html" request path for it.
 */
using Obterex.Engine;
using System;

namespace Obterex.Net
{
    public class StartData : GenericData
    {
        public int Card { get; set; }

        public TimeSpan Tempo { get; set; }

        public StartData()
        {
        }

        public override string GetSendString()
        {
            return string.Format("start.html?card={0}&time={1}", Card, Utils.Instance.TsToString(Tempo));
        }
    }
}
