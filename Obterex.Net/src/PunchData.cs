/*
 * One punch: card number, time of day, control code and the kind of control. GetControlType
 * classifies a code by fixed ranges. SirapServer uses it to type incoming punches, and Sirap sends
 * start and finish as codes 25 and 30.
 */
#region Using directives

using System;

#endregion

namespace Obterex.Net
{
    public class PunchData
    {
        public int Card { get; set; }
        public TimeSpan Time { get; set; }
        public int Control { get; set; }
        public PunchControlType ControlType { get; set; }

        public PunchData()
        {
        }

        public PunchData(int card, TimeSpan time, int control, PunchControlType controlType)
        {
            Card = card;
            Time = time;
            Control = control;
            ControlType = controlType;
        }

        /// <summary>
        /// Checks run in order and any unlisted code is a normal control, e.g. 25 gives Start, 12
        /// gives Check, 31 gives Control.
        /// </summary>
        public static PunchControlType GetControlType(int code)
        {
            if (code >= 2 && code <= 10) return PunchControlType.Finish;
            if (code >= 26 && code <= 30) return PunchControlType.Finish;
            if (code == 999) return PunchControlType.Finish;
            if (code >= 21 && code <= 25) return PunchControlType.Start;
            if (code == 1) return PunchControlType.Clear;
            if (code >= 16 && code <= 20) return PunchControlType.Clear;
            if (code >= 11 && code <= 15) return PunchControlType.Check;
            return PunchControlType.Control;
        }
    }
}
