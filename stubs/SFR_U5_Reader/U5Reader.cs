// Stand-in for the SFR U5 card reader, reached through the SFR_U5_Reader control (a device, not to
// be had here). It reads the card lines of the stand-in stations' data file (SI_Comm.StationFile):
// Open connects, or throws when there is no file; each GetNumber puts the next card on the reader
// ("" when none is left); GetDataString gives that card as "Number=..&Start=..&Finish=..&<code>=<time>..".
using System.IO;
using System.Text;
using SI_Comm;

namespace SFR_U5_Reader
{
    public class U5Reader
    {
        private StationFile data;
        private StationFile.Entry card;
        private int next;

        public int Open()
        {
            data = StationFile.Open() ?? throw new IOException("SFR reader: " + StationFile.Missing);
            next = 0;
            card = null;
            return 0;
        }

        public int Close()
        {
            data = null;
            card = null;
            return 0;
        }

        public string GetNumber()
        {
            card = data != null && next < data.Cards.Count ? data.Cards[next++] : null;
            return card?.Get("no") ?? "";
        }

        public string GetDataString()
        {
            if (card == null)
                return "";
            var s = new StringBuilder("Number=" + card.Get("no"));
            if (card.Get("start") != null)
                s.Append("&Start=" + card.Get("start"));
            if (card.Get("finish") != null)
                s.Append("&Finish=" + card.Get("finish"));
            foreach (string[] p in card.Punches)
                s.Append("&" + p[0] + "=" + p[1]);
            return s.ToString();
        }
    }
}
