/*
 * Orders athletes for a pursuit ranking. The first key is the numeric rank that Utils assigns to
 * their Situazione, lower first. The second key is TempoPursuit in ascending order, so the shorter
 * time comes first.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaClassificaPursuit : IComparer<DatiAtleta>
    {
        #region IComparer<DatiAtleta> Members

        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;


            //Priorità

            int rriga1, rriga2;

            rriga1 = this.GetPriority(x);

            rriga2 = this.GetPriority(y);

            // Rank outweighs time: an athlete with a lower rank sorts ahead even with a longer
            // TempoPursuit.
            if (rriga1 < rriga2)
            {
                return -1;
            }
            else if (rriga1 > rriga2)
            {
                return 1;
            }

            // degli altri, si sceglie in base al tempo pursuit


            if (x.TempoPursuit == y.TempoPursuit)
            {
                return 0;
            }
            else if (x.TempoPursuit < y.TempoPursuit)
            {
                return -1;
            }
            else
            {
                return 1;
            }
        }

        #endregion
        /// <summary>
        /// Protected, so subclasses can reuse the same Situazione ranking through the shared Utils
        /// instance.
        /// </summary>
        protected int GetPriority(DatiAtleta atleta)
        {
            return Utils.Instance.GetPriority(atleta.Situazione);
        }
    }
}
