using System;
using System.Collections.Generic;

namespace Obterex.Reader
{
    /// <summary>
    /// One punch read from a station backup: the card, the punch time and the station code.
    /// </summary>
    public class Punzonatura
    {
        public int Callero { get; set; }
        public DateTime Time { get; set; }
        public int Codice { get; set; }
    }

    /// <summary>
    /// Orders punches chronologically by punch time; equal times compare as equal.
    /// </summary>
    public class OrdinaPunzonature : IComparer<Punzonatura>
    {
        public int Compare(Punzonatura x, Punzonatura y)
        {
            return x.Time.CompareTo(y.Time);
        }
    }
}
