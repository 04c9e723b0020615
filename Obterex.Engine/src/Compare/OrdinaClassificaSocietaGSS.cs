/*
 * Orders clubs ascending by x.GSS.GetPunti(), so fewer points sort first. Ties are settled by
 * Utils.Instance.CompareAtletiGSS on the two GSS values.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	public class OrdinaClassificaSocietaGSS : IComparer<DatiSocieta>
	{

		public virtual int Compare(DatiSocieta x, DatiSocieta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			double xp = x.GSS.GetPunti();
			double yp = y.GSS.GetPunti();

			if (xp == yp)
				return Utils.Instance.CompareAtletiGSS(x.GSS, y.GSS);
			else if (xp > yp)
				return 1;
			else
				return -1;
		}
	}
}
