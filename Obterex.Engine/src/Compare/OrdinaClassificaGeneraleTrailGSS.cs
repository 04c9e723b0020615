/*
 * Orders societies by PuntiPosizioneTrail in ascending order, with no further tie-break, so equal
 * values return 0. A null x returns -1 and a null y returns 1.
 */
using System.Collections.Generic;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
    public class OrdinaClassificaGeneraleTrailGSS : IComparer<DatiSocieta>
    {
        public OrdinaClassificaGeneraleTrailGSS()
        {
        }

        public virtual int Compare(DatiSocieta x, DatiSocieta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            // Example: 5 against 9 returns -1, so the society with 5 comes first.
            if (x.PuntiPosizioneTrail < y.PuntiPosizioneTrail)
            {
                return -1;
            }
            else if (x.PuntiPosizioneTrail > y.PuntiPosizioneTrail)
            {
                return 1;
            }


            return 0;
        }
    }
}
