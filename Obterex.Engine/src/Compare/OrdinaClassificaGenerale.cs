/*
 * Orders athletes for an overall standing. Unless ControllaSoloPunti is set, more GareClassificato
 * and then more GareValide come first. If ControllaPunti is set, higher Punti then decide;
 * otherwise shorter TempoTotale decides.
 */
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaClassificaGenerale : OrdinaClassifica
	{
		/// <summary>
		/// When true, equal Punti end the comparison at zero, so TempoTotale is never consulted.
		/// </summary>
		bool ControllaPunti;
		bool ControllaSoloPunti;

		public OrdinaClassificaGenerale(bool controllapunti, bool controllaSoloPunti) : base(false)
		{
			ControllaPunti = controllapunti;
			ControllaSoloPunti = controllaSoloPunti;
		}

		/// <summary>
		/// Replaces the base order entirely; no Situazione priority is applied here.
		/// </summary>
		public override int Compare(DatiAtleta x, DatiAtleta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			//prima chi ha piu' gare classificate, poi piu' gare valide
			if (!ControllaSoloPunti)
			{
				if (x.GareClassificato < y.GareClassificato)
					return 1;
				else if (x.GareClassificato > y.GareClassificato)
					return -1;

				if (x.GareValide < y.GareValide)
					return 1;
				else if (x.GareValide > y.GareValide)
					return -1;
			}

			//poi quello con piu' punti
			if (ControllaPunti)
			{
				if (x.Punti > y.Punti)
					return -1;
				else if (x.Punti < y.Punti)
					return 1;
				else
					return 0;
			}

			//altrimenti in base al tempo
			if (x.TempoTotale == y.TempoTotale)
				return 0;
			else if (x.TempoTotale < y.TempoTotale)
				return -1;
			else
				return 1;
		}
	}
}
