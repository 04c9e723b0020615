/*
 * Ranks athletes for a results list by a priority from Utils.Instance.GetPriority on each
 * athlete's Situazione, lower first. When score ranking is on, more PuntiTotali come next. Shorter
 * TempoTotale follows, and Fotofinish breaks exact time ties.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaClassifica : IComparer<DatiAtleta>
	{
		/// <summary>
		/// Set at construction and handed by the public Compare to the protected overload. The
		/// subclasses in this folder pass false to the constructor.
		/// </summary>
		bool Score;

		public OrdinaClassifica(bool score)
		{
			Score = score;
		}

		public virtual int Compare(DatiAtleta x, DatiAtleta y)
		{
			return this.Compare(x, y, Score);
		}

		protected int Compare(DatiAtleta x, DatiAtleta y, bool score)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			// prima quelli senza situazioni particolari (NORMALE, RITIRO, SQUALIFICA)
			int xp = GetPriority(x);
			int yp = GetPriority(y);
			if (xp < yp)
				return -1;
			else if (xp > yp)
				return 1;


			if (score == true)
			{
				//poi quello con piu' punti
				if (x.PuntiTotali < y.PuntiTotali)
					return 1;
				else if (x.PuntiTotali > y.PuntiTotali)
					return -1;
			}

			//infine in base al tempo (erano in ordine di tempo)
			if (x.TempoTotale == y.TempoTotale)
			{
				// Equal total times fall back to Fotofinish, lower first; e.g. values 3 and 5 put
				// x first.
				if (x.Fotofinish < y.Fotofinish)
					return -1;
				else if (x.Fotofinish > y.Fotofinish)
					return 1;
				else
					return 0;
			}
			else if (x.TempoTotale < y.TempoTotale)
				return -1;
			else
				return 1;
		}

		protected int GetPriority(DatiAtleta atleta)
		{
			return Utils.Instance.GetPriority(atleta.Situazione);
		}
	}
}
