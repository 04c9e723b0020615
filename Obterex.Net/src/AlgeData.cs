/*
 * Holds one timing for a bib and turns it into a relative request path such as
 * "algetime.html?pett=..&time=..&type=..".
 */
using Obterex.Engine;
using System;

namespace Obterex.Net
{
    public class AlgeData : GenericData
    {
        public int Pettorale { get; set; }
        public TimeSpan Tempo { get; set; }
        public int CodicePunto { get; set; }
        public bool PuntoRadio { get; set; }

        public AlgeData()
        {
            PuntoRadio = false;
        }

        public override string GetSendString()
        {
            // The type parameter holds the PuntoRadio flag itself as "True" or "False", and only
            // radio readings add the point code.
            if (PuntoRadio)
                return string.Format("algetime.html?pett={0}&time={1}&type={2}&point={3}", Pettorale, Utils.Instance.TsToString(Tempo), PuntoRadio, CodicePunto);
            else
                return string.Format("algetime.html?pett={0}&time={1}&type={2}", Pettorale, Utils.Instance.TsToString(Tempo), PuntoRadio);
        }
    }
}
