/*
 * Orders athletes by CalleRo in ascending order. A null x goes before, a null y goes after, and
 * equal CalleRo values return 0, which leaves their order to the sort.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaCard : IComparer<DatiAtleta>
    {
        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            if (x.CalleRo < y.CalleRo)
                return -1;

            if (x.CalleRo > y.CalleRo)
                return 1;

            return 0;
        }

       
    }
}
