/*
 * Builds start lists for each category by interleaving athletes from three region groups and
 * keeping athletes of the same region apart. CreaGriglie clears requested vacancies and refuses to
 * run unless every athlete's Nazione is a known region code. It then orders each category, assigns
 * start times and raises the race state to Griglie if it was earlier. Within a category,
 * GSSIndividuale athletes start first in their original order. The others are shuffled and picked
 * to follow a fixed group pattern, with a vacancy inserted whenever no suitable athlete is
 * available.
 */
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;

namespace Obterex.Engine.Helpers
{
    public class GrigliaGSS
    {
        public const string MESSAGGIO_REGIONI_MAN = "Impossibile creare la griglia GSS: Impostare le nazioni degli atleti con i codici delle regioni.";

        private DatiGara Gara;
        /// <summary>
        /// The group sequence repeats every nine picks, with groups 1, 2 and 3 each appearing three
        /// times per cycle.
        /// </summary>
        private int[] Pattern = new int[] { 1, 2, 3, 2, 1, 3, 1, 3, 2 };

        public GrigliaGSS(DatiGara gara)
        {
            Gara = gara;
        }

        public List<DatiErrore> CreaGriglie()
        {
            // With the default of 15, an athlete may not share a region with any of the previous
            // 14 entries.
            return CreaGriglie(15);
        }

        public List<DatiErrore> CreaGriglie(int distacco)
        {
            List<DatiErrore> result = new List<DatiErrore>();

            // This runs before the region check, so vacancies are cleared even when the method
            // then returns the region error.
            Gara.CancellaVacantiRichiesta();

            if (!VerificaRegioni())
            {
                result.Add(new DatiErrore(TypeErrore.Errore, MESSAGGIO_REGIONI_MAN));
                return result;
            }

            foreach (DatiCategoria categoria in Gara.Categorie.Values)
                CreaGriglieCategoria(categoria, distacco);

            if (Gara.StatoGara < TypeStatoGara.Griglie)
                Gara.StatoGara = TypeStatoGara.Griglie;

            return result;
        }

        /// <summary>
        /// Counts athletes per Nazione value across the whole race, including codes GetGroup does
        /// not recognize.
        /// </summary>
        public Dictionary<string, int> StatisticheRegioni()
        {
            Dictionary<string, int> result = new Dictionary<string, int>();

            foreach (DatiAtleta atleta in Gara.Atleti.Values)
            {
                if (result.ContainsKey(atleta.Nazione))
                    result[atleta.Nazione]++;
                else
                    result[atleta.Nazione] = 1;
            }

            return result;
        }

        /// <summary>
        /// A single athlete with an unrecognized code, for which GetGroup returns 0, fails the
        /// whole check; an empty race passes.
        /// </summary>
        public bool VerificaRegioni()
        {
            foreach (DatiAtleta atleta in Gara.Atleti.Values)
            {
                if (GetGroup(atleta) == 0)
                    return false;
            }

            return true;
        }

        //*****************************************
        // METODI PRIVATI
        //*****************************************
        private void CreaGriglieCategoria(DatiCategoria categoria, int distacco)
        {
            List<DatiAtleta> lista = Gara.GetAtletiCategoria(categoria);

            List<DatiAtleta> individuali = new List<DatiAtleta>();
            List<DatiAtleta> staffette = new List<DatiAtleta>();
            foreach (DatiAtleta atleta in lista)
            {
                if (atleta.GSSIndividuale)
                    individuali.Add(atleta);
                else
                    staffette.Add(atleta);
            }

            List<DatiAtleta> newlist = OrdinaAtleti(categoria, staffette, individuali, distacco);

            // Start offsets begin at zero, with two minutes after each individual athlete and one
            // after any other entry. Example: two individuals, then a relay runner, start at 0:00,
            // 0:02 and 0:04.
            int min = 0;
            int ore = 0;
            foreach (DatiAtleta atleta in newlist)
            {
                atleta.TempoPartenza = new TimeSpan(ore, min, 0);

                min += atleta.GSSIndividuale ? 2 : 1;
                if (min > 60)
                {
                    min -= 60;
                    ore++;
                }
            }
        }

