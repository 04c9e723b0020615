/*
 * Holds one athlete's registration in an editable form, with a flag for each race in the project's
 * race list. Position i in Iscrizioni stands for the i-th entry of
 * MyEngine.Instance.Progetto.Gare, capped at MAX_GARE. CaricaAtleta turns an athlete's race ids
 * into these flags, and GetIdGare turns them back into ids. The Iscrivi setter moves
 * StatoIscrizione between confirmed and pending states. Iscritto and Cancellato set a final state
 * directly without going through that logic.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
  public class DatiIscrizione
  {
    /// <summary>
    /// Fixed length of Iscrizioni; races past this position in the project list are never flagged
    /// or returned.
    /// </summary>
    public const int MAX_GARE = 20;

    /// <summary>
    /// Backing flag; Iscritto, Cancellato and CaricaAtleta write it directly so that
    /// StatoIscrizione is not changed by the setter.
    /// </summary>
    private bool _Iscrivi;
    public string Nome { get; set; }
    public string Cognome { get; set; }
    public string Tessera { get; set; }
    public int CalleRo { get; set; }
    public string Categoria { get; set; }
    public string Percorso { get; set; }
    public bool GSSIndividuale { get; set; }
    public bool Noleggio { get; set; }
    public bool Iscrivi
    {
      get { return _Iscrivi; }
      // Toggling a confirmed state marks it pending and toggling back restores it. Iscritto with
      // false becomes DaCancellare, and DaCancellare with true becomes Iscritto again. NonIscritto
      // and DaIscrivere pair the same way. Any other state only stores the flag.
      set
      {
        _Iscrivi = value;
        switch (StatoIscrizione)
        {
          default:
            return;
          case TypeStatoIscrizione.Iscritto:
            if (!_Iscrivi)
              StatoIscrizione = TypeStatoIscrizione.DaCancellare;
            return;
          case TypeStatoIscrizione.DaCancellare:
            if (_Iscrivi)
              StatoIscrizione = TypeStatoIscrizione.Iscritto;
            return;
          case TypeStatoIscrizione.DaIscrivere:
            if (!_Iscrivi)
              StatoIscrizione = TypeStatoIscrizione.NonIscritto;
            return;
          case TypeStatoIscrizione.NonIscritto:
            if (_Iscrivi)
              StatoIscrizione = TypeStatoIscrizione.DaIscrivere;
            break;
        }
      }
    }

    public TypeStatoIscrizione StatoIscrizione { get; set; }

    /// <summary>
    /// Must be allocated before any IscrizioniNN accessor or CaricaAtleta runs, since they index it
    /// directly.
    /// </summary>
    public bool[] Iscrizioni { get; set; }
    /// <summary>
    /// Each IscrizioniNN property reads and writes one fixed slot of Iscrizioni, 00 through 19,
    /// matching MAX_GARE.
    /// </summary>
    public bool Iscrizioni00
    {
      get { return Iscrizioni[0]; }
      set { Iscrizioni[0] = value; }
    }
    public bool Iscrizioni01
    {
      get { return Iscrizioni[1]; }
      set { Iscrizioni[1] = value; }
    }
    public bool Iscrizioni02
    {
      get { return Iscrizioni[2]; }
      set { Iscrizioni[2] = value; }
    }
    public bool Iscrizioni03
    {
      get { return Iscrizioni[3]; }
      set { Iscrizioni[3] = value; }
    }
    public bool Iscrizioni04
    {
      get { return Iscrizioni[4]; }
      set { Iscrizioni[4] = value; }
    }
    public bool Iscrizioni05
    {
      get { return Iscrizioni[5]; }
      set { Iscrizioni[5] = value; }
    }
    public bool Iscrizioni06
    {
      get { return Iscrizioni[6]; }
      set { Iscrizioni[6] = value; }
    }
    public bool Iscrizioni07
    {
      get { return Iscrizioni[7]; }
      set { Iscrizioni[7] = value; }
    }
    public bool Iscrizioni08
    {
      get { return Iscrizioni[8]; }
      set { Iscrizioni[8] = value; }
    }
    public bool Iscrizioni09
    {
      get { return Iscrizioni[9]; }
      set { Iscrizioni[9] = value; }
    }
    public bool Iscrizioni10
    {
      get { return Iscrizioni[10]; }
      set { Iscrizioni[10] = value; }
    }
    public bool Iscrizioni11
    {
      get { return Iscrizioni[11]; }
      set { Iscrizioni[11] = value; }
    }
    public bool Iscrizioni12
    {
      get { return Iscrizioni[12]; }
      set { Iscrizioni[12] = value; }
    }
    public bool Iscrizioni13
    {
      get { return Iscrizioni[13]; }
      set { Iscrizioni[13] = value; }
    }
    public bool Iscrizioni14
    {
      get { return Iscrizioni[14]; }
      set { Iscrizioni[14] = value; }
    }
    public bool Iscrizioni15
    {
      get { return Iscrizioni[15]; }
      set { Iscrizioni[15] = value; }
    }
    public bool Iscrizioni16
    {
      get { return Iscrizioni[16]; }
      set { Iscrizioni[16] = value; }
    }
    public bool Iscrizioni17
    {
      get { return Iscrizioni[17]; }
      set { Iscrizioni[17] = value; }
    }
    public bool Iscrizioni18
    {
      get { return Iscrizioni[18]; }
      set { Iscrizioni[18] = value; }
    }
    public bool Iscrizioni19
    {
      get { return Iscrizioni[19]; }
      set { Iscrizioni[19] = value; }
    }

    public DatiIscrizione(ElencoAtleta atleta)
    {
      Nome = atleta.Nome;
      Cognome = atleta.Cognome;
      CalleRo = atleta.CalleRo;
      Tessera = atleta.Tessera;
      // A CalleRo of 0 is taken to mean the athlete needs a rental.
      Noleggio = atleta.CalleRo == 0;
      // Starts as NonIscritto with _Iscrivi false, so setting Iscrivi to true moves it to
      // DaIscrivere.
      StatoIscrizione = TypeStatoIscrizione.NonIscritto;
      Iscrizioni = new bool[MAX_GARE];
      // A new entry starts flagged for every race slot.
      for (int i = 0; i < MAX_GARE; i++)
        Iscrizioni[i] = true;
    }

    public DatiIscrizione(DatiAtleta atleta)
    {
      // The array is allocated here because CaricaAtleta only fills it and never creates it.
      Iscrizioni = new bool[MAX_GARE];
      CaricaAtleta(atleta);
    }

    /// <summary>
    /// Marks the entry as an existing, confirmed registration and copies the athlete's fields. It
    /// then sets each race slot from whether the athlete's Iscrizioni contains that race's IdGara.
    /// </summary>
    public void CaricaAtleta(DatiAtleta atleta)
    {
      Nome = atleta.Nome;
      Cognome = atleta.Cognome;
      Tessera = atleta.Tessera;
      CalleRo = atleta.CalleRo;
      Noleggio = atleta.Noleggi[0];
      GSSIndividuale = atleta.GSSIndividuale;
      Percorso = atleta.Percorso;
      Categoria = atleta.Categoria;
      _Iscrivi = true;
      StatoIscrizione = TypeStatoIscrizione.Iscritto;
      // With no race list, every slot is cleared.
      if (atleta.Iscrizioni == null)
      {
        for (int i = 0; i < MAX_GARE; i++)
          Iscrizioni[i] = false;
        return;
      }
      // Slots at or beyond the project's race count are not touched here, so they keep whatever
      // value they already held.
      int idx = 0;
      foreach (DatiGaraHeader gara in MyEngine.Instance.Progetto.Gare)
      {
        Iscrizioni[idx] = atleta.Iscrizioni.Contains(gara.IdGara);
        idx++;
        if (idx >= MAX_GARE)
        {
          break;
        }
      }
    }

    public void Iscritto()
    {
      StatoIscrizione = TypeStatoIscrizione.Iscritto;
      _Iscrivi = true;
    }

    public void Cancellato()
    {
      StatoIscrizione = TypeStatoIscrizione.NonIscritto;
      _Iscrivi = false;
    }

    public string GetNome()
    {
      // Surname first, for example Cognome "Rossi" and Nome "Anna" give "Rossi Anna".
      return string.Format("{0} {1}", Cognome, Nome);
    }

    /// <summary>
    /// Walks the project race list by position and collects IdGara where the flag is set. For
    /// example, flags true, false, true against race ids 7, 9, 12 give the list 7, 12.
    /// </summary>
    public List<int> GetIdGare()
    {
      List<int> idgare = new List<int>();
      for (int i = 0; i < MyEngine.Instance.Progetto.Gare.Count; i++)
      {
        if (i >= MAX_GARE) break;
        if (Iscrizioni[i])
        {
          DatiGaraHeader gara = MyEngine.Instance.Progetto.Gare[i];
          idgare.Add(gara.IdGara);
        }
      }
      return idgare;
    }
  }
}
