/*
 * Orders clubs alphabetically by Nome using culture-sensitive string.Compare; a null x sorts first
 * and a null y last.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaSocietaNome : IComparer<DatiSocieta>
	{
		#region IComparer<DatiSocieta> Membri di

		public int Compare(DatiSocieta x, DatiSocieta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			return string.Compare(x.Nome, y.Nome);
		}
		#endregion
	}
}
