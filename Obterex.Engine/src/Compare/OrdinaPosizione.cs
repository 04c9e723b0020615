/*
 * Orders athletes by ascending PosizioneGriglia, e.g. 3 before 7; equal positions compare as equal
 * and a null x sorts first.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaPosizione : IComparer<DatiAtleta>
	{

		public virtual int Compare(DatiAtleta x, DatiAtleta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			if (x.PosizioneGriglia < y.PosizioneGriglia)
				return -1;
			else if (x.PosizioneGriglia > y.PosizioneGriglia)
				return 1;
			else
				return 0;
		}
	}
}