        private List<DatiAtleta> OrdinaAtleti(DatiCategoria categoria, List<DatiAtleta> atleti, List<DatiAtleta> individualisti, int distacco)
        {
            List<DatiAtleta> newlist = new List<DatiAtleta>();
            newlist.AddRange(individualisti);

            // RandomPosition empties the staffette list it receives and returns a shuffled copy,
            // so only the returned list holds those athletes afterwards.
            atleti = RandomPosition(atleti);

            int counter = 0;
            while (atleti.Count > 0)
            {
                // Each pass places exactly one entry, either a real athlete or a vacancy, until
                // every athlete has been placed. A vacancy's blank Nazione is never a region code,
                // so it never blocks a later pick.
                int gruppo = GetNextGroup(counter++);
                DatiAtleta atleta = GetAtleta(atleti, newlist, gruppo, distacco);
                
                if (atleta == null)
                {
                    atleta = Gara.CreaVacante(categoria, 0);
                    atleta.Nazione = "    ";
                }
                else
                {
                    atleti.Remove(atleta);
                }

                newlist.Add(atleta);
            }

            return newlist;
        }

        /// <summary>
        /// Returns the first athlete of the requested group, in shuffled order, whose Nazione is
        /// absent from the last distacco - 1 entries of newlist, including the individuals placed
        /// first; null if none qualifies. Example: with distacco 15 and 20 entries placed, entries
        /// 6 to 19 are checked, while with 5 entries all are checked.
        /// </summary>
        private DatiAtleta GetAtleta(List<DatiAtleta> atleti, List<DatiAtleta> newlist, int gruppo, int distacco)
        {
            int count = newlist.Count;
            distacco -= 1;

            foreach (DatiAtleta atleta in atleti)
            {
                if (GetGroup(atleta) != gruppo)
                    continue;

                int start = count - distacco;
                if (start < 0)
                    start = 0;

                bool doppio = true;
                for (int i = start; i < count; i++)
                {
                    if (newlist[i].Nazione == atleta.Nazione)
                    {
                        doppio = false;
                        break;
                    }
                }

                if (doppio)
                    return atleta;
            }

            return null;
        }

        /// <summary>
        /// Maps a region code to group 1, 2 or 3; any other code, a vacancy's blank one included,
        /// gives 0.
        /// </summary>
        private int GetGroup(DatiAtleta atleta)
        {
            switch (atleta.Nazione)
            {
                case "VEN":
                case "VNT":
                case "TRE":
                case "TAA":
                case "AAD":
                case "LOM":
                case "EMR":
                case "LAZ":
                case "FVG":
                    return 1;
                case "TOS":
                case "AOS":
                case "LIG":
                case "PIE":
                case "UMB":
                case "MAR":
                case "MRC":
                case "ABR":
                    return 2;
                case "SAR":
                case "SIC":
                case "PUG":
                case "BAS":
                case "CAM":
                case "CMP":
                case "CAL":
                case "MOL":
                    return 3;
            }

            return 0;
        }

        private int GetNextGroup(int counter)
        {
            counter %= 9;
            return Pattern[counter];
        }

        /// <summary>
        /// Draws a random index from the shrinking input until it is empty, so every athlete
        /// appears once in the result.
        /// </summary>
        private List<DatiAtleta> RandomPosition(List<DatiAtleta> atleti)
        {
            List<DatiAtleta> lista = new List<DatiAtleta>();

            Random rnd = new Random();
            while (atleti.Count > 0)
            {
                int i = rnd.Next(atleti.Count);
                lista.Add(atleti[i]);

                atleti.Remove(atleti[i]);
            }

            return lista;
        }
    }
}
