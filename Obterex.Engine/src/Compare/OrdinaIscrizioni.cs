/*
 * Orders entries alphabetically by Cognome using culture-sensitive string.Compare, and by Nome
 * only when the surnames compare equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaIscrizioni : IComparer<DatiIscrizione>
	{
		#region IComparer<DatiIscrizione> Membri di

		public int Compare(DatiIscrizione x, DatiIscrizione y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;


			int result = string.Compare(x.Cognome, y.Cognome);
			if (result != 0)
				return result;

			return string.Compare(x.Nome, y.Nome);
		}
		#endregion
	}
}
