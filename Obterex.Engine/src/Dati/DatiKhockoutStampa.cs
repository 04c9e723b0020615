/*
 * Builds one overall ranking for a knockout event from the separate results of its final,
 * semifinal heats, quarterfinal heats and, optionally, qualification heats. GetClassifica first
 * records each athlete's position in every phase in a dictionary keyed by DatiPosizioneKO.GetKey.
 * It then lists the finalists in their own order and appends pooled groups from the earlier
 * phases. Each group is sorted by OrdinaPosizioneKO over that dictionary and numbered by
 * GetClassificaParziale. The running place counter pos is passed by reference, so each group
 * continues from where the previous one ended. Every phase must be recorded before any group is
 * ranked, because the sort reads all of them.
 */
using System;
using System.Collections.Generic;
using Obterex.Engine.Compare;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati;

public class DatiKhockoutStampa
{
	/// <summary>
	/// Phase tag that picks which DatiPosizioneKO field AggiornaPosizioni writes.
	/// </summary>
	private enum Fase
	{
		Q,
		QF,
		SF,
		F
	}

	public DatiGara GaraQualificazione { get; set; }

	public DatiGara GaraQuarti { get; set; }

	public DatiGara GaraSemifinali { get; set; }

	public DatiGara GaraFinali { get; set; }

	/// <summary>
	/// When true, qualification is read from CatQ1 to CatQ3 as three heats; otherwise only CatQ1 is
	/// used.
	/// </summary>
	public bool Qualificazione3Batterie { get; set; }

	public DatiCategoria CatQ1 { get; set; }

	public DatiCategoria CatQ2 { get; set; }

	public DatiCategoria CatQ3 { get; set; }

	/// <summary>
	/// When true, the quarterfinal results are neither recorded nor listed.
	/// </summary>
	public bool NoQuarti { get; set; }

	public DatiCategoria CatQF1 { get; set; }

	public DatiCategoria CatQF2 { get; set; }

	public DatiCategoria CatQF3 { get; set; }

	public DatiCategoria CatQF4 { get; set; }

	public DatiCategoria CatQF5 { get; set; }

	public DatiCategoria CatQF6 { get; set; }

	public DatiCategoria CatSF1 { get; set; }

	public DatiCategoria CatSF2 { get; set; }

	public DatiCategoria CatSF3 { get; set; }

	public DatiCategoria CatFinale { get; set; }

	/// <summary>
	/// When false, GetClassifica returns after the quarterfinals, without recording qualification
	/// positions.
	/// </summary>
	public bool StampaCompletaConQualificazioni { get; set; }

	/// <summary>
	/// Used when ranking the semifinal and quarterfinal groups; the qualification-heat group always
	/// passes true instead.
	/// </summary>
	public bool ControllaPosizioneQualificazione { get; set; }

	public TypeKnockoutExportTime ExportTimeModeXml { get; set; }

	public DatiKhockoutStampa()
	{
	}

