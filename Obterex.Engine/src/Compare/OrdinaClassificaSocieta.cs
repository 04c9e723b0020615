/*
 * Orders clubs by Punti alone, higher first, or lower first when constructed with
 * PunteggiType.GSS; equal points compare as equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
	public class OrdinaClassificaSocieta : IComparer<DatiSocieta>
	{
		PunteggiType Tipo;

		public OrdinaClassificaSocieta(PunteggiType tipo) { Tipo = tipo; }

		public virtual int Compare(DatiSocieta x, DatiSocieta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			// E.g. under GSS, x with 40 and y with 25 returns 1, so x comes after y.
			if (x.Punti == y.Punti)
				return 0;
			else if (x.Punti < y.Punti)
			{
				if (Tipo == PunteggiType.GSS)
					return -1;
				else
					return 1;
			}
			else
			{
				if (Tipo == PunteggiType.GSS)
					return 1;
				else
					return -1;
			}
		}
	}
}
