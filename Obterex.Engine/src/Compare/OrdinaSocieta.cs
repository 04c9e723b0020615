/*
 * Orders clubs by Nazione and then by numeric Codice, or by Codice alone when constructed with
 * soloCodice true. The parameterless constructor leaves SoloCodice false.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaSocieta : IComparer<DatiSocieta>
	{
		bool SoloCodice;

		public OrdinaSocieta()
		{
		}

		public OrdinaSocieta(bool soloCodice)
		{
			SoloCodice = soloCodice;
		}

		#region IComparer<DatiSocieta> Membri di

		public int Compare(DatiSocieta x, DatiSocieta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			if (!SoloCodice)
			{
				// Different countries are decided by culture-sensitive string.Compare, so codes
				// are only compared within one country.
				if (x.Nazione != y.Nazione)
					return string.Compare(x.Nazione, y.Nazione);

				// Equal codes compare as equal in both modes.
				if (x.Codice == y.Codice)
					return 0;
			}

			if (x.Codice < y.Codice)
				return -1;
			else if (x.Codice > y.Codice)
				return 1;
			else
				return 0;
		}
		#endregion
	}
}
