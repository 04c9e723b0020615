/*
 * Groups athletes by their Categoria string using culture-sensitive string.Compare; athletes in
 * the same category compare as equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaPerCategoria : IComparer<DatiAtleta>
	{

		public virtual int Compare(DatiAtleta x, DatiAtleta y)
		{
			if (x == null)
				return -1;

			if (y == null)
				return 1;

			if (ReferenceEquals(x, y))
				return 0;

			return string.Compare(x.Categoria, y.Categoria);
		}
	}
}
