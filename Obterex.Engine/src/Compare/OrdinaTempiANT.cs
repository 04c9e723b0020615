/*
 * Orders ANT time records by Tempo in ascending order, earliest first. A null x sorts before, a
 * null y after, and equal times return 0.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaTempiANT : IComparer<DatiTempoANT>
    {
        #region IComparer<DatiTempoANT> Members

        public virtual int Compare(DatiTempoANT  x, DatiTempoANT y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            if (x.Tempo == y.Tempo)
                return 0;

            if (x.Tempo < y.Tempo)
                return -1;

            return 1;
        }

        #endregion
    }
}
