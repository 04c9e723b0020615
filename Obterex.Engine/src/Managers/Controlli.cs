using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;

namespace Obterex.Engine.Managers
{
    public class Controlli
    {
        public static Controlli Instance = new Controlli();

        private Controlli()
        {
        }

        public List<DatiErrore> ControlloAtletiCategoria(DatiGara gara)
        {
            List<string> categorie = new List<string>();
            List<string> percorsi = new List<string>();
            List<string> catErr = new List<string>();
            List<string> perErr = new List<string>();
            bool perVuoti = false;

            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                categorie.Add(cat.Nome);
            }

            foreach (DatiPercorso per in gara.Percorsi.Values)
            {
                percorsi.Add(per.Nome);
            }

            foreach (DatiAtleta ath in gara.Atleti.Values)
            {
                if (!categorie.Contains(ath.Categoria))
                {
                    if (!catErr.Contains(ath.Categoria))
                    {
                        catErr.Add(ath.Categoria);
                    }
                }
            }

            if (gara.MultiPercorso)
            {
                foreach (DatiAtleta ath in gara.Atleti.Values)
                {
                    if (!percorsi.Contains(ath.Percorso))
                    {
                        if (!perErr.Contains(ath.Percorso))
                        {
                            if (string.IsNullOrEmpty(ath.Percorso))
                            {
                                perVuoti = true;
                            }
                            else
                            {
                                perErr.Add(ath.Percorso);
                            }
                        }
                    }
                }
            }

            List<DatiErrore> lstRis = new List<DatiErrore>();

            if (catErr.Count > 0)
            {
                lstRis.Add(new DatiErrore(TypeErrore.Warning, "ATTENZIONE: Alcuni atleti utilizzano categorie non più presenti:"));
                foreach (string cat in catErr)
                {
                    lstRis.Add(new DatiErrore(TypeErrore.Warning, cat));
                }
            }

            if (perErr.Count > 0)
            {
                lstRis.Add(new DatiErrore(TypeErrore.Warning, "ATTENZIONE: Alcuni atleti utilizzano percorsi non più presenti:"));
                foreach (string per in perErr)
                {
                    lstRis.Add(new DatiErrore(TypeErrore.Warning, per));
                }
            }

            if (perVuoti)
            {
                lstRis.Add(new DatiErrore(TypeErrore.Warning, "ATTENZIONE: Alcuni atleti non hanno ancora un percorso assegnato"));
            }


            return lstRis;
        }
    }
}
