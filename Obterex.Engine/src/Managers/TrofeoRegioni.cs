using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System.Collections.Generic;

namespace Obterex.Engine.Managers
{
    public class TrofeoRegioni
    {
        public Dictionary<string, DatiPuntiTrofeoRegioni> Teams { get; private set; }

        public List<string> CategorieStaffetta { get; private set; }

        public List<string> CategorieIndividuale { get; private set; }

        public Dictionary<string, string> NomiBreviStaffetta { get; private set; }
        public Dictionary<string, string> NomiBreviIndividuale { get; private set; }
        public TrofeoRegioni()
        {
            Teams = new Dictionary<string, DatiPuntiTrofeoRegioni>();
            NomiBreviIndividuale = new Dictionary<string, string>();
            NomiBreviStaffetta = new Dictionary<string, string>();
        }

        public List<DatiErrore> CalcolaPunti(DatiGara staffetta, DatiGara individuale, List<DatiSocieta> teams, List<string> categorieSTA, List<string> categorieIND)
        {
            CategorieStaffetta = categorieSTA;
            CategorieIndividuale = categorieIND;

            List<DatiErrore> lstRis = new List<DatiErrore>();

            foreach (DatiSocieta team in teams)
            {
                DatiPuntiTrofeoRegioni punti = new DatiPuntiTrofeoRegioni();
                punti.Team = team;
                Teams[team.Key] = punti;
            }

            if (staffetta != null)
            {
                foreach (string nomeCat in categorieSTA)
                {
                    DatiCategoria cat = staffetta.GetCategoria(nomeCat);
                    if (cat == null)
                    {
                        lstRis.Add(new DatiErrore(TypeErrore.Errore, string.Format("Categoria '{0}' mancante gara staffetta.", nomeCat)));
                    }
                    else
                    {
                        NomiBreviStaffetta[nomeCat] = cat.NomeBreve;
                        CalcolaPuntiStaffetta(staffetta, cat, teams);
                    }
                }
            }

            if (individuale != null)
            {
                foreach (string nomeCat in categorieIND)
                {
                    DatiCategoria cat = individuale.GetCategoria(nomeCat);
                    if (cat == null)
                    {
                        lstRis.Add(new DatiErrore(TypeErrore.Errore, string.Format("Categoria '{0}' mancante gara individuale.", nomeCat)));
                    }
                    else
                    {
                        NomiBreviIndividuale[nomeCat] = cat.NomeBreve;
                        CalcolaPuntiIndividuale(individuale, cat, teams);
                    }
                }
            }

            return lstRis;
        }

        public List<DatiPuntiTrofeoRegioni> GetPosizioni(TypeClassificaTrofeoRegioni type)
        {
            List<DatiPuntiTrofeoRegioni> lstRis = new List<DatiPuntiTrofeoRegioni>();
            lstRis.AddRange(Teams.Values);
            lstRis.Sort(new OrdinaClassificaTrofeoRegioni(type));
            for (int i = 0; i < lstRis.Count; i++)
            {
                lstRis[i].Posizione = i + 1;
            }

            return lstRis;
        }

        private int GetPuntiMax(DatiGara gara, DatiCategoria categoria, bool staffetta, List<DatiSocieta> teams)
        {
            List<string> keys = new List<string>();
            if (staffetta)
            {
                foreach (DatiStaffetta sta in gara.GetStaffetteCategoria(categoria))
                {
                    foreach (DatiAtleta ath in sta.GetAtleti(gara))
                    {
                        string key = DatiSocieta.GetKey(ath);
                        if (!keys.Contains(key))
                        {
                            keys.Add(key);
                        }
                    }
                }
                return keys.Count * 2 + 2;
            }
            else
            {
                foreach (DatiAtleta ath in gara.GetAtletiCategoria(categoria))
                {
                    string key = DatiSocieta.GetKey(ath);
                    if (!keys.Contains(key))
                    {
                        keys.Add(key);
                    }
                }
                return keys.Count + 1;
            }
        }

        private void CalcolaPuntiStaffetta(DatiGara gara, DatiCategoria categoria, List<DatiSocieta> teams)
        {
            int puntiTmp = GetPuntiMax(gara, categoria, true, teams);
            List<string> keys = GetKeys(teams);

            DatiStaffetta staPrec = null;
            int cla = 1;
            int ex = 0;
            foreach (DatiStaffetta sta in gara.GetClassificaStaffette(categoria))
            {
                if (sta.StessaSocieta())
                {
                    string key = GetKeyStaffetta(sta, gara);
                    if (keys.Contains(key))
                    {
                        keys.Remove(key);
                        if (sta.Situazione != TypeSituazione.CLA || sta.AtletiCLA != categoria.Frazionisti)
                        {
                            Teams[key].PuntiCategoriaS[categoria.Nome] = puntiTmp;
                        }
                        else
                        {
                            Teams[key].PuntiCategoriaS[categoria.Nome] = cla * 2;
                            if (staPrec != null && staPrec.Posizione == sta.Posizione)
                            {
                                ex++;
                            }
                            else
                            {
                                cla = cla + 1 + ex;
                                ex = 0;
                            }
                            staPrec = sta;
                        }
                    }
                }
            }

            foreach (string key in keys)
            {
                Teams[key].PuntiCategoriaS[categoria.Nome] = puntiTmp;
            }
        }

        private void CalcolaPuntiIndividuale(DatiGara gara, DatiCategoria categoria, List<DatiSocieta> teams)
        {
            int puntiTmp = GetPuntiMax(gara, categoria, false, teams);
            List<string> keys = GetKeys(teams);

            DatiAtleta athPrec = null;
            int cla = 1;
            int ex = 0;
            foreach (DatiAtleta ath in gara.GetPosizioni(categoria, false))
            {
                string key = DatiSocieta.GetKey(ath);
                if (keys.Contains(key))
                {
                    keys.Remove(key);
                    if (ath.Situazione != TypeSituazione.CLA)
                    {
                        Teams[key].PuntiCategoriaI[categoria.Nome] = puntiTmp;
                    }
                    else
                    {
                        Teams[key].PuntiCategoriaI[categoria.Nome] = cla;
                        if (athPrec != null && athPrec.Posizione == ath.Posizione)
                        {
                            ex++;
                        }
                        else
                        {
                            cla = cla + 1 + ex;
                            ex = 0;
                        }
                        athPrec = ath;
                    }
                }
            }

            foreach (string key in keys)
            {
                Teams[key].PuntiCategoriaI[categoria.Nome] = puntiTmp;
            }
        }

        private List<string> GetKeys(List<DatiSocieta> teams)
        {
            List<string> lstRis = new List<string>();
            foreach (DatiSocieta team in teams)
            {
                lstRis.Add(team.Key);
            }
            return lstRis;
        }

        private string GetKeyStaffetta(DatiStaffetta sta, DatiGara gara)
        {
            foreach (DatiAtleta ath in sta.GetAtleti(gara))
            {
                return DatiSocieta.GetKey(ath);
            }

            return null;
        }
    }
}
