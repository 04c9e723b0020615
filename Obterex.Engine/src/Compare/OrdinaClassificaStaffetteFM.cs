/*
 * Orders relay teams for an FM ranking through a chain of keys, each used only when all earlier
 * keys tie. The keys are: Situazione rank from Utils, ascending; NumeroAtleti, descending;
 * AtletiCLA, descending; and TempoTotaleFM, ascending.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaClassificaStaffetteFM : IComparer<DatiStaffetta>
    {
        public OrdinaClassificaStaffetteFM()
        {
        }

        public virtual int Compare(DatiStaffetta x, DatiStaffetta y)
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

            if (rriga1 < rriga2)
            {
                return -1;
            }
            else if (rriga1 > rriga2)
            {
                return 1;
            }

            // degli altri, si sceglie in base al n personale di atleti
            if (x.NumeroAtleti > y.NumeroAtleti)
            {
                return -1;
            }
            else if (x.NumeroAtleti < y.NumeroAtleti)
            {
                return 1;
            }

            // se hanno lo stesso numero personale fa vedere prima chi ha più atleti CLA
            if (x.AtletiCLA > y.AtletiCLA)
            {
                return -1;
            }
            else if (x.AtletiCLA < y.AtletiCLA)
            {
                return 1;
            }
            else if (x.TempoTotaleFM == y.TempoTotaleFM)
            {
                return 0;
            }
            else if (x.TempoTotaleFM < y.TempoTotaleFM)
            {
                return -1;
            }
            else
            {
                return 1;
            }
        }

        /// <summary>
        /// Relay version of the Situazione ranking; it reads the team's own Situazione through
        /// Utils.
        /// </summary>
        protected int GetPriority(DatiStaffetta staffetta)
        {
            return Utils.Instance.GetPriority(staffetta.Situazione);
        }


    }
}
