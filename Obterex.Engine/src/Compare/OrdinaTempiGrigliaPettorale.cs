/*
 * Keeps the OrdinaTempiGriglia base result whenever it is nonzero and breaks only its ties, by
 * Pettorale in ascending order. For example, bibs 15 and 8 return 1.
 */
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaTempiGrigliaPettorale : OrdinaTempiGriglia
    {
       public override int Compare(DatiAtleta x, DatiAtleta y)
        {
            int baseO = base.Compare(x, y);

            if (baseO != 0)
            {
                return baseO;
            }
            else
            {
                if (x.Pettorale == y.Pettorale)
                    return 0;

                if (x.Pettorale < y.Pettorale)
                    return -1;

                return 1;
            }
        }
    }
}
