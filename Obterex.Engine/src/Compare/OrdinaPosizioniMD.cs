/*
 * Orders DatiPosizione entries by the Situazione priority from Utils.Instance.GetPriority, lower
 * first, then by Punti with higher points ahead. Equal points compare as equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaPosizioniMD : IComparer<DatiPosizione>
	{
		#region IComparer<DatiPosizione> Membri di
		public int Compare(DatiPosizione x, DatiPosizione y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			/// prima quelli senza situazioni particolari (NORMALE, RITIRO, SQUALIFICA)
			int xp = Utils.Instance.GetPriority(x.Situazione);
			int yp = Utils.Instance.GetPriority(y.Situazione);
			if (xp < yp)
				return -1;
			else if (xp > yp)
				return 1;

			// E.g. with the same priority, 80 points against 65 returns -1, putting x first.
			if (x.Punti == y.Punti)
				return 0;
			else if (x.Punti > y.Punti)
				return -1;
			else
				return 1;
		}
		#endregion
	}
}