	public List<DatiAtleta> GetClassifica()
	{
		List<DatiAtleta> list = new List<DatiAtleta>();
		Dictionary<string, DatiPosizioneKO> posizioni = new Dictionary<string, DatiPosizioneKO>();
		List<DatiAtleta> claFinale = GetPosizioni(GaraFinali, CatFinale);
		AggiornaPosizioni(posizioni, claFinale, Fase.F);
		List<DatiAtleta> claSF1 = GetPosizioni(GaraSemifinali, CatSF1);
		List<DatiAtleta> claSF2 = GetPosizioni(GaraSemifinali, CatSF2);
		List<DatiAtleta> claSF3 = GetPosizioni(GaraSemifinali, CatSF3);
		// max is the size of the largest heat, and non-classified athletes in these heats get it
		// as their position. Example: heats of 6, 5 and 6 give max 6.
		int max = Math.Max(claSF1.Count, claSF2.Count);
		max = Math.Max(max, claSF3.Count);
		AggiornaPosizioni(posizioni, claSF1, Fase.SF, max);
		AggiornaPosizioni(posizioni, claSF2, Fase.SF, max);
		AggiornaPosizioni(posizioni, claSF3, Fase.SF, max);
		List<DatiAtleta> claQF1 = null;
		List<DatiAtleta> claQF2 = null;
		List<DatiAtleta> claQF3 = null;
		List<DatiAtleta> claQF4 = null;
		List<DatiAtleta> claQF5 = null;
		List<DatiAtleta> claQF6 = null;
		List<DatiAtleta> claQ1 = null;
		List<DatiAtleta> claQ2 = null;
		List<DatiAtleta> claQ3 = null;
		List<DatiAtleta> claQ = null;
		if (!NoQuarti)
		{
			claQF1 = GetPosizioni(GaraQuarti, CatQF1);
			claQF2 = GetPosizioni(GaraQuarti, CatQF2);
			claQF3 = GetPosizioni(GaraQuarti, CatQF3);
			claQF4 = GetPosizioni(GaraQuarti, CatQF4);
			claQF5 = GetPosizioni(GaraQuarti, CatQF5);
			claQF6 = GetPosizioni(GaraQuarti, CatQF6);
			max = Math.Max(claQF1.Count, claQF2.Count);
			max = Math.Max(max, claQF3.Count);
			max = Math.Max(max, claQF4.Count);
			max = Math.Max(max, claQF5.Count);
			max = Math.Max(max, claQF5.Count);
			max = Math.Max(max, claQF6.Count);
			AggiornaPosizioni(posizioni, claQF1, Fase.QF, max);
			AggiornaPosizioni(posizioni, claQF2, Fase.QF, max);
			AggiornaPosizioni(posizioni, claQF3, Fase.QF, max);
			AggiornaPosizioni(posizioni, claQF4, Fase.QF, max);
			AggiornaPosizioni(posizioni, claQF5, Fase.QF, max);
			AggiornaPosizioni(posizioni, claQF6, Fase.QF, max);
		}
		if (StampaCompletaConQualificazioni)
		{
			if (Qualificazione3Batterie)
			{
				claQ1 = GaraQualificazione.GetPosizioni(CatQ1, false);
				claQ2 = GaraQualificazione.GetPosizioni(CatQ2, false);
				claQ3 = GaraQualificazione.GetPosizioni(CatQ3, false);
				max = Math.Max(claQ1.Count, Math.Max(claQ2.Count, claQ3.Count));
				AggiornaPosizioni(posizioni, claQ1, Fase.Q, max);
				AggiornaPosizioni(posizioni, claQ2, Fase.Q, max);
				AggiornaPosizioni(posizioni, claQ3, Fase.Q, max);
			}
			else
			{
				claQ = GaraQualificazione.GetPosizioni(CatQ1, false);
				AggiornaPosizioni(posizioni, claQ, Fase.Q);
			}
		}
		// Finalists keep their final place and total time as their knockout values.
		foreach (DatiAtleta item in claFinale)
		{
			item.PosizioneKO = item.Posizione;
			item.TempoKO = item.TempoTotale;
			list.Add(item);
		}
		int pos = claFinale.Count + 1;
		// Takes places 3 through max of each semifinal heat. max holds the last value computed
		// above, which may come from the quarterfinal or qualification heats; any place beyond a
		// heat's size is skipped.
		AggiungiPosizioniSF(list, posizioni, claSF1, claSF2, claSF3, 3, max, ref pos);
		if (!NoQuarti)
		{
			// Takes places 4 through max of each quarterfinal heat.
			AggiungiPosizioniQF(list, posizioni, claQF1, claQF2, claQF3, claQF4, claQF5, claQF6, 4, max, ref pos);
		}
		if (!StampaCompletaConQualificazioni)
		{
			return list;
		}
		if (Qualificazione3Batterie)
		{
			pos = list.Count + 1;
			// Indexes are zero-based, so this starts from 13th place, or 7th without
			// quarterfinals; athletes already listed are skipped.
			int start = (NoQuarti ? 6 : 12);
			AggiungiPosizioniQ(list, posizioni, claQ1, claQ2, claQ3, start, ref pos);
		}
		else
		{
			// Scanning starts at index list.Count. Athletes already listed (by reference) are
			// skipped, and an athlete whose Posizione equals the previous added one shares that
			// place.
			pos = list.Count;
			int posizionePrecedente = -1;
			int pariMerito = 0;
			for (int i = pos; i < claQ.Count; i++)
			{
				DatiAtleta datiAtleta = claQ[i];
				if (!list.Contains(datiAtleta))
				{
					if (posizionePrecedente == datiAtleta.Posizione)
					{
						pariMerito++;
					}
					else
					{
						pariMerito = 0;
					}
					// Example: indexes 20 and 21 both with Posizione 21 get 21, then 22 - 1 = 21.
					datiAtleta.PosizioneKO = i + 1 - pariMerito;
					list.Add(datiAtleta);
					posizionePrecedente = datiAtleta.Posizione;
				}
			}
		}
		return list;
	}

