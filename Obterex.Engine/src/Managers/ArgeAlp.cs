using System.Collections.Generic;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Managers
{
    /// <summary>
    /// ArgeAlp team cup, the same calculation shape as TrofeoRegioni but with more points for a
    /// better place: in each category the teams are placed by their best relay or athlete, and
    /// the team placed n-th of t scoring teams gets t - n + 1 points (equal places equal points);
    /// a team with no classified entry gets none. In an elite category the two best athletes of a
    /// team score, half points each, under the category name and under name + "##2". Placings are
    /// counted for the tie-break (OrdinaClassificaArgeAlp).
    /// </summary>
    public class ArgeAlp
    {
        public Dictionary<string, DatiPuntiArgeAlp> Teams { get; private set; }
        public List<string> CategorieStaffetta { get; private set; }
        public List<string> CategorieIndividuale { get; private set; }
        public List<string> CategorieElite { get; private set; }

        public ArgeAlp()
        {
            Teams = new Dictionary<string, DatiPuntiArgeAlp>();
            CategorieStaffetta = new List<string>();
            CategorieIndividuale = new List<string>();
            CategorieElite = new List<string>();
        }

        public List<DatiErrore> CalcolaPunti(DatiGara staffetta, DatiGara individuale, List<DatiSocieta> teams, List<string> categorieSTA, List<string> categorieIND, List<string> categorieElite)
        {
            CategorieStaffetta = categorieSTA;
            CategorieIndividuale = categorieIND;
            CategorieElite = categorieElite;
            List<DatiErrore> errori = new List<DatiErrore>();
            Teams.Clear();
            foreach (DatiSocieta team in teams)
                Teams[team.Key] = new DatiPuntiArgeAlp { Team = team };

            if (staffetta != null)
            {
                foreach (string nomeCat in categorieSTA)
                {
                    DatiCategoria cat = staffetta.GetCategoria(nomeCat);
                    if (cat == null)
                    {
                        errori.Add(new DatiErrore(TypeErrore.Errore, string.Format("Categoria '{0}' mancante gara staffetta.", nomeCat)));
                        continue;
                    }
                    List<string> ordine = new List<string>();
                    List<int> posizioni = new List<int>();
                    foreach (DatiStaffetta sta in staffetta.GetClassificaStaffette(cat))
                    {
                        if (sta.Situazione != TypeSituazione.CLA) continue;
                        string key = null;
                        foreach (DatiAtleta ath in sta.GetAtleti(staffetta)) { key = DatiSocieta.GetKey(ath); break; }
                        if (key == null || !Teams.ContainsKey(key) || ordine.Contains(key)) continue;
                        ordine.Add(key);
                        posizioni.Add(sta.Posizione);
                    }
                    Assegna(ordine, posizioni, nomeCat, true, 1);
                }
            }

            if (individuale != null)
            {
                List<string> tutte = new List<string>(categorieIND);
                tutte.AddRange(categorieElite);
                foreach (string nomeCat in tutte)
                {
                    DatiCategoria cat = individuale.GetCategoria(nomeCat);
                    if (cat == null)
                    {
                        errori.Add(new DatiErrore(TypeErrore.Errore, string.Format("Categoria '{0}' mancante gara individuale.", nomeCat)));
                        continue;
                    }
                    bool elite = categorieElite.Contains(nomeCat) && !categorieIND.Contains(nomeCat);
                    // Best athlete of each team first; in an elite category the second best
                    // follows as a separate entry of the same team.
                    List<string> ordine = new List<string>();
                    List<int> posizioni = new List<int>();
                    List<string> secondi = new List<string>();
                    List<int> posSecondi = new List<int>();
                    foreach (DatiAtleta ath in individuale.GetPosizioni(cat, false))
                    {
                        if (ath.Situazione != TypeSituazione.CLA) continue;
                        string key = DatiSocieta.GetKey(ath);
                        if (!Teams.ContainsKey(key)) continue;
                        if (!ordine.Contains(key))
                        {
                            ordine.Add(key);
                            posizioni.Add(ath.Posizione);
                        }
                        else if (elite && !secondi.Contains(key))
                        {
                            secondi.Add(key);
                            posSecondi.Add(ath.Posizione);
                        }
                    }
                    Assegna(ordine, posizioni, nomeCat, false, elite ? 0.5 : 1);
                    if (elite) Assegna(secondi, posSecondi, nomeCat + "##2", false, 0.5);
                }
            }
            return errori;
        }

        public List<DatiPuntiArgeAlp> GetPosizioni(TypeClassificaArgeAlp type)
        {
            List<DatiPuntiArgeAlp> ret = new List<DatiPuntiArgeAlp>(Teams.Values);
            ret.Sort(new OrdinaClassificaArgeAlp(type));
            for (int i = 0; i < ret.Count; i++)
                ret[i].Posizione = i + 1;
            return ret;
        }

        /// <summary>
        /// Points and placings for the teams in ranking order; posizioni are the entries' own
        /// places, so entries with equal places share the team place.
        /// </summary>
        private void Assegna(List<string> ordine, List<int> posizioni, string chiave, bool staffetta, double fattore)
        {
            int posto = 0;
            for (int i = 0; i < ordine.Count; i++)
            {
                if (i == 0 || posizioni[i] != posizioni[i - 1]) posto = i + 1;
                DatiPuntiArgeAlp team = Teams[ordine[i]];
                double punti = (ordine.Count - posto + 1) * fattore;
                if (staffetta) team.PuntiCategoriaS[chiave] = punti;
                else team.PuntiCategoriaI[chiave] = punti;
                if (posto < DatiPuntiArgeAlp.MAX_PIAZZAMENTI)
                {
                    if (staffetta) team.PiazzamentiS[posto]++;
                    else team.PiazzamentiI[posto]++;
                }
            }
        }
    }
}
