/*
 * Extends race data into a multi-day event that produces overall standings across the project's
 * races. CalcolaTotaliAtletiMD and CalcolaTotaliAtletiTrailMD first sum each athlete's per-race
 * positions into totals. The GetPosizioniMD and GetPosizioniTrailMD methods then sort a category
 * and assign tied ranks from those totals, so the totals must be computed first. Society standings
 * add each athlete's society points for races flagged ClassificaMD, plus bonuses kept in
 * ElencoSocieta. ElencoSocieta, NoleggiExtra and FilesSymbols are created in InitEx, loaded in
 * ApriDatiGaraEx and written in SalvaDatiGaraEx.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Compare;
using Obterex.Engine.Helpers;
using Obterex.Engine.Attributes;
using Obterex.Engine.Enums;
using System.Xml;

namespace Obterex.Engine.Dati
{
  public class DatiMultiGara : DatiGara
  {
    public override bool IsMain
    {
      get { return true; }
    }

    [SaveXml]
    public DateTime DataGaraFine { get; set; }
    [SaveXml]
    public int GareScarto { get; set; }
    [SaveXml]
    public ClassificaMD DefaultClassifica { get; set; }

    /// <summary>
    /// Society key to society record, including its per-race bonus points in Abbuoni;
    /// CercaNuoveSocieta and RimuoviSocieta keep it in step with the athletes.
    /// </summary>
    public Dictionary<string, DatiSocietaMD> ElencoSocieta { get; private set; }

    /// <summary>
    /// Always four slots, created in InitEx.
    /// </summary>
    public DatiNoleggio[] NoleggiExtra { get; private set; }

    public Dictionary<int, string> FilesSymbols { get; private set; }


    public DatiMultiGara()
    {
    }

    /// <summary>
    /// An athlete is included when its Iscrizioni list contains the given race id.
    /// </summary>
    public List<DatiAtleta> GetAtletiIscritti(int idgara)
    {
      List<DatiAtleta> atleti = new List<DatiAtleta>();
      foreach (DatiAtleta atleta in Atleti.Values)
      {
        if (atleta.Iscrizioni.Contains(idgara))
        {
          atleti.Add(atleta);
        }
      }
      return atleti;
    }

    public List<DatiAtleta> GetPosizioniMD(DatiCategoria categoria)
    {
      return GetPosizioniMD(categoria, false, false);
    }

    public List<DatiAtleta> GetPosizioniMD(DatiCategoria categoria, bool classificaPunti)
    {
      return GetPosizioniMD(categoria, classificaPunti, false);
    }

    /// <summary>
    /// With resetPosizione set, each athlete in the category has Posizione cleared to 0 and
    /// overstatus set to "NC" before the standard ranking runs.
    /// </summary>
    public List<DatiAtleta> GetPosizioniMD(DatiCategoria categoria, bool classificaPunti, bool controllaSoloPunti, bool resetPosizione)
    {
      if (resetPosizione)
      {
        foreach (DatiAtleta atleta in GetAtletiCategoria(categoria))
        {
          atleta.Posizione = 0;
          atleta.MyData["overstatus"] = "NC";
        }
      }
      return GetPosizioniMD(categoria, classificaPunti, controllaSoloPunti);
    }

    public List<DatiAtleta> GetPosizioniMD(DatiCategoria categoria, bool classificaPunti, bool controllaSoloPunti)
    {
      // Every athlete of the category is reset before filtering, so athletes dropped by the
      // all-races filter are left at position 0 and "NC".
      List<DatiAtleta> atleti = GetAtletiCategoria(categoria);
      foreach (DatiAtleta atleta in atleti)
      {
        atleta.Posizione = 0;
        atleta.MyData["overstatus"] = "NC";
      }
      // When the option is set, only athletes entered in every race flagged ClassificaMD are
      // ranked.
      if (MyEngine.Instance.Opzioni.StampaIscrittiTutteLeGareMD)
      {
        atleti = this.RimuoviAtletiNonIscrittiTutteGare(atleti);
      }
      atleti.Sort(new OrdinaClassificaGenerale(classificaPunti, controllaSoloPunti));
      AssegnaPosizione(atleti, classificaPunti);
      return atleti;
    }

    /// <summary>
    /// Unlike the DatiCategoria overload, positions are not reset first, so athletes removed by the
    /// filter keep their earlier Posizione.
    /// </summary>
    public List<DatiAtleta> GetPosizioniMD(DatiCategoriaAccorpata categoria, bool classificaPunti, bool controllaSoloPunti)
    {
      List<DatiAtleta> atleti = GetAtletiCategoria(categoria);
      if (MyEngine.Instance.Opzioni.StampaIscrittiTutteLeGareMD)
      {
        atleti = this.RimuoviAtletiNonIscrittiTutteGare(atleti);
      }
      atleti.Sort(new OrdinaClassificaGenerale(classificaPunti, controllaSoloPunti));
      AssegnaPosizione(atleti, classificaPunti);
      return atleti;
    }

    /// <summary>
    /// Ranks by OrdinaClassificaGeneraleTrail and gives a shared place when GareValide and
    /// TempoAggregatoTrail are equal.
    /// </summary>
    public List<DatiAtleta> GetPosizioniTrailMD(DatiCategoria categoria)
    {
      List<DatiAtleta> atleti = GetAtletiCategoria(categoria);
      if (MyEngine.Instance.Opzioni.StampaIscrittiTutteLeGareMD)
      {
        atleti = this.RimuoviAtletiNonIscrittiTutteGare(atleti);
      }
      atleti.Sort(new OrdinaClassificaGeneraleTrail());
      AssegnaPosizioneTrail(atleti);
      return atleti;
    }

    /// <summary>
    /// Looks first for a case-insensitive membership-card match, then for a case-insensitive
    /// surname and name match. Both searches also need the exact same category. A card number that
    /// matches no one falls through to the name search, and null means no match.
    /// </summary>
    public DatiAtleta CercaAtletaMD(DatiAtleta atleta)
    {
      if (!string.IsNullOrEmpty(atleta.Tessera))
      {
        foreach (DatiAtleta item in this.Atleti.Values)
        {
          if ((string.Compare(atleta.Tessera, item.Tessera, true) == 0) && (atleta.Categoria == item.Categoria))
          {
            return item;
          }
        }
      }
      foreach (DatiAtleta item in this.Atleti.Values)
      {
        if ((string.Compare(atleta.Cognome, item.Cognome, true) == 0) && (string.Compare(atleta.Nome, item.Nome, true) == 0) && (atleta.Categoria == item.Categoria))
        {
          return item;
        }
      }
      return null;
    }

    /// <summary>
    /// Builds society standings from the athletes' per-race society points, counting only races
    /// flagged ClassificaMD.
    /// </summary>
    public List<DatiSocietaMD> GetClassificaGeneraleSocieta()
    {
      List<int> lIdGare = new List<int>();
      foreach (DatiGaraHeader gara in MyEngine.Instance.Progetto.Gare)
      {
        if (gara.ClassificaMD)
        {
          lIdGare.Add(gara.IdGara);
        }
      }
      Dictionary<string, DatiSocietaMD> dictSocieta = new Dictionary<string, DatiSocietaMD>();
      foreach (DatiAtleta atleta in Atleti.Values)
      {
        // Athletes are grouped under the key DatiSocieta.GetKey computes from the athlete.
        string key = DatiSocieta.GetKey(atleta);
        DatiSocietaMD soc = null;
        if (dictSocieta.ContainsKey(key))
        {
          soc = dictSocieta[key];
        }
        else
        {
          soc = new DatiSocietaMD();
          soc.Codice = atleta.CodiceSocieta;
          soc.Nazione = atleta.NazioneSocieta;
          soc.Nome = atleta.Societa;
          soc.Punti.Clear();
          // Each counted race starts at 0, so every society has an entry for every counted race
          // even with no points there.
          foreach (int id in lIdGare)
          {
            soc.Punti[id] = 0;
          }
          dictSocieta[key] = soc;
        }
        foreach (int id in lIdGare)
        {
          DatiPosizione posizione;
          if (atleta.Posizioni != null && atleta.Posizioni.TryGetValue(id, out posizione))
          {
            soc.Punti[id] += posizione.PuntiSocieta;
            soc.PuntiTotali += posizione.PuntiSocieta;
          }
        }
      }

      // A bonus is added only when societa.Key matches a society that has athletes, and only for
      // race ids that are counted.
      foreach (DatiSocietaMD societa in this.ElencoSocieta.Values)
      {
        DatiSocietaMD datisoc;
        if (dictSocieta.TryGetValue(societa.Key, out datisoc))
        {
          foreach (int id in societa.Abbuoni.Keys)
          {
            if (datisoc.Punti.ContainsKey(id))
            {
              datisoc.Punti[id] += societa.Abbuoni[id];
              datisoc.PuntiTotali += societa.Abbuoni[id];
            }
          }
        }
      }

      List<DatiSocietaMD> lDatiSocieta = new List<DatiSocietaMD>();
      lDatiSocieta.AddRange(dictSocieta.Values);
      lDatiSocieta.Sort(new OrdinaClassificaSocietaMD());
      int posit = 1;
      int cont = 1;
      DatiSocietaMD prec = null;
      // Ties are judged on PuntiTotali alone, and the next distinct total takes its running
      // position. For example, totals 50, 50, 40 rank 1, 1, 3.
      foreach (DatiSocietaMD soc in lDatiSocieta)
      {
        if (prec != null)
        {
          if (prec.PuntiTotali != soc.PuntiTotali)
          {
            posit = cont;
          }
        }
        cont++;
        soc.Posizione = posit;
        prec = soc;
      }
      return lDatiSocieta;
    }

    /// <summary>
    /// Adds a record for each society key found among the athletes and not yet listed; existing
    /// records and their bonuses stay as they are.
    /// </summary>
    public void CercaNuoveSocieta()
    {
      foreach (DatiAtleta atleta in Atleti.Values)
      {
        string key = DatiSocietaMD.GetKey(atleta);
        if (!this.ElencoSocieta.ContainsKey(key))
        {
          DatiSocietaMD soc = new DatiSocietaMD();
          soc.Codice = atleta.CodiceSocieta;
          soc.Nazione = atleta.NazioneSocieta;
          soc.Nome = atleta.Societa;
          this.ElencoSocieta[key] = soc;
        }
      }
    }

    /// <summary>
    /// Drops listed societies that no athlete belongs to any more.
    /// </summary>
    public void RimuoviSocieta()
    {
      List<string> lKeysTrovate = new List<string>();
      foreach (DatiAtleta atleta in Atleti.Values)
      {
        string key = DatiSocietaMD.GetKey(atleta);
        if (!lKeysTrovate.Contains(key))
        {
          lKeysTrovate.Add(key);
        }
      }
      // The keys are gathered first because a dictionary cannot be changed while its Keys are
      // being enumerated.
      List<string> lKeyDaCancellare = new List<string>();
      foreach (string key in this.ElencoSocieta.Keys)
      {
        if (!lKeysTrovate.Contains(key))
        {
          lKeyDaCancellare.Add(key);
        }
      }
      foreach (string key in lKeyDaCancellare)
      {
        this.ElencoSocieta.Remove(key);
      }
    }


    public void AddAtletaWithNewId(DatiAtleta atleta)
    {
      // Takes the current counter value and then advances it, so consecutive calls hand out
      // consecutive ids.
      atleta.MyId = ContAtleti++;
      AddAtleta(atleta);
    }

    /// <summary>
    /// Builds one dictionary per project race, in the same order as Progetto.Gare. Each counts only
    /// athletes entered in that race whose category is known.
    /// </summary>
    public void StatisticheCategorie(out List<Dictionary<string, StatCategoria>> listaCategorie)
    {
      listaCategorie = new List<Dictionary<string, StatCategoria>>();
      foreach (DatiGaraHeader gara in MyEngine.Instance.Progetto.Gare)
      {
        Dictionary<string, StatCategoria> dictStatCategorie = new Dictionary<string, StatCategoria>();
        #region Calcolo stat categorie atleti

        foreach (DatiAtleta atleta in Atleti.Values)
        {
          DatiCategoria cat = GetCategoria(atleta.Categoria);
          if (cat != null && atleta.Iscrizioni.Contains(gara.IdGara))
          {
            AggiornaStatistiche(dictStatCategorie, cat.Nome, atleta);
          }
        }

        #endregion
        // Every defined category gets an entry, so categories with no athletes still appear with
        // an empty StatCategoria.
        foreach (DatiCategoria cat in Categorie.Values)
        {
          if (!dictStatCategorie.ContainsKey(cat.Nome))
          {
            dictStatCategorie[cat.Nome] = new StatCategoria(cat.Nome);
          }
        }
        listaCategorie.Add(dictStatCategorie);
      }
    }

    /// <summary>
    /// Same as StatisticheCategorie but counts each athlete with a known category once, ignoring
    /// race entries.
    /// </summary>
    public Dictionary<string, StatCategoria> GetStatisticheCategorieMain()
    {
      Dictionary<string, StatCategoria> dictStatCategorie = new Dictionary<string, StatCategoria>();
      #region Calcolo stat categorie atleti

      foreach (DatiAtleta atleta in Atleti.Values)
      {
        DatiCategoria cat = GetCategoria(atleta.Categoria);
        if (cat != null)
        {
          AggiornaStatistiche(dictStatCategorie, cat.Nome, atleta);
        }
      }

      #endregion
      foreach (DatiCategoria cat in Categorie.Values)
      {
        if (!dictStatCategorie.ContainsKey(cat.Nome))
        {
          dictStatCategorie[cat.Nome] = new StatCategoria(cat.Nome);
        }
      }
      return dictStatCategorie;
    }

    /// <summary>
    /// Groups non-vacant athletes that the mode treats as the same person. The first athlete of
    /// each group goes in the returned list, and later matches are appended to its
    /// MyData["aggrega"] list. Athletes are compared only with these first athletes, and a mode not
    /// handled here leaves every athlete in a group of its own. For example, A, B with the same
    /// name as A, and C give [A, C], with A's list holding B.
    /// </summary>
    public List<DatiAtleta> AggregaAtleti(AggregaAtletiMode mode)
    {
      List<DatiAtleta> lAth = new List<DatiAtleta>();
      #region Clear data
      foreach (DatiAtleta atleta in Atleti.Values)
      {
        // Clears leftover groupings from an earlier call, since the lists are only ever appended
        // to.
        atleta.MyData["aggrega"] = null;
      }
      #endregion
      foreach (DatiAtleta atleta in Atleti.Values)
      {
        if (!atleta.Vacante)
        {
          bool trovato = false;
          foreach (DatiAtleta a in lAth)
          {
            if (atleta.MyId != a.MyId)
            {
              bool sameAth = false;
              switch (mode)
              {
                case AggregaAtletiMode.StessoNome:
                  {
                    sameAth = atleta.StessoAtleta(a);
                  } break;
                case AggregaAtletiMode.Pettorale:
                  {
                    sameAth = atleta.Pettorale == a.Pettorale;
                  } break;
              }
              if (sameAth)
              {
                if (a.MyData["aggrega"] == null)
                {
                  a.MyData["aggrega"] = new List<DatiAtleta>();
                }
                (a.MyData["aggrega"] as List<DatiAtleta>).Add(atleta);
                trovato = true;
                break;
              }
            }
          }
          if (!trovato)
          {
            lAth.Add(atleta);
          }
        }
      }

      return lAth;
    }

    /// <summary>
    /// Resets each athlete's totals, then counts every position GetPosizioniMD returns as a valid
    /// race. Only classified (CLA) positions add time, points and society points. Situazione is
    /// left at PAR here.
    /// </summary>
    internal void CalcolaTotaliAtletiMD(bool usaScarto, int risultatiValidi)
    {
      foreach (DatiAtleta atleta in Atleti.Values)
      {
        atleta.GareValide = 0;
        atleta.GareClassificato = 0;
        atleta.TempoTotale = new TimeSpan(0, 0, 0);
        atleta.Punti = 0;
        atleta.PuntiSocieta = 0;
        atleta.Situazione = TypeSituazione.PAR;
        foreach (DatiPosizione posizione in atleta.GetPosizioniMD(usaScarto, risultatiValidi))
        {
          atleta.GareValide++;
          if (posizione.Situazione == TypeSituazione.CLA)
          {
            atleta.GareClassificato++;
            atleta.TempoTotale += posizione.Tempo;
            atleta.Punti += posizione.Punti;
            atleta.PuntiSocieta += posizione.PuntiSocieta;
          }
        }
      }
    }

    internal void CalcolaTotaliAtletiTrailMD()
    {
      foreach (DatiAtleta atleta in Atleti.Values)
      {
        atleta.TempoAggregatoTrail = 0;
        atleta.PunteggioTrail = 0;
        // The trail race counts live in MyData as boxed ints, so they are cast back before each
        // increment.
        atleta.MyData["GareValideTrailMD"] = 0;
        atleta.MyData["GareClassificatoTrailMD"] = 0;
        foreach (DatiPosizione posizione in atleta.GetPosizioniTrailMD())
        {
          atleta.MyData["GareValideTrailMD"] = (int)atleta.MyData["GareValideTrailMD"] + 1;
          if (posizione.Situazione == TypeSituazione.CLA)
          {
            atleta.MyData["GareClassificatoTrailMD"] = (int)atleta.MyData["GareClassificatoTrailMD"] + 1;
            atleta.TempoAggregatoTrail += posizione.TempoTrail;
            atleta.PunteggioTrail += (int)posizione.Punti;
          }
        }
      }
    }

    protected override void InitEx()
    {
      // All four extra rental slots start disabled, so loading or saving finds every slot filled.
      NoleggiExtra = new DatiNoleggio[4];
      NoleggiExtra[0] = new DatiNoleggio { Abilita = false };
      NoleggiExtra[1] = new DatiNoleggio { Abilita = false };
      NoleggiExtra[2] = new DatiNoleggio { Abilita = false };
      NoleggiExtra[3] = new DatiNoleggio { Abilita = false };
      this.ElencoSocieta = new Dictionary<string, DatiSocietaMD>();
      FilesSymbols = new Dictionary<int, string>();
    }

    protected override void ApriDatiGaraEx(XmlNode node)
    {
      int idx = 0;
      // Nodes fill the slots in document order; slots with no matching node keep their InitEx
      // default.
      foreach (XmlNode nolnode in node.SelectNodes("nolextra/noleggio"))
      {
        NoleggiExtra[idx] = new DatiNoleggio(nolnode);
        idx++;
      }

      // Cleared before loading so that a file without an elencosoc element leaves no societies
      // from earlier data.
      this.ElencoSocieta.Clear();
      foreach (XmlNode socnode in node.SelectNodes("elencosoc/societa"))
      {
        DatiSocietaMD nsoc = new DatiSocietaMD(socnode);
        this.ElencoSocieta[nsoc.Key] = nsoc;
      }


      FilesSymbols = GetDictionaryIS(node, "fsyms");

    }

    protected override void SalvaDatiGaraEx(XmlWriter writer)
    {
      writer.WriteStartElement("nolextra");
      // All four slots are always written, while the society list and file symbols are written
      // only when they are not empty.
      foreach (DatiNoleggio noleggio in NoleggiExtra)
      {
        noleggio.ToXml(writer);
      }
      writer.WriteEndElement();

      if (this.ElencoSocieta.Count > 0)
      {
        writer.WriteStartElement("elencosoc");
        foreach (DatiSocietaMD soc in ElencoSocieta.Values)
        {
          soc.ToXml(writer);
        }
        writer.WriteEndElement();
      }

      if (this.FilesSymbols.Count > 0)
      {
        this.SalvaDictionaryIS(writer, this.FilesSymbols, "fsyms");
      }
    }

    #region Private methods

    /// <summary>
    /// Gives the same place to consecutive athletes that StessaPosizione treats as equal, and the
    /// next different athlete takes its running count. For example, times 1:00, 1:00, 1:05 with the
    /// same GareValide rank 1, 1, 3.
    /// </summary>
    private void AssegnaPosizione(List<DatiAtleta> atleti, bool classificaPunti)
    {
      int posit = 1;
      int cont = 1;
      DatiAtleta prec = null;
      foreach (DatiAtleta atleta in atleti)
      {
        if (!StessaPosizione(prec, atleta, classificaPunti))
        {
          posit = cont;
        }
        cont++;
        atleta.Posizione = posit;
        prec = atleta;
      }
    }

    /// <summary>
    /// Athletes share a place only if they have the same GareValide and the same Punti, or the same
    /// TempoTotale when ranking by time.
    /// </summary>
    private bool StessaPosizione(DatiAtleta prec, DatiAtleta atleta, bool classificaPunti)
    {
      if (prec == null) return false;
      if (atleta.GareValide != prec.GareValide) return false;
      if (classificaPunti)
      {
        if (prec.Punti != atleta.Punti) return false;
      }
      else
      {
        if (prec.TempoTotale != atleta.TempoTotale) return false;
      }
      return true;
    }

    /// <summary>
    /// Keeps an athlete only if its Iscrizioni contains every race flagged ClassificaMD; with no
    /// such race, every athlete is kept.
    /// </summary>
    private List<DatiAtleta> RimuoviAtletiNonIscrittiTutteGare(List<DatiAtleta> atleti)
    {
      List<DatiAtleta> nl = new List<DatiAtleta>();
      foreach (DatiAtleta atleta in atleti)
      {
        bool iscritto = true;
        foreach (DatiGaraHeader gara in MyEngine.Instance.Progetto.Gare)
        {
          if (gara.ClassificaMD)
          {
            if (!atleta.Iscrizioni.Contains(gara.IdGara))
            {
              iscritto = false;
            }
          }
        }
        if (iscritto)
        {
          nl.Add(atleta);
        }
      }
      return nl;
    }

    private void AssegnaPosizioneTrail(List<DatiAtleta> atleti)
    {
      int posit = 1;
      int cont = 1;
      DatiAtleta prec = null;
      foreach (DatiAtleta atleta in atleti)
      {
        if (!StessaPosizioneTrail(prec, atleta))
        {
          posit = cont;
        }
        cont++;
        atleta.Posizione = posit;
        prec = atleta;
      }
    }

    private bool StessaPosizioneTrail(DatiAtleta prec, DatiAtleta atleta)
    {
      if (prec == null) return false;
      if (atleta.GareValide != prec.GareValide) return false;
      if (prec.TempoAggregatoTrail != atleta.TempoAggregatoTrail) return false;
      return true;
    }
    #endregion
  }
}
