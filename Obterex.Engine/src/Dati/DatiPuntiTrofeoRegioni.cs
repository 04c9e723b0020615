/*
 * Totals trophy points for one team from two tables of points per string key, PuntiCategoriaI and
 * PuntiCategoriaS, next to a Posizione that the caller assigns.
 */
using System.Collections.Generic;

namespace Obterex.Engine.Dati
{
    public class DatiPuntiTrofeoRegioni
    {
        internal const int MAX_PIAZZAMENTI = 40;

        public DatiSocieta Team { get; set; }

        public Dictionary<string, int> PuntiCategoriaI { get; private set; }
        public Dictionary<string, int> PuntiCategoriaS { get; private set; }

        /// <summary>
        /// Recomputed on every read by summing the table's values, so it always reflects the
        /// current entries; for example {A:10, B:5} gives 15.
        /// </summary>
        public int PuntiI
        {
            get
            {
                int t = 0;
                foreach (int cp in PuntiCategoriaI.Values)
                {
                    t += cp;
                }
                return t;
            }
        }
        public int PuntiS
        {
            get
            {
                int t = 0;
                foreach (int cp in PuntiCategoriaS.Values)
                {
                    t += cp;
                }
                return t;
            }
        }

        /// <summary>
        /// Sum of both tables: with PuntiI at 15 and PuntiS at 7 the total is 22.
        /// </summary>
        public int PuntiTotali
        {
            get
            {
                return PuntiI + PuntiS;
            }
        }
        public int Posizione { get; set; }

        /// <summary>
        /// Both tables are created here and their setters are private, so neither is ever null and
        /// only their contents change.
        /// </summary>
        public DatiPuntiTrofeoRegioni()
        {
            PuntiCategoriaI = new Dictionary<string, int>();
            PuntiCategoriaS = new Dictionary<string, int>();
        }
    }
}
