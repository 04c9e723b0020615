/*
 * Orders athletes for the overall trail standing: more valid races first, then lower aggregated
 * trail time, with a missing race count read as zero.
 */
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Compare
{
    public class OrdinaClassificaGeneraleTrail : OrdinaClassifica
    {
        public OrdinaClassificaGeneraleTrail()
            : base(false)
        {
        }

        /// <summary>
        /// Athletes with more valid races rank first; a missing GareValideTrailMD entry counts as
        /// zero.
        /// </summary>
        public override int Compare(DatiAtleta x, DatiAtleta y)
        {
            // A null x is placed first even when y is also null.
            if (x == null)
                return -1;

            if (y == null)
                return 1;

            if (x == y)
                return 0;

            // Prima per gare valide
            int MdA, MdB;
            object o;
            if (x.MyData.TryGetValue("GareValideTrailMD", out o))
                MdA = (int)o;
            else
                MdA = 0;

            if (y.MyData.TryGetValue("GareValideTrailMD", out o))
                MdB = (int)o;
            else
                MdB = 0;

            // The returns are inverted so the larger count sorts first; for example 4 races
            // against 3 gives -1 and puts x ahead.
            if (MdA < MdB)
            {
                return 1;
            }
            else if (MdA > MdB)
            {
                return -1;
            }
            

            // Se pari, per tempo
            if (x.TempoAggregatoTrail == y.TempoAggregatoTrail)
            {
                return 0;
            }
            else if (x.TempoAggregatoTrail < y.TempoAggregatoTrail)
            {
                // With equal race counts, the smaller aggregated time ranks first.
                return -1;
            }
            else
            {
                return 1;
            }
        }
    }
}
