using System.Collections.Generic;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Team points tally: points per category, split into individual and relay, plus placing
    /// counts.
    /// </summary>
    public class DatiPuntiArgeAlp
    {
        /// <summary>
        /// Placings are counted only for positions 0 to 39.
        /// </summary>
        internal const int MAX_PIAZZAMENTI = 40;

        public DatiSocieta Team { get; set; }

        /// <summary>
        /// Punti di tutte le categorie individuali
        /// </summary>
        public Dictionary<string, double> PuntiCategoriaI { get; private set; }
        /// <summary>
        /// Punti di tutte le categorie di staffetta
        /// </summary>
        public Dictionary<string, double> PuntiCategoriaS { get; private set; }

        /// <summary>
        /// Punti totali individuali
        /// </summary>
        public double PuntiI
        {
            get
            {
                double totale = 0;
                // Totals are recalculated on every read, so they always match the per-category
                // values.
                foreach (double punti in PuntiCategoriaI.Values) totale += punti;
                return totale;
            }
        }

        /// <summary>
        /// Punti totali di staffetta
        /// </summary>
        public double PuntiS
        {
            get
            {
                double totale = 0;
                foreach (double punti in PuntiCategoriaS.Values) totale += punti;
                return totale;
            }
        }

        /// <summary>
        /// Punti totali
        /// </summary>
        public double PuntiTotali
        {
            get
            {
                return PuntiI + PuntiS;
            }
        }

        /// <summary>
        /// Numero di piazzamenti per posizione
        /// </summary>
        public Dictionary<int, int> PiazzamentiS { get; private set; }
        public Dictionary<int, int> PiazzamentiI { get; private set; }

        public int Posizione { get; set; }

        public DatiPuntiArgeAlp()
        {
            PuntiCategoriaI = new Dictionary<string, double>();
            PuntiCategoriaS = new Dictionary<string, double>();
            PiazzamentiI = new Dictionary<int, int>();
            PiazzamentiS = new Dictionary<int, int>();

            // Every position starts at zero so lookups by position within range never fail.
            for (int i = 0; i < MAX_PIAZZAMENTI; i++)
            {
                PiazzamentiI[i] = 0;
                PiazzamentiS[i] = 0;
            }
        }

        /// <summary>
        /// Somma dei piazzamenti
        /// </summary>
        public int GetPiazzamenti(int posizione)
        {
            // Throws KeyNotFoundException for a position outside 0 to MAX_PIAZZAMENTI - 1.
            return PiazzamentiI[posizione] + PiazzamentiS[posizione];
        }
    }
}
