/*
 * Orders relay teams by Pettorale in ascending order. A null x returns -1, a null y returns 1, and
 * equal bibs return 0. Compare is not virtual, so a subclass can hide it but not override it.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
   public class OrdinaStaffettaPettorale : IComparer<DatiStaffetta>
    {
        #region IComparer<DatiStaffetta> Members

        public int Compare(DatiStaffetta x, DatiStaffetta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;
            if (x.Pettorale == y.Pettorale)
            {
                return 0;
            }
            else if (x.Pettorale < y.Pettorale)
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
