/*
 * Orders relay teams ascending by PuntiGSS, lower first. Equal points go to
 * Utils.Instance.CompareAtletiGSS with the team pair and the MaxAtleti limit given at
 * construction.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	public class OrdinaClassificaStaffetteGSS : IComparer<DatiStaffetta>
	{
		int MaxAtleti;

		public OrdinaClassificaStaffetteGSS(int maxatleti) { MaxAtleti = maxatleti; }

		public virtual int Compare(DatiStaffetta x, DatiStaffetta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			double xp = x.PuntiGSS;
			double yp = y.PuntiGSS;

			// Exact double equality decides whether the tie-break runs.
			if (xp == yp)
				return Utils.Instance.CompareAtletiGSS(x, y, MaxAtleti);
			else if (xp > yp)
				return 1;
			else
				return -1;
		}
	}
}
