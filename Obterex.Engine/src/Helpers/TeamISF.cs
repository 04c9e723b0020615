/*
 * Builds a ranking of relay teams across two races for one category name. Teams come from the
 * first race's relays, filtered by selection status. A relay in the second race with the same bib
 * and name becomes that team's second relay. Each team's times are then computed, the list is
 * sorted with OrdinaTeamISF, and positions are numbered from 1 in sorted order.
 */
using Obterex.Engine.Dati;
using System.Collections.Generic;
using Obterex.Engine.Enums;
using Obterex.Engine.Compare;

namespace Obterex.Engine.Helpers
{
    public class TeamISF
    {
        private DatiGara Gara1;
        private DatiGara Gara2;

        public TeamISF(DatiGara gara1, DatiGara gara2)
        {
            Gara1 = gara1;
            Gara2 = gara2;
        }

        public List<DatiTeamISF> GetClassifica(string categoria, ClassificaISF type)
        {
            List<DatiTeamISF> result = new List<DatiTeamISF>();

            if (Gara1 != null)
            {
                foreach (DatiStaffetta staffetta in Gara1.Staffette.Values)
                {
                    DatiCategoria cat = staffetta.GetCategoria(Gara1);
                    if (cat == null || cat.Nome != categoria)
                        continue;

                    if (!CreaTeam(staffetta, type))
                        continue;

                    DatiTeamISF team = new DatiTeamISF(staffetta.Pettorale, staffetta.Nome, Gara1, Gara2);
                    team.Staffetta1 = staffetta;
                    staffetta.CalcolaISF(Gara1);
                    result.Add(team);
                }
            }

            // Second-race relays are matched on Pettorale and Nome alone, without a category
            // check, and CalcolaISF runs for that race only on relays that matched a team.
            if (Gara2 != null)
            {
                foreach (DatiStaffetta staffetta in Gara2.Staffette.Values)
                {
                    foreach (DatiTeamISF item in result)
                    {
                        if (item.Pettorale == staffetta.Pettorale && item.Nome == staffetta.Nome)
                        {
                            staffetta.CalcolaISF(Gara2);
                            item.Staffetta2 = staffetta;
                        }
                    }
                }
            }

            foreach (DatiTeamISF item in result)
                item.CalcolaTempi();

            result.Sort(new OrdinaTeamISF());

            // Positions follow list order alone, so teams the comparer treats as equal still get
            // different positions.
            int pos = 1;
            foreach (DatiTeamISF team in result)
            {
                team.Posizione = pos;
                pos++;
            }

            return result;
        }

        /// <summary>
        /// Aggregata accepts every relay, Selezioni only relays marked Selezione, and any other
        /// value only relays not marked.
        /// </summary>
        private bool CreaTeam(DatiStaffetta staffetta, ClassificaISF type)
        {
            if (type == ClassificaISF.Aggregata)
                return true;

            if (type == ClassificaISF.Selezioni)
                return staffetta.Selezione;

            return !staffetta.Selezione;
        }
    }
}
