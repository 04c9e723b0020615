/*
 * Orders splits by TimeSplit in ascending order. Here a null first argument returns 1 and a null
 * second argument returns -1, so a null x sorts after y.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaTempoSplit : IComparer<DatiSplit>
    {
        #region IComparer<DatiSplit> Members

        public virtual int Compare(DatiSplit x, DatiSplit y)
        {
            if (x == null)
                return 1;

            if (y == null)
                return -1;

            if (x == y)
                return 0;

            if (x.TimeSplit < y.TimeSplit)
                return -1;

            if (x.TimeSplit > y.TimeSplit)
                return 1;



            return 0;
        }

        #endregion
    }
}
