/*
 * Orders relay teams by Pettorale in ascending order. A null x goes before, a null y goes after,
 * and teams with the same bib compare equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaPettoraleStaffetta : IComparer<DatiStaffetta>
    {
        #region IComparer<DatiStaffetta> Members

        public virtual int Compare(DatiStaffetta x, DatiStaffetta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            if (x.Pettorale < y.Pettorale)
                return -1;

            if (x.Pettorale > y.Pettorale)
                return 1;


            return 0;
        }

        #endregion
    }
}
