/*
 * Orders athletes by ascending TempoSprintFinale through TimeSpan.Compare, with no further
 * tie-break; a null x sorts first and a null y last.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaSprintFinale : IComparer<DatiAtleta>
	{
		public virtual int Compare(DatiAtleta x, DatiAtleta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			return TimeSpan.Compare(x.TempoSprintFinale, y.TempoSprintFinale);
		}
	}
}
