/*
 * Orders relay teams so that those whose ISFIncompleto is not true come before those where it is
 * true. Within each group, shorter TempoTotale comes first.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	public class OrdinaClassificaStaffetteISF : IComparer<DatiStaffetta>
	{
		#region IComparer<DatiStaffetta> Members

		public int Compare(DatiStaffetta x, DatiStaffetta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			// Only the two mixed cases return here; teams with equal flags fall through to the
			// time comparison.
			if (x.ISFIncompleto != true && y.ISFIncompleto == true)
				return -1;
			else if (x.ISFIncompleto == true && y.ISFIncompleto != true)
				return 1;

			//infine in base al tempo (erano in ordine di tempo)
			if (x.TempoTotale == y.TempoTotale)
				return 0;
			else if (x.TempoTotale < y.TempoTotale)
				return -1;
			else
				return 1;
		}

		#endregion
	}
}
