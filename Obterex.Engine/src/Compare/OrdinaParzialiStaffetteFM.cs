/*
 * Orders relay teams by their time on one leg, fixed at construction and passed to
 * GetTempoFrazioneFM. Teams that have a time come first, in ascending order. Teams without a time
 * go after them and tie with each other.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaParzialiStaffetteFM : IComparer<DatiStaffetta>
    {
        /// <summary>
        /// The leg number, passed unchanged to GetTempoFrazioneFM on every comparison.
        /// </summary>
        private int Frazione;

        public OrdinaParzialiStaffetteFM(int frazione)
        {
            this.Frazione = frazione;
        }

        public virtual int Compare(DatiStaffetta x, DatiStaffetta y)
        {
            return this.Compare(x, y, this.Frazione);
        }

        /// <summary>
        /// Compara due staffette sul tempo della frazione indicata
        /// </summary>
        protected int Compare(DatiStaffetta x, DatiStaffetta y, int frazione)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            TimeSpan t, t1; bool flag;

            flag = x.GetTempoFrazioneFM(frazione, out t);
            bool flag1 = y.GetTempoFrazioneFM(frazione, out t1);


            // A false flag means no time exists for that leg. Example: x has none and y has
            // 0:12:30, so the result is 1 and y sorts first.
            if (flag == false && flag1 == false)
                return 0;

            if (flag == false)
                return 1;

            if (flag1 == false)
                return -1;


            if (t == t1)
                return 0;

            if (t < t1)
                return -1;

            return 1;
        }

        protected int GetPriority(DatiPosizioneStaffetta posizione)
        {
            return Utils.Instance.GetPriority(posizione.Situazione);
        }
    }
}
