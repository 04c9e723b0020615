using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	/// <summary>
	/// Relay ranking that uses the ST fields: status from STSituazione, size, classified members,
	/// points, then ST time.
	/// </summary>
	public class OrdinaClassificaStaffetteST : IComparer<DatiStaffetta>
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


			// prima quelli senza situazioni particolari (NORMALE, RITIRO, SQUALIFICA)
			int xp = this.GetPriority(x);
			int yp = this.GetPriority(y);
			if (xp < yp)
				return -1;
			else if (xp > yp)
				return 1;

			//poi in base al num atleti
			if (!MyEngine.Instance.Opzioni.PermettiScoreTeamIncompleti)
			{
				if (x.NumeroAtleti > y.NumeroAtleti)
					return -1;
				else if (x.NumeroAtleti < y.NumeroAtleti)
					return 1;
			}

			//poi per numero di classificati
			if (x.AtletiCLA > y.AtletiCLA)
				return -1;
			else if (x.AtletiCLA < y.AtletiCLA)
				return 1;

			//poi in base ai punti
			if (x.STPunti < y.STPunti)
				return 1;
			else if (x.STPunti > y.STPunti)
				return -1;

			//alla fine, in base allo Split Time
			if (x.STTempo == y.STTempo)
				return 0;
			else if (x.STTempo < y.STTempo)
				return -1;
			else
				return 1;
		}

		#endregion

		protected int GetPriority(DatiStaffetta staffetta)
		{
			return Utils.Instance.GetPriority(staffetta.STSituazione);
		}
	}
}
