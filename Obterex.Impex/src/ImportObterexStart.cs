/*
 * Turns a text log of start-list changes into SLChange records and applies them to a race's
 * athletes. A bookmark per id, kept in DatiGara, holds the highest change Id processed. The
 * GetChanges overloads read the lines, can reset that bookmark to 0, and filter by it. Import
 * checks each change's old value against the athlete before writing the new one, reports applied
 * changes as Info and rejected ones as Warning, and stores the new bookmark last.
 */
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace Obterex.Impex
{
	public class ImportObterexStart : ImportBase
	{
		public static ImportObterexStart Instance = new ImportObterexStart();

		private ImportObterexStart()
		{
		}

		/// <summary>
		/// Resetting the bookmark to 0 before reading it lets every parsable line with Id 0 or
		/// above through the filter.
		/// </summary>
		public List<SLChange> GetChanges(string file, DatiGara gara, bool importAll, int id = 0)
		{
			if (importAll)
				gara.SetRowLiveObterexStartLastImported(id, 0);
			return GetChanges(file, gara.GetRowLiveObterexStartLastImported(id));
		}

		public List<SLChange> GetChanges(string file, int importFrom)
		{
			string[] lines = System.IO.File.ReadAllLines(file);
			return GetChanges(lines, importFrom);
		}

		public List<SLChange> GetChanges(string[] lines, DatiGara gara, bool importAll, int id = 0)
		{
			if (importAll)
				gara.SetRowLiveObterexStartLastImported(id, 0);
			return GetChanges(lines, gara.GetRowLiveObterexStartLastImported(id));
		}

		public List<SLChange> GetChanges(string[] lines, int importFrom)
		{
			List<SLChange> changes = new List<SLChange>();
			foreach (var line in lines)
			{
				try
				{
					SLChange c = new SLChange(line);
					// Lines that SLChange cannot parse are dropped silently by the empty catch.
					// Types ordered at or before SLChanges.Class pass whatever their Id; the rest
					// need Id >= importFrom, so with importFrom 120 a change with Id 119 is
					// dropped and one with Id 120 is kept.
					if (c.Id >= importFrom || c.Type <= SLChanges.Class)
					{
						changes.Add(c);
					}
				}
				catch
				{
				}
			}
			return changes;
		}

		public List<DatiErrore> Import(string file, DatiGara gara, bool importAll, int id = 0)
		{
			List<SLChange> changes = GetChanges(file, gara, importAll, id);
			return Import(changes, gara, id);
		}

		public List<DatiErrore> Import(List<SLChange> changes, DatiGara gara, int id = 0)
		{
			List<DatiErrore> errors = new List<DatiErrore>();

			int maxId = 0;
			foreach (SLChange item in changes)
			{
				maxId = Math.Max(maxId, item.Id);
				DatiAtleta ath;
				if (!gara.Atleti.TryGetValue(item.EntryId, out ath))
				{
					// For an unknown EntryId only types after Class produce a warning; the
					// always-kept types are skipped without a message.
					if (item.Type > SLChanges.Class)
					{
						var k1 = string.Format("{0}: {1}", MyEngine.Instance.LM.T("MODIFICA IGNORATA"), item.Descrizione(ath));
						errors.Add(new DatiErrore(TypeErrore.Warning, k1));
					}
				}
				else
				{
					bool err = true;
					switch (item.Type)
					{
						case SLChanges.ChipNumber:
							int oc, nc;
							// Example: OldValue 123, NewValue 456 and CalleRo 123 sets CalleRo to
							// 456; with CalleRo 999, or with non-numeric text, nothing changes and
							// err stays true.
							if (int.TryParse(item.OldValue, out oc) && int.TryParse(item.NewValue, out nc) && oc == ath.CalleRo)
							{
								ath.CalleRo = nc;
								err = false;
							}
							break;

						case SLChanges.ChipNumber2:
							int oc2, nc2;
							if (int.TryParse(item.OldValue, out oc2) && int.TryParse(item.NewValue, out nc2) && oc2 == ath.CalleRo2)
							{
								ath.CalleRo2 = nc2;
								err = false;
							}
							break;

						case SLChanges.StartStatus:
							TypeSituazione os = SLChange.ParseStatus(item.OldValue);
							TypeSituazione ns = SLChange.ParseStatus(item.NewValue);
							// A change whose new status is PAR (not started yet) is never applied.
							if (os == ath.Situazione && ns != TypeSituazione.PAR)
							{
								ath.Situazione = ns;
								err = false;
							}
							break;

						case SLChanges.Class:
							// Old and new categories are matched by full name, then by short name.
							// The athlete's own category is matched only by full name and must
							// equal the one found for OldValue.
							var oldCat = gara.GetCategoria(item.OldValue);
							if (oldCat == null)
								oldCat = gara.GetCategoriaFromNomeBreve(item.OldValue);

							var newCat = gara.GetCategoria(item.NewValue);
							if (newCat == null)
								newCat = gara.GetCategoriaFromNomeBreve(item.NewValue);

							var athCat = gara.GetCategoria(ath.Categoria);

							if (oldCat != null && newCat != null && athCat != null && oldCat == athCat)
							{
								ath.Categoria = newCat.Nome;
								err = false;
							}
							break;
						case SLChanges.StartTime:
							TimeSpan os1 = SLChange.ParseTime(item.OldValue);
							TimeSpan ns1 = SLChange.ParseTime(item.NewValue);
							if (os1 == ath.TempoPartenza)
							{
								ath.TempoPartenza = ns1;
								err = false;
							}
							break;
						// Event and Date change nothing, so err stays true and they are reported
						// as ignored.
						case SLChanges.Event:
							break;
						case SLChanges.Date:
							break;

					}

					if (err)
					{
						var k1 = string.Format("{0}: {1}", MyEngine.Instance.LM.T("MODIFICA IGNORATA"), item.Descrizione(ath));
						errors.Add(new DatiErrore(TypeErrore.Warning, k1));
					}
					else
						errors.Add(new DatiErrore(TypeErrore.Info, item.Descrizione(ath)));
				}
			}

			// The highest Id seen becomes the bookmark, ignored changes included; an empty list
			// stores 0.
			gara.SetRowLiveObterexStartLastImported(id, maxId);

			return errors;
		}
	}
}
