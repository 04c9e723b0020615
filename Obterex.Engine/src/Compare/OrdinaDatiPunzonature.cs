/*
 * Orders punch records by Tempo in ascending order, earliest first. A null x goes before, a null y
 * goes after, and equal times return 0 with no further key.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaDatiPunzonature : IComparer<DatiPunzonatura>
    {
        #region Membri di IComparer<DatiPunzonatura>

        public virtual int Compare(DatiPunzonatura x, DatiPunzonatura y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            if (x.Tempo < y.Tempo)
                return -1;

            if (x.Tempo > y.Tempo)
                return 1;
            
            return 0;
        }

        #endregion
    }
}
