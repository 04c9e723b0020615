/*
 * Groups relay teams by ascending CodiceSocieta; teams with the same code compare equal, so an
 * unstable sort such as List.Sort may reorder them among themselves.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaStaffettaSocieta : IComparer<DatiStaffetta>
    {
        #region Metodi di IComparer

        public int Compare(DatiStaffetta x, DatiStaffetta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (object.ReferenceEquals(x, y))
                return 0;

            if (x.CodiceSocieta == y.CodiceSocieta)
                return 0;

            return x.CodiceSocieta < y.CodiceSocieta ? -1 : 1;
        }

        #endregion
    }
}
