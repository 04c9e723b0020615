/*
 * Sorts athletes by NomeCompleto using culture-sensitive string comparison. A null first argument
 * goes before the other, a null second argument goes after, and the same reference compares equal.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaAlfabetico : IComparer<DatiAtleta>
    {
        public OrdinaAlfabetico()
        {
        }

        public virtual int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            return string.Compare(x.NomeCompleto, y.NomeCompleto);
        }

        /// <summary>
        /// Turns the athlete's Situazione into a numeric rank through the shared Utils instance,
        /// for use by derived comparers.
        /// </summary>
        protected int GetPriority(DatiAtleta atleta)
        {
            return Utils.Instance.GetPriority(atleta.Situazione);
        }
    }
}
