/*
 * Orders relay teams by their split on one leg, the leg being fixed at construction. Teams without
 * a split for that leg go last. Among the rest, the lower priority value that Utils gives for the
 * split's Situazione comes first, then more AtletiCLA, then the shorter Tempo. A null argument
 * sorts first. The public Compare forwards to a protected overload that takes the leg explicitly,
 * so subclasses can rank by another leg.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaParzialiStaffette : IComparer<DatiStaffetta>
    {
        private int Frazione;

        #region Costruttore

        public OrdinaParzialiStaffette(int frazione)
        {
            this.Frazione = frazione;
        }
        #endregion
        #region Metodi di IComparer

        public virtual int Compare(DatiStaffetta x, DatiStaffetta y)
        {
            return this.Compare(x, y, this.Frazione);
        }

        protected int Compare(DatiStaffetta x, DatiStaffetta y, int frazione)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (object.ReferenceEquals(x, y))
                return 0;

            // If x has no split for the leg, it goes after a y that has one; if neither team has
            // one, they tie.
            if (!x.Parziali.ContainsKey(frazione))
                return y.Parziali.ContainsKey(frazione) ? 1 : 0;

            DatiPosizioneStaffetta x1 = x.Parziali[frazione];

            if (!y.Parziali.ContainsKey(frazione))
                return -1;

            DatiPosizioneStaffetta y1 = y.Parziali[frazione];

            int priorityx = this.GetPriority(x1);
            int priorityy = this.GetPriority(y1);

            if (priorityx < priorityy)
                return -1;

            if (priorityx > priorityy)
                return 1;

            // Higher AtletiCLA sorts first, so a split with 3 classified athletes beats one with 2
            // even when its Tempo is longer.
            if (x1.AtletiCLA > y1.AtletiCLA)
                return -1;

            if (x1.AtletiCLA < y1.AtletiCLA)
                return 1;

            if (x1.Tempo == y1.Tempo)
                return 0;

            return x1.Tempo < y1.Tempo ? -1 : 1;
        }
        #endregion
        #region Metodi protetti

        protected int GetPriority(DatiPosizioneStaffetta posizione)
        {
            return Utils.Instance.GetPriority(posizione.Situazione);
        }

        #endregion
    }
}
