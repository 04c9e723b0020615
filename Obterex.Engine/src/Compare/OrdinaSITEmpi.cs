/*
 * Orders DatiSITempi records with valid times ahead of flagged ones, then by ascending
 * TempoFinale.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaSITEmpi : IComparer<DatiSITempi>
	{
		public virtual int Compare(DatiSITempi x, DatiSITempi y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			// A record counts as flagged when Stato is MAN or ERR or when TempoFinale is zero
			// seconds. Flagged records are still ordered by time among themselves.
			bool xErr = x.Stato.Equals("MAN") || x.Stato.Equals("ERR") || x.TempoFinale.TotalSeconds == 0;
			bool yErr = y.Stato.Equals("MAN") || y.Stato.Equals("ERR") || y.TempoFinale.TotalSeconds == 0;

			if (xErr != yErr)
			{
				if (!xErr)
					return -1;
				else
					return 1;
			}

			TimeSpan xTime = x.TempoFinale;
			TimeSpan yTime = y.TempoFinale;

			if (xTime == yTime)
				return 0;
			else if (xTime < yTime)
				return -1;
			else
				return 1;
		}
	}
}