	private List<DatiAtleta> GetClassificaParziale(List<DatiAtleta> list, Dictionary<string, DatiPosizioneKO> posizioni, int pos)
	{
		return GetClassificaParziale(list, posizioni, pos, ControllaPosizioneQualificazione);
	}

	/// <summary>
	/// Sorts the group and numbers it from pos, giving tied neighbours the same place and jumping
	/// ahead by the size of the tie. Example: with pos 5 and the first two tied, the places are 5,
	/// 5 and 7. The caller advances its own pos by the group size.
	/// </summary>
	private List<DatiAtleta> GetClassificaParziale(List<DatiAtleta> list, Dictionary<string, DatiPosizioneKO> posizioni, int pos, bool controllaPosizioneQualificazione)
	{
		list.Sort(new OrdinaPosizioneKO(posizioni, controllaPosizioneQualificazione));
		int num = 1;
		for (int i = 0; i < list.Count; i++)
		{
			list[i].PosizioneKO = pos;
			if (i + 1 >= list.Count)
			{
				break;
			}
			if (DatiPosizioneKO.Compare(list[i], list[i + 1], posizioni, controllaPosizioneQualificazione) == 0)
			{
				num++;
				continue;
			}
			pos += num;
			num = 1;
		}
		return list;
	}

	/// <summary>
	/// Pools places posizioneAtletaDa to posizioneAtletaA (1-based) from each heat, ranks the pool
	/// and advances pos by its size.
	/// </summary>
	private void AggiungiPosizioniSF(List<DatiAtleta> list, Dictionary<string, DatiPosizioneKO> posizioni, List<DatiAtleta> claSF1, List<DatiAtleta> claSF2, List<DatiAtleta> claSF3, int posizioneAtletaDa, int posizioneAtletaA, ref int pos)
	{
		List<DatiAtleta> gruppo = new List<DatiAtleta>();
		for (int num = posizioneAtletaDa; num <= posizioneAtletaA; num++)
		{
			if (num <= claSF1.Count)
			{
				gruppo.Add(claSF1[num - 1]);
			}
			if (num <= claSF2.Count)
			{
				gruppo.Add(claSF2[num - 1]);
			}
			if (num <= claSF3.Count)
			{
				gruppo.Add(claSF3[num - 1]);
			}
		}
		List<DatiAtleta> claSF = GetClassificaParziale(gruppo, posizioni, pos);
		list.AddRange(claSF);
		pos += claSF.Count;
	}

	private void AggiungiPosizioniQF(List<DatiAtleta> list, Dictionary<string, DatiPosizioneKO> posizioni, List<DatiAtleta> claQF1, List<DatiAtleta> claQF2, List<DatiAtleta> claQF3, List<DatiAtleta> claQF4, List<DatiAtleta> claQF5, List<DatiAtleta> claQF6, int posizioneAtletaDa, int posizioneAtletaA, ref int pos)
	{
		List<DatiAtleta> gruppo = new List<DatiAtleta>();
		for (int num = posizioneAtletaDa; num <= posizioneAtletaA; num++)
		{
			if (num <= claQF1.Count)
			{
				gruppo.Add(claQF1[num - 1]);
			}
			if (num <= claQF2.Count)
			{
				gruppo.Add(claQF2[num - 1]);
			}
			if (num <= claQF3.Count)
			{
				gruppo.Add(claQF3[num - 1]);
			}
			if (num <= claQF4.Count)
			{
				gruppo.Add(claQF4[num - 1]);
			}
			if (num <= claQF5.Count)
			{
				gruppo.Add(claQF5[num - 1]);
			}
			if (num <= claQF6.Count)
			{
				gruppo.Add(claQF6[num - 1]);
			}
		}
		List<DatiAtleta> claQF = GetClassificaParziale(gruppo, posizioni, pos);
		list.AddRange(claQF);
		pos += claQF.Count;
	}

