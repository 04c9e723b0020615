/*
 * Orders athletes by the integer stored in MyData under the key PuntiGssTrail, in ascending order.
 * Athletes without that entry are grouped after those that have it.
 */
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaAtletiTrailGSS : OrdinaClassifica
    {
        public OrdinaAtletiTrailGSS()
            : base(false)
        {
        }

        public override int Compare(DatiAtleta x, DatiAtleta y)
        {
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            // If x lacks the key, this returns 1 when y has it and 0 when neither has it. If only
            // y lacks it, this returns -1.
            if (!x.MyData.ContainsKey("PuntiGssTrail") || !y.MyData.ContainsKey("PuntiGssTrail"))
            {
                // Per mettere dopo chi non ha iscrizioni o non ha mai punteggiato
                if(!x.MyData.ContainsKey("PuntiGssTrail"))
                    return y.MyData.ContainsKey("PuntiGssTrail") ? 1 : 0;
                else
                    return -1;
            }

            // The cast needs a boxed int under the key; a value of another type throws
            // InvalidCastException.
            int A = (int)x.MyData["PuntiGssTrail"];
            int B = (int)y.MyData["PuntiGssTrail"];

            if (A < B)
            {
                return -1;
            }
            else if (A > B)
            {
                return 1;
            }


            return 0;
        }
    }
}
