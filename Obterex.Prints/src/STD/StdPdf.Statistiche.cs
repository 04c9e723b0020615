/*
 * Builds PDF statistics reports for a race: situation counts per category, category and route
 * tables laid out in columns, relay counts per category, a side-by-side comparison of several
 * races, athlete counts per nation, and routes grouped by their first control point. Each public
 * report starts a document with InizializzaPdf and opens pages with CreatePage. It moves a
 * vertical cursor y from START_Y_AREA_PRINT down to STOP_Y_AREA, then numbers the pages with
 * PrintPagesNo(Gfxs) and saves to the given path. The column-based category and route reports pass
 * the page flag, the horizontal offset, the graphics and the cursor by ref between helpers, so a
 * column or page break made in one helper carries into the next. Any exception makes a report
 * return false, and the file is then not saved.
 */
#define TUTTI_X_PAGINA
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Obterex.Engine.Dati;
using Evnovo.Langs;
using Obterex.Engine.Enums;
using Obterex.Engine.Helpers;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace Obterex.Prints.STD
{
	public partial class StdPdf
	{
		/// <summary>
		/// Draws one row per category with athlete, free-place and per-situation counts, then a
		/// total row computed over all athletes; returns false on any exception.
		/// </summary>
		public bool StampaStatistiche(string strPercorsoFilePdf)
		{
			try
			{
				DateTime date = DateTime.Now;
				PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Statistiche");
				XGraphics gfx = null;
				PdfPage page = null;
				// y starts at the bottom limit and newPage is true, so the first category always
				// opens the first page and draws the column headers.
				double y = STOP_Y_AREA;
				bool newPage = true;
				Cursor.Current = Cursors.WaitCursor;
				foreach (DatiCategoria dati in Gara.Categorie.Values)
				{
					if (newPage)
					{
						CreatePage(document, "STATISTICHE", date, out page, out gfx);
                        
						y = START_Y_AREA_PRINT;
						newPage = false;
						gfx.DrawString(LMP.T("Categoria"), FontHeader10B, XBrushes.Black, 2, y);
						gfx.DrawString(LMP.T("Atleti"), FontHeader10B, XBrushes.Black, 4.9, y);
						gfx.DrawString(LMP.T("Liberi"), FontHeader10B, XBrushes.Black, 6.3, y);
						DrawTextRight(gfx, FontHeader10B, 8.1, y, LMP.T("IP"));
						DrawTextRight(gfx, FontHeader10B, 9.2, y, LMP.T("CL"));
						DrawTextRight(gfx, FontHeader10B, 10.3, y, LMP.T("FT"));
						DrawTextRight(gfx, FontHeader10B, 11.4, y, LMP.T("PE"));
						DrawTextRight(gfx, FontHeader10B, 12.5, y, LMP.T("PM"));
						DrawTextRight(gfx, FontHeader10B, 13.6, y, LMP.T("RI"));
						DrawTextRight(gfx, FontHeader10B, 14.7, y, LMP.T("SQ"));
						DrawTextRight(gfx, FontHeader10B, 15.8, y, LMP.T("DI"));
						DrawTextRight(gfx, FontHeader10B, 16.9, y, LMP.T("GA"));
						DrawTextRight(gfx, FontHeader10B, 18, y, LMP.T("NP"));
						y += ROW_HEIGHT;
					}
					// The row is drawn before the break check, so a page that is found full is
					// replaced only when another category still has to be printed.
					StampaStatisticheCat(gfx, dati, y);
					y += ROW_HEIGHT;
					if (y >= STOP_Y_AREA)
					{
						newPage = true;
					}
				}
				// The total row sits one blank row below the last category, on the page that is
				// open.
				y += ROW_HEIGHT;
				// Passing null makes StampaStatisticheCat label the row TOTALE and makes
				// GetStatistiche count every athlete in the race.
				StampaStatisticheCat(gfx, null, y);
				PrintPagesNo(Gfxs);
				document.Save(strPercorsoFilePdf);
			}
			catch
			{
				// Any failure, including a missing situation key or a save error, is reported only
				// through the false result.
				return false;
			}
			finally
			{
				// Runs on success and on failure, so the wait cursor set above never stays on
				// screen.
				Cursor.Current = Cursors.Default;
			}
			return true;
		}

		/// <summary>
		/// Prints category statistics and then relay statistics in narrow columns, several to a
		/// page; the two tables share one offset and page state through the ref parameters.
		/// </summary>
		public bool StampaStatistichePercorsi(string strPercorsoFilePdf)
		{
			try
			{
				DateTime date = DateTime.Now;
				PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Statistiche");
				XGraphics gfx = null;
				PdfPage page = null;
				double y = STOP_Y_AREA;
				bool newPage = true;
				int offset = 0;
				Cursor.Current = Cursors.WaitCursor;

				
				// standard holds the individual categories and staffette the relay entries, each
				// as a StatCategoria with athlete and free-place totals.
				Dictionary<string, StatCategoria> standard, staffette;
				Gara.StatisticheCategorie(out standard, out staffette);

				// With several routes each category is printed with its per-route rows below it;
				// otherwise categories are listed flat.
				if (Gara.MultiPercorso)
				{
					StampaStatisticheCategoriaStaffetta(document, ref newPage, standard, date, ref offset, ref gfx, ref page, ref y);
				}
				else
				{
					StampaStatistichePercorsiCore(document, false, ref newPage, standard, date, ref offset, ref gfx, ref page, ref y);
				}
				// If the first table left a page open, the relay table starts in the next column
				// instead of below it, so the two tables stay separate.
				if (newPage == false)
				{
					offset += 6;
					// Columns are 6 units wide; offsets 0, 6, 12 and 18 stay below 20.4, while 24
					// does not, so a page holds four columns before the next one is opened.
					if (offset >= 17 * 1.2)
					{
						offset = 0;
						gfx = null;
						newPage = true;
					}
				}
				// stampaPercorsi true changes the first header from Categoria to Percorso for the
				// relay table.
				StampaStatistichePercorsiCore(document, true, ref newPage, staffette, date, ref offset, ref gfx, ref page, ref y);


				PrintPagesNo(Gfxs);
				document.Save(strPercorsoFilePdf);
			}
			catch(Exception e2)
			{
				return false;
			}
			finally
			{
				Cursor.Current = Cursors.Default;
			}
			return true;
		}


		/// <summary>
		/// Lists how many relays each category has, followed by the grand total.
		/// </summary>
		public bool StampaStatisticheStaffette(string strPercorsoFilePdf)
		{
			try
			{
				DateTime date = DateTime.Now;
				PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Statistiche Staffette");
				XGraphics gfx = null;
				PdfPage page = null;
				double y = STOP_Y_AREA;
				bool newPage = true;
				Cursor.Current = Cursors.WaitCursor;
				int tot = 0;
				foreach (DatiCategoria cat in Gara.Categorie.Values)
				{
					if (newPage)
					{
						CreatePage(document, "STATISTICHE", date, out page, out gfx);

						y = START_Y_AREA_PRINT;
						newPage = false;
						gfx.DrawString(LMP.T("Categoria"), FontHeader12B, XBrushes.Black, 2, y);
						gfx.DrawString(LMP.T("Staffette"), FontHeader12B, XBrushes.Black, 6, y);
						y += ROW_HEIGHT;
					}

					// The relays are counted by enumerating GetStaffetteCategoria, because only
					// the count is needed for the row.
					int statStaffette = 0;
					foreach (DatiStaffetta stf in Gara.GetStaffetteCategoria(cat))
					{
						statStaffette++;
					}
					tot += statStaffette;
					gfx.DrawString(cat.Nome, FontHeader12B, XBrushes.Black, 2, y);
					gfx.DrawString(statStaffette.ToString(), FontHeader12B, XBrushes.Black, 6, y);
					y += ROW_HEIGHT;

					// As in StampaStatistiche, the next page is opened at the start of the next
					// category, so a full page with no rows left opens nothing.
					if (y >= STOP_Y_AREA)
					{
						newPage = true;
					}
				}
				// tot sums the per-category counts, so the Totale row matches the column above it.
				y += ROW_HEIGHT;
				gfx.DrawString(LMP.T("Totale"), FontHeader12B, XBrushes.Black, 2, y);
				gfx.DrawString(tot.ToString(), FontHeader12B, XBrushes.Black, 6, y);

				PrintPagesNo(Gfxs);
				document.Save(strPercorsoFilePdf);
			}
			catch
			{
				return false;
			}
			finally
			{
				Cursor.Current = Cursors.Default;
			}
			return true;
		}

		/// <summary>
		/// Compares categories across all races of the project: one Atleti and Liberi column pair
		/// per race, plus a pair for the combined totals taken from GetStatisticheCategorieMain.
		/// </summary>
		public bool StampaStatisticheCategorieMD(string strPercorsoFilePdf)
		{
			try
			{
				DateTime date = DateTime.Now;
				PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Statistiche");
				XGraphics gfx = null;
				PdfPage page = null;
				double y = STOP_Y_AREA;
				bool newPage = true;
				// standard has one dictionary per race and is indexed by the race position i, so
				// it must hold at least Gare.Count entries.
				List<Dictionary<string, StatCategoria>> standard;
				GaraMain.StatisticheCategorie(out standard);
				Dictionary<string, StatCategoria> dictFinale = GaraMain.GetStatisticheCategorieMain();

				// One accumulator per race, in the same order as standard, to build the bottom
				// totals row.
				List<StatCategoria> totPercorso = new List<StatCategoria>();
				for (int i = 0; i < MyEngine.Instance.Progetto.Gare.Count; i++)
				{
					totPercorso.Add(new StatCategoria(""));
				}

				StatCategoria totGara = new StatCategoria("");
				// Rows follow the categories of the main race; a category missing from a race
				// leaves that race's cells empty and adds nothing to its total.
				foreach (DatiCategoria dc in ((DatiGara)GaraMain).Categorie.Values)
				{
					if (newPage)
					{
						StampaStatisticheCategorieMDHeader(document, ref y, ref date, out gfx, out page);
						newPage = false;
					}
					gfx.DrawString(dc.Nome, Font, XBrushes.Black, 1, y);

					// Race i uses right edges at 4 + 2.5i and 5 + 2.5i; for the third race (i = 2)
					// those are 9 and 10.
					for (int i = 0; i < MyEngine.Instance.Progetto.Gare.Count; i++)
					{
						StatCategoria stat;
						if (standard[i].TryGetValue(dc.Nome, out stat))
						{
							DrawTextRight(gfx, Font, 4 + 2.5 * i, y, stat.Atleti.ToString());
							DrawTextRight(gfx, Font, 5 + 2.5 * i, y, stat.Vacanti.ToString());
							totPercorso[i].Atleti += stat.Atleti;
							totPercorso[i].Vacanti += stat.Vacanti;
						}
					}

					StatCategoria statFinale = null;
					// The totals pair sits at fixed positions 18.5 and 19.5, to the right of the
					// race columns.
					if (dictFinale.TryGetValue(dc.Nome, out statFinale))
					{
						DrawTextRight(gfx, Font, 18.5, y, statFinale.Atleti.ToString());
						DrawTextRight(gfx, Font, 19.5, y, statFinale.Vacanti.ToString());
						totGara.Atleti += statFinale.Atleti;
						totGara.Vacanti += statFinale.Vacanti;
					}
					y += ROW_HEIGHT;

					// Here a full page is replaced at once and gets its headers straight away,
					// even when no category follows.
					if (y >= STOP_Y_AREA)
					{
						StampaStatisticheCategorieMDHeader(document, ref y, ref date, out gfx, out page);
						newPage = false;
					}
				}

				// The totals row is drawn in bold one blank row below the last category.
				y += ROW_HEIGHT;
				gfx.DrawString(LMP.T("Totale"), FontHeader10B, XBrushes.Black, 1, y);
				for (int i = 0; i < MyEngine.Instance.Progetto.Gare.Count; i++)
				{
					DrawTextRight(gfx, FontHeader10B, 4 + 2.5 * i, y, totPercorso[i].Atleti.ToString());
					DrawTextRight(gfx, FontHeader10B, 5 + 2.5 * i, y, totPercorso[i].Vacanti.ToString());
				}
				DrawTextRight(gfx, FontHeader10B, 18.5, y, totGara.Atleti.ToString());
				DrawTextRight(gfx, FontHeader10B, 19.5, y, totGara.Vacanti.ToString());

				PrintPagesNo(Gfxs);
				document.Save(strPercorsoFilePdf);
			}
			catch
			{
				return false;
			}

			return true;
		}

		/// <summary>
		/// Counts the athletes that are not vacant for each nation, sorts the nations, and adds two
		/// summary rows: the number of nations and the total.
		/// </summary>
		public bool StampaStatisticheNazioni(string strPercorsoFilePdf)
		{
			try
			{
				DateTime date = DateTime.Now;
				PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Statistiche");
				XGraphics gfx = null;
				PdfPage page = null;
				double y = STOP_Y_AREA;
				bool newPage = true;
				Dictionary<string, StatNazioni> statNazioni = new Dictionary<string, StatNazioni>();
				int tot = 0;
				// Vacant entries are skipped, so both the per-nation counts and tot include only
				// real athletes.
				foreach (DatiAtleta a in Gara.Atleti.Values)
				{
					if (!a.Vacante)
					{
						if (statNazioni.ContainsKey(a.NazioneSocieta))
						{
							statNazioni[a.NazioneSocieta].Tot++;
						}
						else
						{
							StatNazioni naz = new StatNazioni
							{
								Name = a.NazioneSocieta,
								Tot = 1,
							};
							statNazioni[a.NazioneSocieta] = naz;
						}
						tot++;
					}
				}

				List<StatNazioni> statFiltered = new List<StatNazioni>();
				statFiltered.AddRange(statNazioni.Values);
				// The order comes from OrdinaStatNazioni and is applied before the summary rows
				// are added, so those two rows always stay last.
				statFiltered.Sort(new OrdinaStatNazioni());

				// With no athletes a single ITA row with 0 is added, so the nation count printed
				// below is 1, not 0.
				if (statFiltered.Count <= 0)
				{
					StatNazioni nazIta = new StatNazioni
					{
						Name = "ITA",
						Tot = 0
					};
					statFiltered.Add(nazIta);
				}

				// Tot is taken before either summary row is added, so it counts only nation rows,
				// including the ITA placeholder.
				StatNazioni sn = new StatNazioni
				{
					Name = LMP.T("NAZIONI"),
					Tot = statFiltered.Count
				};
				statFiltered.Add(sn);

				sn = new StatNazioni
				{
					Name = LMP.T("Totale"),
					Tot = tot
				};
				statFiltered.Add(sn);

				// newPage is always true at this point, so the first page is always created, even
				// for an empty race.
				if (newPage)
				{
					CreatePage(document, "STATISTICHE", date, out page, out gfx);

					y = START_Y_AREA_PRINT;
				}

				foreach (StatNazioni stat in statFiltered)
				{
					// The break check comes before each row, so a new page is opened only when a
					// row still needs space.
					if (y >= STOP_Y_AREA)
					{
						CreatePage(document, "STATISTICHE", date, out page, out gfx);

						y = START_Y_AREA_PRINT;
					}


					// The summary rows also go through StampaNazione, with their translated labels
					// passed as the name.
					StampaNazione(gfx, stat.Name, 2, y);
					DrawTextRight(gfx, Font, 6, y, stat.Tot.ToString());

					y += ROW_HEIGHT;
				}
				PrintPagesNo(Gfxs);
				document.Save(strPercorsoFilePdf);
			}
			catch
			{
				return false;
			}
			return true;
		}

		/// <summary>
		/// Groups the routes by the first control point in their sequence and prints one line per
		/// route.
		/// </summary>
		public bool StampaStatistichePrimoPunto(string strPercorsoFilePdf)
		{
			try
			{
				DateTime date = DateTime.Now;
				PdfDocument document = InizializzaPdf(strPercorsoFilePdf, "Statistiche");
				XGraphics gfx = null;
				PdfPage page = null;
				double y = STOP_Y_AREA;
				bool newPage = true;

				Dictionary<int, List<DatiPercorso>> firstPunctStat = new Dictionary<int, List<DatiPercorso>>();
				foreach (DatiPercorso percorso in Gara.Percorsi.Values)
				{
					// Routes with no control points have no first point and are left out of the
					// report.
					if (percorso.NumeroPunti > 0)
					{
						int primoPunto = percorso.SequenzaPunti[0];
						List<DatiPercorso> list = new List<DatiPercorso>();
						// TryGetValue sets list to null when the key is missing, so a new list is
						// made and stored before the route is added.
						if (!firstPunctStat.TryGetValue(primoPunto, out list))
						{
							list = new List<DatiPercorso>();
							firstPunctStat[primoPunto] = list;
						}
						list.Add(percorso);
					}
				}
				int numCol = 1;
				foreach (int primoPunt in firstPunctStat.Keys)
				{
					foreach (DatiPercorso percorso in firstPunctStat[primoPunt])
					{
						// A page is opened at the first route and again after a route reaches
						// STOP_Y_AREA.
						if (newPage)
						{
							if (numCol == 1)
							{
								CreatePage(document, "STATISTICHE PRIMO PUNTO", date, out page, out gfx);
								y = START_Y_AREA_PRINT;
								newPage = false;
							}
							else
							{
								numCol = 1;
							}
						}

						gfx.DrawString(string.Format("Punto {0}: {1}", primoPunt, percorso.Nome), Font, XBrushes.Black, 2, y);
						y += ROW_HEIGHT;

						if (y >= STOP_Y_AREA)
						{
							newPage = true;
						}
					}
				}
				PrintPagesNo(Gfxs);
				document.Save(strPercorsoFilePdf);
			}
			catch { return false; }
			return true;
		}



		/// <summary>
		/// Draws one statistics row: the category name cut to width 3, or TOTALE when cat is null,
		/// then the free-place, athlete and ten situation counts right-aligned at the header
		/// positions.
		/// </summary>
		private void StampaStatisticheCat(XGraphics gfx, DatiCategoria cat, double y)
		{
			int atleti = 0;
			int liberi = 0;
			// The out arguments bind by position: GetStatistiche fills its first out with the
			// athletes that are not vacant, so the local liberi holds athletes and atleti holds
			// vacant places. Drawn at 6 and 7, they fall under the Atleti and Liberi headers.
			Dictionary<TypeSituazione, int> stat = GetStatistiche(cat, out liberi, out atleti);

			if (cat == null)
			{
				gfx.DrawString(LMP.T("TOTALE"), FontHeader12B, XBrushes.Black, 2, y);
			}
			else
			{
				gfx.DrawString(TroncaStringa(gfx, FontHeader10B, cat.Nome, 3), FontHeader10B, XBrushes.Black, 2, y);
			}
			DrawTextRight(gfx, Font, 6, y, liberi.ToString());
			DrawTextRight(gfx, Font, 7, y, atleti.ToString());
			// Every key read here is seeded to zero in GetStatistiche, so a situation with no
			// athletes prints 0 and does not throw.
			DrawTextRight(gfx, Font, 8.1, y, stat[TypeSituazione.PAR].ToString());
			DrawTextRight(gfx, Font, 9.2, y, stat[TypeSituazione.CLA].ToString());
			DrawTextRight(gfx, Font, 10.3, y, stat[TypeSituazione.FTM].ToString());
			DrawTextRight(gfx, Font, 11.4, y, stat[TypeSituazione.ERR].ToString());
			DrawTextRight(gfx, Font, 12.5, y, stat[TypeSituazione.MAN].ToString());
			DrawTextRight(gfx, Font, 13.6, y, stat[TypeSituazione.RIT].ToString());
			DrawTextRight(gfx, Font, 14.7, y, stat[TypeSituazione.SQU].ToString());
			DrawTextRight(gfx, Font, 15.8, y, stat[TypeSituazione.DIS].ToString());
			DrawTextRight(gfx, Font, 16.9, y, stat[TypeSituazione.GAR].ToString());
			DrawTextRight(gfx, Font, 18, y, stat[TypeSituazione.NPA].ToString());
		}
		/// <summary>
		/// Prints a flat list of StatCategoria rows in the current column, breaking to the next
		/// column or page when needed, then a bold total of atleti and vacant places.
		/// </summary>
		private void StampaStatistichePercorsiCore(PdfDocument document, bool stampaPercorsi, ref bool cambioPagina, Dictionary<string, StatCategoria> values, DateTime dataStampa, ref int offset, ref XGraphics gfx, ref PdfPage page, ref double y)
		{
			// firstStamp resets y to the top and redraws the header whenever a new column starts,
			// including the first row of this call.
			bool firstStamp = true;
			StatCategoria subTotaliSx = new StatCategoria(LMP.T("Totale"));

			foreach (StatCategoria percorso in values.Values)
			{
				if (cambioPagina)
				{
					CreatePage(document, "STATISTICHE CATEGORIE-PERCORSI", dataStampa, out page, out gfx);
					y = START_Y_AREA_PRINT;
					cambioPagina = false;
				}
				if (firstStamp)
				{
					y = START_Y_AREA_PRINT;
					firstStamp = false;
					gfx.DrawString((stampaPercorsi ? LMP.T("Percorso") : LMP.T("Categoria")), FontHeader08B, XBrushes.Black, 0.5 + offset, y);
					gfx.DrawString(LMP.T("Atleti"), FontHeader08B, XBrushes.Black, 4.5 + offset, y);
					gfx.DrawString(LMP.T("Liberi"), FontHeader08B, XBrushes.Black, 5.7 + offset, y);
					y += ROW_HEIGHT;
				}
				gfx.DrawString(percorso.Nome, Font, XBrushes.Black, 0.5 + offset, y);
				DrawTextRight(gfx, Font, STAT_POS_ATLETA + offset, y, percorso.Atleti.ToString());
				DrawTextRight(gfx, Font, STAT_POS_VACANT + offset, y, percorso.Vacanti.ToString());
				subTotaliSx.Atleti += percorso.Atleti;
				subTotaliSx.Vacanti += percorso.Vacanti; 


				y += ROW_HEIGHT;
				// The limit is 3.5 units above STOP_Y_AREA, which leaves room for the total row
				// and for the next table in the same column.
				if (y >= STOP_Y_AREA - 3.5)
				{
					offset += 6;
					if (offset >= 17 * 1.2)
					{
						offset = 0;
						// Clearing gfx and setting cambioPagina makes the next row, or the total
						// below, create the new page.
						gfx = null;
						cambioPagina = true;
					}
					firstStamp = true;
				}
			}
			// The total needs a valid page when the last row triggered a page break.
			if (cambioPagina)
			{
				CreatePage(document, "STATISTICHE CATEGORIE-PERCORSI", dataStampa, out page, out gfx);
				y = START_Y_AREA_PRINT;
				cambioPagina = false;
			}
			// Half a row of space separates the total from the rows above it.
			y += ROW_HEIGHT / 2;
			gfx.DrawString(subTotaliSx.Nome, FontHeader10B, XBrushes.Black, 0.5 + offset, y);
			DrawTextRight(gfx, FontHeader10B, STAT_POS_ATLETA + offset, y, subTotaliSx.Atleti.ToString());
			DrawTextRight(gfx, FontHeader10B, STAT_POS_VACANT + offset, y, subTotaliSx.Vacanti.ToString());
			y += ROW_HEIGHT;
		}

		/// <summary>
		/// For each category prints a title, a column header, its total, and then its per-route
		/// rows through StampaStatistichePercorsiCategoriaStaffetta. At the end a Tot. Gara row
		/// sums every category.
		/// </summary>
		private void StampaStatisticheCategoriaStaffetta(PdfDocument document, ref bool cambioPagina, Dictionary<string, StatCategoria> categorie, DateTime dataStampa, ref int offset, ref XGraphics gfx, ref PdfPage page, ref double y)
		{
			bool firstStamp = true;
			StatCategoria subTotaliSx = new StatCategoria("Tot. Gara");
			foreach (StatCategoria cat in categorie.Values)
			{
				if (cambioPagina)
				{
					CreatePage(document, "STATISTICHE CATEGORIE-PERCORSI", dataStampa, out page, out gfx);
					y = START_Y_AREA_PRINT;
					cambioPagina = false;
				}
				if (firstStamp)
				{
					y = START_Y_AREA_PRINT;
					firstStamp = false;
				}
				// The title is cut to width 5 so it fits inside the 6-unit column.
				gfx.DrawString(TroncaStringa(gfx, FontHeader10B, LMP.T("Categoria:") + " " + cat.Nome, 5), FontHeader10B, XBrushes.Black, 0.5 + offset, y);
				// Rows in this layout step by 0.3 instead of ROW_HEIGHT, to fit more routes in a
				// column.
				y += 0.3;
				gfx.DrawString(LMP.T("Percorso"), FontHeader08B, XBrushes.Black, 0.5 + offset, y);
				gfx.DrawString(LMP.T("Atleti"), FontHeader08B, XBrushes.Black, 4.7 + offset, y);
				gfx.DrawString(LMP.T("Liberi"), FontHeader08B, XBrushes.Black, 5.7 + offset, y);
				y += ROW_HEIGHT;
				gfx.DrawString(LMP.T("Totale"), FontHeader10B, XBrushes.Black, 0.5 + offset, y);
				DrawTextRight(gfx, FontHeader10B, STAT_POS_ATLETA + offset, y, cat.Atleti.ToString());
				DrawTextRight(gfx, FontHeader10B, STAT_POS_VACANT + offset, y, cat.Vacanti.ToString());
				y += 0.3;

				// The grand total adds category totals, not route rows, so each athlete is counted
				// once.
				subTotaliSx.Atleti += cat.Atleti;
				subTotaliSx.Vacanti += cat.Vacanti; 

				// The helper shares cambioPagina and firstStamp, so a column or page break made
				// inside it applies to the next category as well.
				StampaStatistichePercorsiCategoriaStaffetta(document, ref cambioPagina, ref firstStamp, cat, ref y, dataStampa, ref offset, ref gfx, ref page);
				y += ROW_HEIGHT;
				// The break is skipped when the helper has already moved to a new column or page,
				// so the offset is not advanced twice.
				if (cambioPagina == false && firstStamp == false && y >= STOP_Y_AREA -3)
				{
					offset += 6;
					if (offset >= 17 * 1.2)
					{
						offset = 0;
						gfx = null;
						cambioPagina = true;
					}
					firstStamp = true;
				}
			}
			// Makes sure a page exists for the grand total after a final page break.
			if (cambioPagina)
			{
				CreatePage(document, "STATISTICHE CATEGORIE-PERCORSI", dataStampa, out page, out gfx);
				y = START_Y_AREA_PRINT;
				cambioPagina = false;
			}
			y += 0.3;
			gfx.DrawString(subTotaliSx.Nome, FontHeader10B, XBrushes.Black, 0.5 + offset, y);
			DrawTextRight(gfx, FontHeader10B, STAT_POS_ATLETA + offset, y, subTotaliSx.Atleti.ToString());
			DrawTextRight(gfx, FontHeader10B, STAT_POS_VACANT + offset, y, subTotaliSx.Vacanti.ToString());
		}

		/// <summary>
		/// Prints one row per route of the category at 0.3 spacing, moving to the next column, and
		/// after four columns to a new page, once y passes STOP_Y_AREA - 3.
		/// </summary>
		private void StampaStatistichePercorsiCategoriaStaffetta(PdfDocument document, ref bool cambioPagina, ref bool cambioColonna, StatCategoria stat, ref double y, DateTime dataStampa, ref int offset, ref XGraphics gfx, ref PdfPage page)
		{
			foreach (StatCategoria percorso in stat.Percorsi.Values)
			{
				if (cambioPagina)
				{
					CreatePage(document, "STATISTICHE CATEGORIE-PERCORSI", dataStampa, out page, out gfx);
					y = START_Y_AREA_PRINT;
					cambioPagina = false;
				}
				// cambioColonna is the caller's firstStamp; clearing it here tells the caller that
				// the new column has already been started.
				if (cambioColonna)
				{
					y = START_Y_AREA_PRINT;
					cambioColonna = false;
				}
				gfx.DrawString(percorso.Nome, Font, XBrushes.Black, 0.5 + offset, y);
				DrawTextRight(gfx, Font, STAT_POS_ATLETA + offset, y, percorso.Atleti.ToString());
				DrawTextRight(gfx, Font, STAT_POS_VACANT + offset, y, percorso.Vacanti.ToString());
				y += 0.3;
				if (y >= STOP_Y_AREA - 3)
				{
					offset += 6;
					if (offset >= 17 * 1.2)
					{
						gfx = null;
						cambioPagina = true;
						offset = 0;
					}
					cambioColonna = true;
				}
			}
		}

		/// <summary>
		/// Opens a page with the headers for the multi-race report: a Gara n title above each
		/// Atleti and Liberi pair, then Totale.
		/// </summary>
		private void StampaStatisticheCategorieMDHeader(PdfDocument document, ref double y, ref DateTime dataStampa, out XGraphics gfx, out PdfPage page)
		{
			CreatePage(document, "STATISTICHE CATEGORIE", dataStampa, out page, out gfx);
			// The header row is fixed at 3.5; the race titles are drawn one ROW_HEIGHT above it.
			y = 3.5;
			gfx.DrawString(LMP.T("Categoria"), FontHeader08B, XBrushes.Black, 1, y);
			for (int i = 0; i < MyEngine.Instance.Progetto.Gare.Count; i++)
			{
				gfx.DrawString(LMP.T("Gara {0}", i + 1), FontHeader08B, XBrushes.Black, 3.3 + 2.5 * i, y - ROW_HEIGHT);
				gfx.DrawString(LMP.T("Atleti"), FontHeader06, XBrushes.Black, 3.3 + 2.5 * i, y);
				gfx.DrawString(LMP.T("Liberi"), FontHeader06, XBrushes.Black, 4.5 + 2.5 * i, y);
			}
			gfx.DrawString(LMP.T("Totale"), FontHeader08B, XBrushes.Black, 17.8, y - ROW_HEIGHT);
			gfx.DrawString(LMP.T("Atleti"), FontHeader06, XBrushes.Black, 17.8, y);
			gfx.DrawString(LMP.T("Liberi"), FontHeader06, XBrushes.Black, 18.8, y);
			// The first data row starts one and a half rows below the header.
			y = y + ROW_HEIGHT + ROW_HEIGHT / 2;
		}


		/// <summary>
		/// Returns the count of each of the ten situations for one category, or for the whole race
		/// when cat is null. The first out counts athletes that are not vacant and the second
		/// counts vacant places.
		/// </summary>
		private Dictionary<TypeSituazione, int> GetStatistiche(DatiCategoria cat, out int atleti, out int liberi)
		{
			Dictionary<TypeSituazione, int> stat = new Dictionary<TypeSituazione, int>();
			liberi = 0;
			atleti = 0;
			// Seeding all ten keys lets callers index the result directly; any other situation
			// value throws KeyNotFoundException at the increment below.
			stat[TypeSituazione.CLA] = 0;
			stat[TypeSituazione.DIS] = 0;
			stat[TypeSituazione.ERR] = 0;
			stat[TypeSituazione.FTM] = 0;
			stat[TypeSituazione.GAR] = 0;
			stat[TypeSituazione.MAN] = 0;
			stat[TypeSituazione.NPA] = 0;
			stat[TypeSituazione.PAR] = 0;
			stat[TypeSituazione.RIT] = 0;
			stat[TypeSituazione.SQU] = 0;
			
			if (cat == null)
			{
				foreach (DatiAtleta atl in Gara.Atleti.Values)
				{
					// Every athlete is counted in one situation and also as either vacant or not
					// vacant, so the two outs add up to the number of athletes in the race.
					stat[atl.Situazione]++;
					if (atl.Vacante)
					{
						liberi++;
					}
					else
					{
						atleti++;
					}
				}
			}
			else
			{
				foreach(DatiAtleta athlete in Gara.Atleti.Values)
				{
					// Athletes are matched by comparing their category name with cat.Nome, using
					// exact, case-sensitive string equality.
					if(athlete.Categoria == cat.Nome)
					{
						stat[athlete.Situazione]++;
						if (athlete.Vacante)
						{
							liberi++;
						}
						else
						{
							atleti++;
						}
					}
				}
			}
			return stat;
		}
	}
}
