/*
 * Compares MD clubs so higher total points rank first; a null entry sorts before any club, and
 * equal totals tie with no further tie-break.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	/// <summary>
	/// Orders MD clubs by total points, highest first.
	/// </summary>
	public class OrdinaClassificaSocietaMD : IComparer<DatiSocietaMD>
	{
		public virtual int Compare(DatiSocietaMD x, DatiSocietaMD y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			// Totals 120 and 95 return -1, so the 120 club ranks first.
			if (x.PuntiTotali == y.PuntiTotali)
				return 0;
			else if (x.PuntiTotali < y.PuntiTotali)
				return 1;
			else
				return -1;
		}
	}
}
