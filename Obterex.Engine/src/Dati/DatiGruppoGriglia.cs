/*
 * Holds one grid group's athletes, societies and per-route counts. It derives the largest route
 * count, the athletes of one category and the latest start time among its athletes.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Compare;

namespace Obterex.Engine.Dati
{
  public class DatiGruppoGriglia
  {
    public int Id { get; private set; }
    public List<DatiSocieta> Societa { get; private set; }
    public List<DatiAtleta> Atleti { get; private set; }
    /// <summary>
    /// Route name to athlete count; CalcolaMax reads the counts but nothing here fills them.
    /// </summary>
    internal Dictionary<string, int> PercorsiStats { get; private set; }
    /// <summary>
    /// Stays 0 until CalcolaMax runs and is not refreshed when PercorsiStats changes.
    /// </summary>
    public int MaxAtleti { get; private set; }

    public DatiGruppoGriglia(int id)
    {
      Id = id;
      Societa = new List<DatiSocieta>();
      PercorsiStats = new Dictionary<string, int>();
      Atleti = new List<DatiAtleta>();
    }

    public void CalcolaMax()
    {
      int max = 0;
      foreach (int current in PercorsiStats.Values)
      {
        // Starting from 0 makes an empty dictionary give MaxAtleti 0.
        max = Math.Max(current, max);
      }
      MaxAtleti = max;
    }

    public List<DatiAtleta> GetAtletiCategoria(DatiCategoria categoria)
    {
      List<DatiAtleta> lAtleti = new List<DatiAtleta>();
      foreach (DatiAtleta atleta in Atleti)
      {
        // Matches by exact, case-sensitive comparison of the category name string.
        if (atleta.Categoria == categoria.Nome) lAtleti.Add(atleta);
      }
      return lAtleti;
    }

    public TimeSpan MaxTime()
    {

      // Starting from zero means an empty group, or one with no positive start times, returns a
      // zero TimeSpan.
      TimeSpan time = new TimeSpan(0, 0, 0);
      foreach (DatiAtleta atleta in Atleti)
      {
        if (atleta.TempoPartenza > time) time = atleta.TempoPartenza;
      }
      return time;
    }
  }
}
