/*
 * Sorts athletes by Cognome ignoring case, then by Nome with case counted; a null argument sorts
 * first and the same instance compares equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaPerNome : IComparer<DatiAtleta>
    {
        #region Costruttore

        public OrdinaPerNome()
        {
        }
        #endregion
        #region Metodi di IComparer

        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (object.ReferenceEquals(x, y))
                return 0;

			int value = string.Compare(x.Cognome, y.Cognome, true);

			if (value != 0)
				return value;

            // Unlike the surname step, case counts here, so first names that differ only in case
            // do not tie.
            return string.Compare(x.Nome, y.Nome, false);
        }
        #endregion
    }
}
