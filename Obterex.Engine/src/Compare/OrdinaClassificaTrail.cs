using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	/// <summary>
	/// Trail ranking for athletes: status, trail score in PreO and Sprint modes, then trail time.
	/// </summary>
	public class OrdinaClassificaTrail : OrdinaClassifica
	{
		public TrailMode TrailMode;

		public OrdinaClassificaTrail(TrailMode mode) : base(false)
		{
			TrailMode = mode;
		}

		public override int Compare(DatiAtleta x, DatiAtleta y)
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


			// Other modes skip the score and rank by trail time alone.
			if (TrailMode == TrailMode.PreO || TrailMode == TrailMode.Sprint)
			{
				//poi quello con piu' punti
				if (x.PunteggioTrail > y.PunteggioTrail)
					return -1;
				else if (x.PunteggioTrail < y.PunteggioTrail)
					return 1;
			}

			//infine in base al tempo (erano in ordine di tempo)
			if (x.TempoTrail == y.TempoTrail)
				return 0;
			else if (x.TempoTrail < y.TempoTrail)
				return -1;
			else
				return 1;
		}
	}
}
