/*
 * Orders athletes by their time at one radio point, looked up under the Point key in
 * PuntiRadioRelative. With Cronologico set, each athlete's TempoPartenza is added before
 * comparing.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaPuntiRadio : IComparer<DatiAtleta>
	{
		int Point;
		bool Cronologico;

		public OrdinaPuntiRadio(int point, bool cronologico)
		{
			Point = point;
			Cronologico = cronologico;
		}

		public virtual int Compare(DatiAtleta x, DatiAtleta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			TimeSpan xp;
			TimeSpan yp;
			// An athlete with no entry for Point sorts after one that has it; two athletes without
			// entries compare as equal.
			bool hasY = y.PuntiRadioRelative.TryGetValue(Point, out yp);
			if (!x.PuntiRadioRelative.TryGetValue(Point, out xp))
				return hasY ? -1 : 0;

			if (!hasY)
				return 1;

			if (Cronologico)
			{
				xp += x.TempoPartenza;
				yp += y.TempoPartenza;
			}

			if (xp == yp)
				return 0;
			else if (xp < yp)
				return -1;
			else
				return 1;
		}
	}
}
