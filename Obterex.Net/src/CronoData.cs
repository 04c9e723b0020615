/*
 * Holds a start, finish or radio-point time for a bib and builds its request path. The radio flag
 * is checked first, so a radio reading ignores Start and Annullato. Otherwise Start selects the
 * start page or the finish page. Booleans go out as 1 or 0.
 */
using Obterex.Engine;
using System;

namespace Obterex.Net
{
    public class CronoData : GenericData
    {
        public int Pettorale { get; set; }
        public TimeSpan Tempo { get; set; }
        public bool Annullato { get; set; }
        public bool Start { get; set; }
        public int CodicePunto { get; set; }
        public bool PuntoRadio { get; set; }
        public bool TempoAssoluto { get; set; }

        public CronoData()
        {
            Start = false;
            PuntoRadio = false;
            TempoAssoluto = false;
        }

        public override string GetSendString()
        {
            if (PuntoRadio)
                return string.Format("cronoradio.html?pett={0}&time={1}&point={2}&abs={3}", Pettorale, Utils.Instance.TsToString(Tempo), CodicePunto, TempoAssoluto ? 1 : 0);
            // Type carries the cancel flag as 1/0, e.g. a cancelled finish gives
            // "cronofinish.html?pett=7&time=..&type=1&abs=0".
            if (Start)
                return string.Format("cronostart.html?pett={0}&time={1}&type={2}&abs={3}", Pettorale, Utils.Instance.TsToString(Tempo), Annullato ? 1 : 0, TempoAssoluto ? 1 : 0);
            else
                return string.Format("cronofinish.html?pett={0}&time={1}&type={2}&abs={3}", Pettorale, Utils.Instance.TsToString(Tempo), Annullato ? 1 : 0, TempoAssoluto ? 1 : 0);
        }
    }
}
