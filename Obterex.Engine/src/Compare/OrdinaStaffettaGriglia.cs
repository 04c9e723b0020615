/*
 * Orders relay teams by start time, computed by GetTempoPartenza for the race given at
 * construction; equal times are broken by ascending Pettorale, and a null argument sorts first.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaStaffettaGriglia : IComparer<DatiStaffetta>
    {
        /// <summary>
        /// Race passed to every GetTempoPartenza call; only the constructor sets it.
        /// </summary>
        private DatiGara Gara;

        #region Metodi di IComparer

        public int Compare(DatiStaffetta x, DatiStaffetta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (object.ReferenceEquals(x, y))
                return 0;

            // Start times are computed afresh on each use, up to four calls per comparison.
            if (x.GetTempoPartenza(Gara) == y.GetTempoPartenza(Gara))
            {
                if (x.Pettorale == y.Pettorale)
                    return 0;

                return x.Pettorale < y.Pettorale ? -1 : 1;
            }

            return x.GetTempoPartenza(Gara) < y.GetTempoPartenza(Gara) ? -1 : 1;
        }

        #endregion
        #region Costruttore

        public OrdinaStaffettaGriglia(DatiGara gara)
        {
            this.Gara = gara;
        }

        #endregion
    }
}
