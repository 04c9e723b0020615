/*
 * Orders athletes by ascending TempoArrivo, earliest arrival first; equal arrival times compare as
 * equal, and a null x sorts first.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaCronologico : IComparer<DatiAtleta>
	{
		public virtual int Compare(DatiAtleta x, DatiAtleta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			if (x.TempoArrivo < y.TempoArrivo)
				return -1;
			else if (x.TempoArrivo > y.TempoArrivo)
				return 1;
			else
				return 0;
		}
	}
}
