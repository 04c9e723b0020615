/*
 * Unpacks the race's radio-point keys into a code and a pass number, and orders nationality
 * statistics by total. Each key stores pass minus one above the low 16 bits and the code in those
 * bits. CodiceEx rebuilds the key from the two parts.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Prints.STD
{
    public class PuntoRadioTemp
    {
        public int Codice { get; set; }
        public int Passaggio { get; set; }
        public string Descrizione { get; set; }
        /// <summary>
        /// Codice 5 with Passaggio 2 gives 1 * 65536 + 5 = 65541.
        /// </summary>
        public int CodiceEx { get { return (Passaggio - 1) * 65536 + Codice; } }

        public override string ToString()
        {
            return string.Format("{0}- #{1} - {2}", Codice, Passaggio, Descrizione);
        }

        /// <summary>
        /// Le chiavi sono già quelle riconosciute dai punti radio
        /// </summary>
        public static List<PuntoRadioTemp> GetPunti(DatiGara gara)
        {
            List<PuntoRadioTemp> lis = new List<PuntoRadioTemp>();
            foreach (int pun in gara.PuntiRadio.Keys)
            {
                // Key 65541 gives Codice 65541 & 0xFFFF = 5 and Passaggio floor(65541 / 65536) + 1
                // = 2.
                var radio = new PuntoRadioTemp() { Codice = (pun & 0xFFFF), Passaggio = (int)Math.Floor(pun / 65536d) + 1, Descrizione = gara.PuntiRadio[pun] };
                lis.Add(radio);
            }
            return lis;
        }
    }

    public class StatNazioni
    {
        public string Name { get; set; }
        public int Tot { get; set; }
    }

    public class OrdinaStatNazioni : IComparer<StatNazioni>
    {
        public int Compare(StatNazioni x, StatNazioni y)
        {
            // When both arguments are null, this first check returns -1.
            if (x == null)
                return -1;
            if (y == null)
                return 1;
            if (x == y)
                return 0;
            // Equal totals compare as equal, so this comparer does not fix their order after a
            // sort.
            if (x.Tot == y.Tot)
                return 0;
            // A higher total returns -1, which puts the largest totals first.
            if (x.Tot > y.Tot)
                return -1;
            return 1;
        }
    }
}
