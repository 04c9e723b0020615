using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	/// <summary>
	/// Orders categories competitive first, then by age band, women first, then by name.
	/// </summary>
	public class OrdinaCategorieEta : IComparer<DatiCategoria>
	{

		public virtual int Compare(DatiCategoria x, DatiCategoria y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			// Competitive categories always come before non-competitive ones.
			if (x.Agonista && !y.Agonista)
				return -1;

			if (!x.Agonista && y.Agonista)
				return 1;

			// sono entrambe agoniste o entrambe amatori
			// possibili provenienze: Eta o Griglia

			//ETA
			if (x.EtaMin > y.EtaMin)
				return -1;
			else if (x.EtaMin < y.EtaMin)
				return 1;
			else if (x.EtaMax < y.EtaMax)
				return -1;
			else if (x.EtaMax > y.EtaMax)
				return 1;

			//DONNA PRIMA
			if (x.Sesso != y.Sesso)
			{
				// Only the value "F" is moved ahead; two different non-"F" values fall through to
				// the name comparison.
				if (x.Sesso == "F")
					return -1;
				else if (y.Sesso == "F")
					return 1;
			}
			//A PARITA': ALFABETICO
			return string.Compare(x.Nome, y.Nome);
		}
	}
}
