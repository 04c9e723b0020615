/*
 * Orders athletes by their start-grid position, lowest first, comparing the stored OrdineInGriglia
 * values directly.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaOrdineGriglia : IComparer<DatiAtleta>
    {
        public OrdinaOrdineGriglia()
        {
        }

        /// <summary>
        /// Follows the stored start-grid position, smallest first.
        /// </summary>
        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            // A null x is placed first even when y is also null.
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;


            if (x.OrdineInGriglia < y.OrdineInGriglia)
                return -1;

            if (x.OrdineInGriglia > y.OrdineInGriglia)
                return 1;

            // Different athletes sharing a grid position tie, so the sort decides their relative
            // order.
            return 0;
        }
    }
}
