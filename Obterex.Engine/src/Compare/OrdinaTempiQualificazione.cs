/*
 * Orders athletes by TempoQualificazione in ascending order, so the fastest qualifying time comes
 * first. A null x returns -1, a null y returns 1, and equal times return 0 with no further key.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaTempiQualificazione : IComparer<DatiAtleta>
    {
        #region Membri di IComparer<DatiAtleta>

        public int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;


            if (x.TempoQualificazione == y.TempoQualificazione)
            {
                return 0;
            }
            else if (x.TempoQualificazione < y.TempoQualificazione)
            {
                return -1;
            }
            else
            {
                return 1;
            }
        }

        #endregion
}
}
