/*
 * Orders athletes by their time at the split index IdSplit in each athlete's Splits list, putting
 * splits whose Punto matches CodicePunto first. Unlike the other comparers here, null athletes
 * sort last. Progressivo selects TimeProgress instead of TimeSplit, and non-positive times sort
 * after positive ones.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
	public class OrdinaSplit : IComparer<DatiAtleta>
	{
		int IdSplit;
		bool Progressivo;
		int CodicePunto;

		public OrdinaSplit(int idSplit, bool progressivo, int codicePunto)
		{
			IdSplit = idSplit;
			Progressivo = progressivo;
			CodicePunto = codicePunto;
		}

		public virtual int Compare(DatiAtleta x, DatiAtleta y)
		{
			if (x == null)
				return 1;

			if (y == null)
				return -1;

			if (ReferenceEquals(x, y))
				return 0;

			// An athlete whose list is too short for IdSplit sorts after one that has it; e.g. 3
			// splits cannot serve index 3.
			if (x.Splits.Count <= IdSplit)
				return y.Splits.Count <= IdSplit ? 0 : 1;

			if (y.Splits.Count <= IdSplit)
				return -1;

			//ordine in base ai punti
			if (x.Splits[IdSplit].Punto != CodicePunto && y.Splits[IdSplit].Punto != CodicePunto)
				return 0;

			// A split at another Punto sorts after a matching one, and two non-matching splits
			// compare as equal.
			if (x.Splits[IdSplit].Punto != CodicePunto)
				return 1;

			if (y.Splits[IdSplit].Punto != CodicePunto)
				return -1;

			if (Progressivo)
			{
				if (x.Splits[IdSplit].TimeProgress.TotalSeconds <= 0)
					return y.Splits[IdSplit].TimeProgress.TotalSeconds <= 0 ? 0 : 1;

				if (y.Splits[IdSplit].TimeProgress.TotalSeconds <= 0)
					return -1;

				return TimeSpan.Compare(x.Splits[IdSplit].TimeProgress, y.Splits[IdSplit].TimeProgress);
			}
			else
			{
				if (x.Splits[IdSplit].TimeSplit.TotalSeconds <= 0)
					return y.Splits[IdSplit].TimeSplit.TotalSeconds <= 0 ? 0 : 1;

				if (y.Splits[IdSplit].TimeSplit.TotalSeconds <= 0)
					return -1;

				return TimeSpan.Compare(x.Splits[IdSplit].TimeSplit, y.Splits[IdSplit].TimeSplit);
			}
		}

		protected int GetPriority(DatiAtleta atleta)
		{
			return Utils.Instance.GetPriority(atleta.Situazione);
		}
	}
}
