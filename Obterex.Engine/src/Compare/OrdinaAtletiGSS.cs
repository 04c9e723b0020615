/*
 * Orders athletes for a GSS ranking. The first key is the rank that Utils gives their Situazione,
 * lower first. The second key is Punti in ascending order. It derives from OrdinaClassifica, built
 * with false, and replaces its Compare completely.
 */
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaAtletiGSS : OrdinaClassifica
    {
        public OrdinaAtletiGSS()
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



            // Example: both athletes have the same rank and Punti of 12 and 30, so the result is
            // -1 and the 12-point athlete sorts first.
            if (x.Punti == y.Punti)
            {
                return 0;
            }
            else if (x.Punti < y.Punti)
            {
                return -1;
            }


            return 1;
        }
    }
}
