/*
 * Ranks DatiPuntiArgeAlp entries by one of three classification types chosen at construction.
 * Finale uses PuntiTotali and GetPiazzamenti, Staffetta uses PuntiS and PiazzamentiS, and
 * Individuale uses PuntiI and PiazzamentiI. In each type more points come first, then placement
 * counts are compared index by index, where a larger count ranks higher.
 */
using System;
using System.Collections.Generic;

using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	public class OrdinaClassificaArgeAlp : IComparer<DatiPuntiArgeAlp>
	{

		TypeClassificaArgeAlp Type;

		public OrdinaClassificaArgeAlp(TypeClassificaArgeAlp type)
		{
			Type = type;
		}

		#region IComparer<DatiPuntiArgeAlp> Membri di

		public int Compare(DatiPuntiArgeAlp x, DatiPuntiArgeAlp y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			switch (Type)
			{
				case TypeClassificaArgeAlp.Finale:
					if (x.PuntiTotali < y.PuntiTotali)
						return 1;
					else if (x.PuntiTotali > y.PuntiTotali)
						return -1;

					// Index 0 is skipped and the first differing index decides; e.g. with equal
					// points, counts of 2 and 1 at index 1 return -1, putting x first.
					for (int i = 1; i < DatiPuntiArgeAlp.MAX_PIAZZAMENTI; i++)
					{
						int xp = x.GetPiazzamenti(i);
						int yp = y.GetPiazzamenti(i);

						if (xp < yp)
							return 1;
						else if (xp > yp)
							return -1;
					}

					break;

				case TypeClassificaArgeAlp.Staffetta:
					if (x.PuntiS < y.PuntiS)
						return 1;
					else if (x.PuntiS > y.PuntiS)
						return -1;

					for (int i = 1; i < DatiPuntiArgeAlp.MAX_PIAZZAMENTI; i++)
					{
						int xp = x.PiazzamentiS[i];
						int yp = y.PiazzamentiS[i];

						if (xp < yp)
							return 1;
						else if (xp > yp)
							return -1;
					}

					break;

				case TypeClassificaArgeAlp.Individuale:
					if (x.PuntiI < y.PuntiI)
						return 1;
					else if (x.PuntiI > y.PuntiI)
						return -1;

					for (int i = 1; i < DatiPuntiArgeAlp.MAX_PIAZZAMENTI; i++)
					{
						int xp = x.PiazzamentiI[i];
						int yp = y.PiazzamentiI[i];

						if (xp < yp)
							return 1;
						else if (xp > yp)
							return -1;
					}

					break;
			}
			// Reached on full ties and for any Type value not handled above.
			return 0;
		}
		#endregion
	}
}
