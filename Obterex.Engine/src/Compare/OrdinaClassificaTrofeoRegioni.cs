/*
 * Orders regional trophy entries by one points field, chosen at construction. Finale uses
 * PuntiTotali, Staffetta uses PuntiS and Individuale uses PuntiI, each in ascending order. A tie,
 * or a Type that matches no case, yields 0.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
    /// <summary>
    /// Ordina secondo l'ordine classifica delle regioni in base al piazzamento in classifica generale con punteggi più alto 
    /// </summary>
    public class OrdinaClassificaTrofeoRegioni : IComparer<DatiPuntiTrofeoRegioni>
    {
        /// <summary>
        /// Fixed for the lifetime of the comparer; it decides which points field the switch reads.
        /// </summary>
        private TypeClassificaTrofeoRegioni Type;

        public OrdinaClassificaTrofeoRegioni(TypeClassificaTrofeoRegioni type)
        {
            this.Type = type;
        }

        #region IComparer<DatiPuntiTrofeoRegioni> Members

        public int Compare(DatiPuntiTrofeoRegioni  x, DatiPuntiTrofeoRegioni y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            // Each case returns on a difference and breaks on a tie, falling through to the shared
            // return 0.
            switch (this.Type)
            {
                case  TypeClassificaTrofeoRegioni.Finale:
                    // Example: PuntiTotali of 12 against 20 returns -1, so the lower total sorts
                    // first.
                    if (x.PuntiTotali < y.PuntiTotali)
                    {
                        return -1;
                    }
                    else if (x.PuntiTotali > y.PuntiTotali)
                    {
                        return 1;
                    }
                     break;
                case  TypeClassificaTrofeoRegioni.Staffetta:
                    if (x.PuntiS < y.PuntiS)
                    {
                        return -1;
                    }
                    else if (x.PuntiS > y.PuntiS)
                    {
                        return 1;
                    }
                     break;
                case  TypeClassificaTrofeoRegioni.Individuale:
                    if (x.PuntiI < y.PuntiI)
                    {
                        return -1;
                    }
                    else if (x.PuntiI > y.PuntiI)
                    {
                        return 1;
                    }
                     break;
            }
            // Reached on equal points or an unlisted Type, which leaves those entries in whatever
            // relative order the sort produces.
            return 0;

        }

        #endregion
    }
}
