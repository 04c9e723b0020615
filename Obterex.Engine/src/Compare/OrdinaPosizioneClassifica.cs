/*
 * Orders athletes by the Situazione priority from the inherited GetPriority, lower first, then by
 * ascending Posizione. Equal positions within one priority compare as equal.
 */
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaPosizioneClassifica : OrdinaClassifica
	{
		/// <summary>
		/// Passes false to the base, but the overriding Compare never reads the score setting.
		/// </summary>
		public OrdinaPosizioneClassifica() : base(false) { }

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


			if (x.Posizione < y.Posizione)
				return -1;
			else if (x.Posizione > y.Posizione)
				return 1;
			else
				return 0;
		}
	}
}
