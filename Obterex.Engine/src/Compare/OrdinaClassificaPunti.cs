/*
 * Ranks athletes by Situazione priority, then by Punti. Higher points come first, except with
 * PunteggiType.GSS, where lower points come first.
 */
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	public class OrdinaClassificaPunti : OrdinaClassifica
	{
		PunteggiType Tipo;

		public OrdinaClassificaPunti(PunteggiType tipo) : base(false) { Tipo = tipo; }

		public override int Compare(DatiAtleta x, DatiAtleta y)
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


			// Equal points return zero with no further tie-break; e.g. under GSS, 12 points
			// against 15 returns -1.
			if (x.Punti == y.Punti)
				return 0;
			else if (x.Punti > y.Punti)
			{
				if (Tipo == PunteggiType.GSS)
					return 1;
				else
					return -1;
			}
			else
			{
				if (Tipo == PunteggiType.GSS)
					return -1;
				else
					return 1;
			}
		}
	}
}
