/*
 * Orders clubs by descending MaxAtleti, so a club with 6 comes before one with 4; equal counts
 * compare as equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaSocietaGrigliaGruppi : IComparer<DatiSocieta>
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


			if (x.MaxAtleti == y.MaxAtleti)
				return 0;
			else if (x.MaxAtleti > y.MaxAtleti)
				return -1;
			else
				return 1;
		}
		#endregion
	}
}
