using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	/// <summary>
	/// Relay ranking: status, team size, classified members, optional points, optional start flag,
	/// then total time.
	/// </summary>
	public class OrdinaClassificaStaffette : IComparer<DatiStaffetta>
	{
		bool Score;

		public OrdinaClassificaStaffette(bool score)
		{
			Score = score;
		}


		public virtual int Compare(DatiStaffetta x, DatiStaffetta y)
		{
			return this.Compare(x, y, Score);
		}

		protected int Compare(DatiStaffetta x, DatiStaffetta y, bool score)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			// prima quelli senza situazioni particolari (NORMALE, RITIRO, SQUALIFICA)
			int xp = this.GetPriority(x);
			int yp = this.GetPriority(y);
			if (xp < yp)
				return -1;
			else if (xp > yp)
				return 1;


			//poi in base al numero di atleti, togli chi e' fuori gara
			{
				// Teams with more athletes rank first; classified members count only when team
				// sizes match.
				if (x.NumeroAtleti > y.NumeroAtleti)
					return -1;
				else if (x.NumeroAtleti < y.NumeroAtleti)
					return 1;
				else
				{
					//tra classificati e ritirati, togli chi e' fuori gara
					if (x.AtletiCLA > y.AtletiCLA)
						return -1;
					else if (x.AtletiCLA < y.AtletiCLA)
						return 1;
				}
			}


			// When score is true, more points rank ahead of time.
			if (score == true)
			{
				//poi quello con piu' punti
				if (x.PuntiScore < y.PuntiScore)
					return 1;
				else if (x.PuntiScore > y.PuntiScore)
					return -1;
			}


			// With this option on, teams without Lancio rank ahead of those with it, before time
			// is compared.
			if (MyEngine.Instance.Opzioni.ClassStaffettaLancio)
			{
				bool s1lancio = x.Lancio;
				bool s2lancio = y.Lancio;
				if (!s1lancio && s2lancio)
					return -1;
				else if (s1lancio && !s2lancio)
					return 1;
			}

			//infine in base al tempo (erano in ordine di tempo)
			if (x.TempoTotale == y.TempoTotale)
				return 0;
			else if (x.TempoTotale < y.TempoTotale)
				return -1;
			else
				return 1;
		}

		protected int GetPriority(DatiStaffetta staffetta)
		{
			return Utils.Instance.GetPriority(staffetta.Situazione);
		}
	}
}
