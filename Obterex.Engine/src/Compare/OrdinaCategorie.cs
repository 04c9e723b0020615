/*
 * Orders categories by ascending PosGriglia; a null x sorts first, a null y last, and equal
 * positions compare as equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaCategorie : IComparer<DatiCategoria>
	{

		public virtual int Compare(DatiCategoria x, DatiCategoria y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			if (x.PosGriglia == y.PosGriglia)
				return 0;
			else if (x.PosGriglia < y.PosGriglia)
				return -1;
			else
				return 1;
		}
	}
}
