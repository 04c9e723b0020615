/*
 * Orders athletes by NazioneSocieta using culture-sensitive string comparison, then by the
 * OrdinaTempiGriglia base result, then by Pettorale in ascending order. Both arguments are
 * dereferenced at once, so they must not be null.
 */
using Obterex.Engine.Dati;

namespace Obterex.Engine.Compare
{
    public class OrdinaNazioneSocGrigliaPettorale : OrdinaTempiGriglia
    {
       public override int Compare(DatiAtleta x, DatiAtleta y)
        {

            int baseS = string.Compare(x.NazioneSocieta, y.NazioneSocieta);
            if (baseS != 0)
                return baseS;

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
