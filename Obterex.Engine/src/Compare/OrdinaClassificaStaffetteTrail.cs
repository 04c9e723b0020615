using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	/// <summary>
	/// Trail relay ranking: status, team size, classified members, then trail time.
	/// </summary>
	public class OrdinaClassificaStaffetteTrail : IComparer<DatiStaffetta>
	{
		#region IComparer<DatiStaffetta> Members

		public virtual int Compare(DatiStaffetta x, DatiStaffetta y)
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
				// Larger teams come first; classified members are compared only when sizes are
				// equal.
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

			
			//infine in base al tempo (erano in ordine di tempo)
			if (x.TempoTrail == y.TempoTrail)
				return 0;
			else if (x.TempoTrail < y.TempoTrail)
				return -1;
			else
				return 1;
		}

		#endregion

		protected int GetPriority(DatiStaffetta staffetta)
		{
			return Utils.Instance.GetPriority(staffetta.Situazione);
		}
	}
}
