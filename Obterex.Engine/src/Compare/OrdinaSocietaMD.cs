/*
 * Orders DatiSocietaMD entries by Nazione with culture-sensitive string.Compare, then by ascending
 * numeric Codice within the same country. Equal codes compare as equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaSocietaMD : IComparer<DatiSocietaMD>
	{
		#region IComparer<DatiSocietaMD> Membri di

		public int Compare(DatiSocietaMD x, DatiSocietaMD y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			if (x.Nazione != y.Nazione)
				return string.Compare(x.Nazione, y.Nazione);

			if (x.Codice == y.Codice)
				return 0;

			if (x.Codice < y.Codice)
				return -1;
			else
				return 1;
		}
		#endregion
	}
}
