using System;
using System.Collections.Generic;
using System.Globalization;

namespace Obterex.LearnJoy
{
    /// <summary>
    /// Get the information of a Card. A card is a sequence of electronic tags done by one runner.
    /// </summary>
    public class Card
    {
        /// <summary>
        /// Number of the Card.
        /// </summary>
        public int Number { get; private set; }
        /// <summary>
        /// All the controls done by the runner. Usually it should contain a Start record,
        /// a number of intermediate Controls, and a Finish record. The station may allow also Clear and BackupDone Records.
        /// </summary>
        public List<Control> Controls { get; private set; }

        /// <summary>
        /// Keeps the given list reference as it is, without copying it.
        /// </summary>
        public Card(int n, List<Control> c)
        {
            this.Number = n;
            this.Controls = c;
        }

        /// <summary>
        /// Initialize a new Card from a readed String from the DLL.
        /// </summary>
        public Card(String exaString)
        {
            // The first two characters are skipped. The call only throws if the string has fewer
            // than 2 characters.
            exaString.Substring(0, 2);
            // Characters 2..9 hold the card number as 8 hex digits, for example "0000012C" is 300.
            Number = int.Parse(exaString.Substring(2, 8), NumberStyles.HexNumber);
            // Each control takes 10 characters after the 10-character header, so a 40-character
            // string has 3 controls and any partial tail is ignored.
            int controlCounts = (exaString.Length - 10) / (5 * 2);

            Controls = new List<Control>(controlCounts);
            for (int i = 1; i <= controlCounts; i++)
            {
                string sTemp = exaString.Substring(i * 10, 10);
                int controlNum = int.Parse(sTemp.Substring(0, 2), NumberStyles.HexNumber);
                // Hour, minute and second as decimal digits, for example "134502" is 13:45:02.
                string time = sTemp.Substring(2, 6); // Hour minute second
                // The last two characters are hex hundredths, turned into milliseconds: "32" is
                // 50, which gives 500 ms.
                int mm = int.Parse(sTemp.Substring(8, 2), NumberStyles.HexNumber);
                mm *= 10;
                var timespan = new TimeSpan(0, int.Parse(time.Substring(0, 2)), int.Parse(time.Substring(2, 2)), int.Parse(time.Substring(4, 2)), mm);
                Control c = new Control(controlNum, timespan);
                Controls.Add(c);
            }

        }

        public override String ToString()
        {
            String sRv = "";
            sRv += String.Format("Card n. {0}:\n", this.Number);
            int i = 1;
            foreach (var control in this.Controls)
            {
                sRv += String.Format("#{0} {1} n. {2} ({3})\n", i++, control.Time.ToString(), control.Number, control.Type);
            }

            return sRv;
        }

    }
}
