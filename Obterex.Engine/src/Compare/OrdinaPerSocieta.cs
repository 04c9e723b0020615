/*
 * Orders athletes by club. Different NazioneSocieta values are compared as strings, and athletes
 * from the same country are ordered by ascending numeric CodiceSocieta.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaPerSocieta : IComparer<DatiAtleta>
	{

		public virtual int Compare(DatiAtleta x, DatiAtleta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			// Country decides first, so the code is only consulted within one country.
			if (x.NazioneSocieta != y.NazioneSocieta)
				return string.Compare(x.NazioneSocieta, y.NazioneSocieta);
			else
			{
				if (x.CodiceSocieta < y.CodiceSocieta)
					return -1;
				else if (x.CodiceSocieta == y.CodiceSocieta)
					return 0;
				else
					return 1;
			}
		}
	}
}