	/// <summary>
	/// Gives the athlete at zero-based index posizioneAtleta the knockout place pos; past the end
	/// of the list it does nothing.
	/// </summary>
	private void AggiungiPosizioniQOld(List<DatiAtleta> list, List<DatiAtleta> claQ, int posizioneAtleta, int pos)
	{
		if (posizioneAtleta < claQ.Count)
		{
			DatiAtleta datiAtleta = claQ[posizioneAtleta];
			datiAtleta.PosizioneKO = pos;
			list.Add(datiAtleta);
		}
	}

	private void AggiungiPosizioniQ(List<DatiAtleta> list, Dictionary<string, DatiPosizioneKO> posizioni, List<DatiAtleta> claQ1, List<DatiAtleta> claQ2, List<DatiAtleta> claQ3, int start, ref int pos)
	{
		List<DatiAtleta> gruppo = new List<DatiAtleta>();
		// Unlike the semifinal and quarterfinal helpers, indexes here are zero-based and run to
		// the end of the largest heat.
		int num = Math.Max(claQ1.Count, Math.Max(claQ2.Count, claQ3.Count));
		for (int i = start; i < num; i++)
		{
			if (i < claQ1.Count && !AlreadyExist(list, claQ1[i]))
			{
				gruppo.Add(claQ1[i]);
			}
			if (i < claQ2.Count && !AlreadyExist(list, claQ2[i]))
			{
				gruppo.Add(claQ2[i]);
			}
			if (i < claQ3.Count && !AlreadyExist(list, claQ3[i]))
			{
				gruppo.Add(claQ3[i]);
			}
		}
		List<DatiAtleta> claQ = GetClassificaParziale(gruppo, posizioni, pos, controllaPosizioneQualificazione: true);
		list.AddRange(claQ);
		pos += claQ.Count;
	}

	/// <summary>
	/// Records each athlete's position for the phase under their key, creating the entry on first
	/// sight. Athletes not in CLA status have Posizione overwritten with max on the athlete object
	/// itself. A max of 0 means the size of this list.
	/// </summary>
	private void AggiornaPosizioni(Dictionary<string, DatiPosizioneKO> posizioni, List<DatiAtleta> classifica, Fase fase, int max = 0)
	{
		if (max == 0)
		{
			max = classifica.Count;
		}
		foreach (DatiAtleta item in classifica)
		{
			string key = DatiPosizioneKO.GetKey(item);
			DatiPosizioneKO value;
			if (!posizioni.TryGetValue(key, out value))
			{
				value = new DatiPosizioneKO();
				posizioni[key] = value;
			}
			if (item.Situazione != TypeSituazione.CLA)
			{
				item.Posizione = max;
			}
			switch (fase)
			{
			case Fase.F:
				value.PosizioneF = item.Posizione;
				break;
			case Fase.Q:
				value.PosizioneQ = item.Posizione;
				break;
			case Fase.QF:
				value.PosizioneQF = item.Posizione;
				break;
			case Fase.SF:
				value.PosizioneSF = item.Posizione;
				break;
			}
		}
	}

	private List<DatiAtleta> GetPosizioni(DatiGara gara, DatiCategoria categoria)
	{
		// Athletes not started, lost or still racing are left out, so they do not enter the
		// knockout standings.
		return gara.GetPosizioni(gara.GetAtletiCategoria(sj: true, categoria, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.GAR), categoria, false);
	}

	/// <summary>
	/// Matches by key rather than by reference, so the same athlete taken from another result list
	/// counts as present.
	/// </summary>
	private bool AlreadyExist(List<DatiAtleta> list, DatiAtleta at)
	{
		string key = DatiPosizioneKO.GetKey(at);
		foreach (DatiAtleta item in list)
		{
			string key2 = DatiPosizioneKO.GetKey(item);
			if (key == key2)
			{
				return true;
			}
		}
		return false;
	}
}
