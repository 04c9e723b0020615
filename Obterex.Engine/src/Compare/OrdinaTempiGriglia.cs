/*
 * Two athlete comparers, both by ascending TempoPartenza with a null argument first. The first
 * leaves equal start times tied; the second breaks those ties by ascending Pettorale.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaTempiGriglia : IComparer<DatiAtleta>
    {
        #region Metodi di IComparer

        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (object.ReferenceEquals(x, y))
                return 0;

            // Equal start times tie, so their order after sorting is not fixed.
            if (x.TempoPartenza == y.TempoPartenza)
                return 0;

            return x.TempoPartenza < y.TempoPartenza ? -1 : 1;
        }

        #endregion
    }

    /// <summary>
    /// Same ordering as above, plus a bib tie-break that makes the order repeatable when start
    /// times match.
    /// </summary>
    public class OrdinaTempiPettoraliGriglia : IComparer<DatiAtleta>
    {
        #region Metodi di IComparer

        public int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (object.ReferenceEquals(x, y))
                return 0;

            // Athletes sharing a start time come out by bib, e.g. 14 before 27; equal bibs still
            // tie.
            if (x.TempoPartenza == y.TempoPartenza)
            {
                if (x.Pettorale == y.Pettorale)
                    return 0;

                return x.Pettorale < y.Pettorale ? -1 : 1;
            }
            
            return x.TempoPartenza < y.TempoPartenza ? -1 : 1;
        }

        #endregion
    }
}
