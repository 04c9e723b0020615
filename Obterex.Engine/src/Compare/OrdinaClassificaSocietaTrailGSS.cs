/*
 * Orders societies for a trail ranking in one of two modes, fixed at construction. In
 * points-position mode, PuntiPosizioneTrail decides in ascending order. In the other mode,
 * PuntiTrail decides in descending order, then TempoTrail in ascending order. Ties in either mode
 * go to CompareAtleta, which compares the first GSSPara athlete of each society and, if still
 * tied, the first GSSOpen athlete.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaClassificaSocietaTrailGSS : IComparer<DatiSocieta>
    {
        /// <summary>
        /// True orders by PuntiPosizioneTrail; false orders by PuntiTrail with TempoTrail as the
        /// tie-break.
        /// </summary>
        private bool ClassificaPunti;

        public OrdinaClassificaSocietaTrailGSS(bool classificaPunti)
        {
            this.ClassificaPunti = classificaPunti;
        }

        public virtual int Compare(DatiSocieta x, DatiSocieta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;


            if (this.ClassificaPunti)
            {
                if (x.PuntiPosizioneTrail < y.PuntiPosizioneTrail)
                {
                    return -1;
                }
                else if (x.PuntiPosizioneTrail > y.PuntiPosizioneTrail)
                {
                    return 1;
                }
            }
            else
            {


                // Se i punti sono uguali, si fanno gli spareggi
                if (x.PuntiTrail < y.PuntiTrail)
                {
                    return 1;
                }
                else if (x.PuntiTrail > y.PuntiTrail)
                {
                    return -1;
                }
                else
                {
                    if (x.TempoTrail < y.TempoTrail)
                    {
                        return -1;
                    }
                    else if (x.TempoTrail > y.TempoTrail)
                    {
                        return 1;
                    }
                }
            }

            // Reached only on a tie in the chosen mode. Both societies must then have at least one
            // entry in GSSPara, and in GSSOpen if that comparison is reached too, or the [0]
            // indexing throws.
            DatiAtleta A = x.GSSPara[0];
            DatiAtleta B = y.GSSPara[0];
            
            int riga1 = CompareAtleta(A, B);

            if (riga1 != 0)
                return riga1;

            A = x.GSSOpen[0];
            B = y.GSSOpen[0];

            return CompareAtleta(A, B);
        }

        /// <summary>
        /// Higher PunteggioTrail wins, then lower TempoTrail, and 0 comes only when both match. A
        /// and B are dereferenced directly, so neither may be null.
        /// </summary>
        private int CompareAtleta(DatiAtleta A, DatiAtleta B)
        {
            if (A.PunteggioTrail < B.PunteggioTrail)
            {
                return 1;
            }

            if (A.PunteggioTrail > B.PunteggioTrail)
            {
                return -1;
            }

            if (A.TempoTrail < B.TempoTrail)
            {
                return -1;
            }

            if (A.TempoTrail > B.TempoTrail)
            {
                return 1;
            }

            return 0;
        }
    }
}
