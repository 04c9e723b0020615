/*
 * Builds PDF pages with PdfSharp for two report families: multi-day standings per category, and
 * payment receipts for clubs or single athletes. The standings methods collect the closed races
 * flagged ClassificaMD and draw a category title and column header through
 * IntestazioneClassificaMD. They then draw one block per athlete, with a grid of per-race results
 * and a total with its gap to the first listed athlete. A shared y cursor is passed by ref, and
 * page, gfx and y are replaced whenever a new page is needed. Each receipt method calls
 * InizializzaRicevuta first, so the receipt image field is loaded before StampaRicevutaSocieta or
 * StampaRicevutaAtleta runs.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /// <summary>
        /// Draws one category's multi-day standings by points or by time, starting at y and leaving
        /// y below the block. When circuito is true, every athlete gets a position and totals
        /// however many races they finished.
        /// </summary>
        private void ExpPDFClassificaCategoriaMD(PdfDocument document, ref XGraphics gfx, ref PdfPage page,
                                                 ICategoria categoria, ref double y, DateTime dataStampa,
                                                 bool classificaPunti, bool circuito)
        {
            // This flag only picks the smaller Font06 for per-race points; per-race times always
            // use Font07.
            var decimi = MyEngine.Instance.Opzioni.StampaDecimi;
            // True only for merged categories, which add the position in the unmerged category and
            // a category column.
            var soloCategoria = categoria as DatiCategoriaAccorpata != null;

            // Needs 1.2 units free for the title and header; otherwise it starts a fresh page and
            // replaces the caller's page, gfx and y.
            if (y + 1.2 > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T("CLASSIFICA GENERALE"), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
            }

            // Only closed races flagged ClassificaMD count, in project order, and that order fixes
            // which grid column each race takes.
            var listaGare = new List<DatiGaraHeader>();
            var numGare = 0;
            foreach (var datiGaraHeader in MyEngine.Instance.Progetto.Gare)
            {
                if (datiGaraHeader.StatoGara >= TypeStatoGara.GaraChiusa && datiGaraHeader.ClassificaMD)
                {
                    listaGare.Add(datiGaraHeader);
                    numGare++;
                }
            }
            // Decides whether the header says "Gara" or "Giorno".
            var stessoGiorno = StessoGiornoMD();

            gfx.DrawString(LMP.T("Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
            y = y + 0.6;
            IntestazioneClassificaMD(gfx, ref y, numGare, soloCategoria, stessoGiorno);
            y = y + ROW_HEIGHT;

            // Minimum races an athlete must finish to get a position and totals. For example, 5
            // races with 1 discard gives 4.
            var garaPerArrivo = numGare - GaraMain.GareScarto;
            if (circuito) garaPerArrivo = 0; // faccio gara giornaliera quindi spalmo punteggi e tempi

            // The first non-vacant athlete in list order is the reference for every gap printed in
            // the Diff column.
            var isPrimo = true;
            TimeSpan primo = TimeSpan.Zero;
            double primoPunti = 0;
            // Row height grows 0.3 per started group of six races, with a floor of 0.6. For
            // example, 3 races give 0.3, raised to 0.6; 13 races give ceil(13/6)*0.3 = 0.9.
            var passaggio = Math.Ceiling(numGare/6.0)*0.3;
            if (passaggio < 0.6) passaggio = 0.6;

            List<DatiAtleta> lst;

            // Any other ICategoria type yields an empty list, so only the title and header are
            // printed.
            if (categoria is DatiCategoria)
            {
                lst = GaraMain.GetPosizioniMD(categoria as DatiCategoria, classificaPunti, circuito);
            }
            else if (categoria is DatiCategoriaAccorpata)
            {
                lst = GaraMain.GetPosizioniMD(categoria as DatiCategoriaAccorpata, classificaPunti, circuito);
            }
            else
            {
                lst = new List<DatiAtleta>();
            }

            // Cancelled-and-unclassified or recreational categories are listed by name, and the
            // zeroed positions make every position cell print "-".
            if ((categoria.Annullata && categoria.AnnullataNC) || (categoria.Ludico))
            {
                lst.Sort(new OrdinaPerNome());
                foreach (var atleta in lst)
                {
                    atleta.Posizione = 0;
                }
            }

            foreach (var atleta in lst)
            {
                if (atleta.Vacante) continue;

                // On overflow it opens a new page and repeats the title, prefixed with "...", and
                // the header before this athlete's row.
                if (y + passaggio > STOP_Y_AREA)
                {
                    CreatePage(document, LMP.T("CLASSIFICA GENERALE"), dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y = y + ROW_HEIGHT;
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    y = y + 0.6;
                    IntestazioneClassificaMD(gfx, ref y, numGare, soloCategoria, stessoGiorno);
                    y = y + ROW_HEIGHT;
                }

                // When the list is sorted by name, this reference is the alphabetically first
                // athlete.
                if (isPrimo)
                {
                    primo = atleta.TempoTotale;
                    primoPunti = atleta.Punti;
                    isPrimo = false;
                }

                // For example, with garaPerArrivo 4, an athlete with 3 races gets "-" even with a
                // positive Posizione.
                var strPos = (atleta.GareClassificato >= garaPerArrivo ? atleta.Posizione.ToString() : "-");
                if (atleta.Posizione <= 0) strPos = "-";

                if (soloCategoria && strPos != "-") // Необходимо напечатать еще номер в уп. кат.
                {
                    string posizioneNonAcc;
                    // A missing "Posizione.NonAccorpata" entry leaves empty brackets, for example
                    // "3 ()".
                    if (!atleta.MyData.TryGetValue("Posizione.NonAccorpata", out object p))
                    {
                        posizioneNonAcc = "";
                    }
                    else
                    {
                        posizioneNonAcc = p.ToString();
                    }

                    DrawTextRight(gfx, Font, 1.5, y, strPos + " (" + posizioneNonAcc + ")");
                }
                else
                {
                    DrawTextRight(gfx, Font, 1.5, y, strPos);
                }

                // Name and club are cut to 5.4 width from x=2, ending at 7.4 before the nation
                // column at 7.6.
                var strAtleta = TroncaStringa(gfx, Font, atleta.GetNome(), 5.4);
                gfx.DrawString(strAtleta, Font, XBrushes.Black, 2, y);
                var strSoc = TroncaStringa(gfx, FontSmall, atleta.GetNomeSocieta(), 5.4);
                gfx.DrawString(strSoc, FontSmall, XBrushes.Black, 2, y + 0.26);

                StampaNazione(gfx, atleta, 7.6, y);

                #region gare effettuate

                if (atleta.Posizioni != null)
                {
                    // Race cells start at x 8.3 and step by 1.5. After six cells the column resets
                    // and minY moves by -0.3 for the next group, so race k sits in column (k-1)
                    // mod 6, as the header labels it.
                    double posX = 8.3;
                    var minY = y + 0.1;
                    var lastY = 0;
                    foreach (var garaHeader in listaGare)
                    {
                        if (lastY >= 6)
                        {
                            posX = 8.3;
                            minY = minY - 0.3;
                            lastY = 0;
                        }

                        // A race missing from the athlete's Posizioni prints "--".
                        if (atleta.Posizioni.TryGetValue(garaHeader.IdGara, out var posizione))
                        {
                            if (posizione.Situazione == TypeSituazione.CLA)
                            {
                                // Recreational or merged categories show only the value; others
                                // add the race position in brackets.
                                if ((categoria.Ludico) || (soloCategoria))
                                {
                                    if (classificaPunti)
                                    {
                                        gfx.DrawString(Utils.Instance.FormatPunteggio(posizione.Punti, Gara.TipoPunteggio),
                                            decimi ? Font06 : Font07, XBrushes.Black, posX, minY);
                                    }
                                    else
                                    {
                                        var strTempo = Utils.Instance.TsToString(posizione.Tempo, MyEngine.Instance.Opzioni.StampaDecimi);
                                        gfx.DrawString(strTempo, Font07, XBrushes.Black, posX, minY);
                                    }
                                }
                                else
                                {
                                    if (classificaPunti)
                                    {
                                        var strPunti = string.Format("{0} ({1})", Utils.Instance.FormatPunteggio(posizione.Punti, Gara.TipoPunteggio),
                                            posizione.Posizione);
                                        gfx.DrawString(strPunti, decimi ? Font06 : Font07, XBrushes.Black, posX, minY);
                                    }
                                    else
                                    {
                                        var strTempo = Utils.Instance.TsToString(posizione.Tempo, MyEngine.Instance.Opzioni.StampaDecimi);
                                        var strTempoPos = string.Format("{0} ({1})", strTempo, posizione.Posizione);
                                        gfx.DrawString(strTempoPos, Font07, XBrushes.Black, posX, minY);
                                    }
                                }
                            }
                            else
                            {
                                // Non-classified results show the status from GetSituazione, with
                                // the points in front when ranking by points.
                                if (classificaPunti)
                                {
                                    var strPunti = Utils.Instance.FormatPunteggio(posizione.Punti, Gara.TipoPunteggio) + " (" +
                                                   GetSituazione(posizione.Situazione) + ")";
                                    gfx.DrawString(strPunti, Font07, XBrushes.Black, posX, minY);
                                }
                                else
                                {
                                    gfx.DrawString(GetSituazione(posizione.Situazione), Font07, XBrushes.Black, posX, minY);
                                }
                            }
                        }
                        else
                        {
                            gfx.DrawString("--", FontSmall, XBrushes.Black, posX, minY);
                        }

                        lastY++;
                        posX = posX + 1.5;
                    }

                    // The athlete's own category is shown only when the grid fits one group of
                    // fewer than six races, matching the header's Categoria column.
                    if (soloCategoria && numGare < 6)
                    {
                        gfx.DrawString(atleta.Categoria, FontSmall, XBrushes.Black, 15.8, minY);
                    }

                    // minY is below y only after at least one wrap, which needs seven or more
                    // races. The rule then separates the grid rows, spanning only the race area
                    // from 8.2 to 17.5.
                    if (minY < y)
                    {
                        var pen = new XPen(XColors.Black, 0.01);
                        gfx.DrawLine(pen, 8.2, minY - 0.1, 17.5, minY - 0.1);
                    }
                }

                #endregion

                // Totals and gap use the same qualification rule as the position column.
                if (atleta.GareClassificato >= garaPerArrivo)
                {
                    if (classificaPunti)
                    {
                        gfx.DrawString(Utils.Instance.FormatPunteggio(atleta.Punti, Gara.TipoPunteggio), Font, XBrushes.Black, 18, y);
                        // The points gap is printed with no sign prefix, so it is zero for the
                        // reference athlete.
                        var strDiff = Utils.Instance.FormatPunteggio(atleta.Punti - primoPunti, Gara.TipoPunteggio);
                        gfx.DrawString(strDiff, FontSmall, XBrushes.Black, 19.5, y + 0.1);
                    }
                    else
                    {
                        var strTot = Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi);
                        gfx.DrawString(strTot, Font, XBrushes.Black, 18, y);
                        // The time gap is the difference from the reference athlete's TempoTotale
                        // with "+" in front.
                        var strDiff = "+" + Utils.Instance.TsToString(atleta.TempoTotale - primo, MyEngine.Instance.Opzioni.StampaDecimi);
                        gfx.DrawString(strDiff, FontSmall, XBrushes.Black, 19.5, y + 0.1);
                    }
                }

                y = y + passaggio;
            }

            // Leaves a 0.8 gap before the next category block.
            y = y + 0.8;
        }

        /// <summary>
        /// Trail variant of the multi-day standings: it reads PosizioniTrail and
        /// TempoAggregatoTrail and has no points mode, no circuito option and no merged-category
        /// columns.
        /// </summary>
        private void ExpPDFClassificaCategoriaTrailMD(PdfDocument document, ref XGraphics gfx, ref PdfPage page,
                                                      ICategoria categoria, ref double y, DateTime dataStampa)
        {
            var decimi = MyEngine.Instance.Opzioni.StampaDecimi;

            if (y + 1.2 > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T("CLASSIFICA GENERALE"), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
            }

            var listaGare = new List<DatiGaraHeader>();
            var numGare = 0;
            foreach (var datiGaraHeader in MyEngine.Instance.Progetto.Gare)
            {
                if (datiGaraHeader.StatoGara >= TypeStatoGara.GaraChiusa && datiGaraHeader.ClassificaMD)
                {
                    listaGare.Add(datiGaraHeader);
                    numGare++;
                }
            }
            var stessoGiorno = StessoGiornoMD();

            gfx.DrawString(LMP.T("Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
            y = y + 0.6;
            IntestazioneClassificaMD(gfx, ref y, numGare, false, stessoGiorno);
            y = y + ROW_HEIGHT;

            // With no circuito override, an athlete must always finish numGare minus the discards
            // to get a position and totals.
            var garaPerArrivo = numGare - GaraMain.GareScarto;

            var isPrimo = true;
            double primoGruppo = 0;
            var passaggio = Math.Ceiling(numGare / 6.0) * 0.3;
            if (passaggio < 0.6) passaggio = 0.6;

            List<DatiAtleta> lst;

            // Only plain DatiCategoria have trail standings; every other type gives an empty list.
            if (categoria is DatiCategoria)
            {
                lst = GaraMain.GetPosizioniTrailMD(categoria as DatiCategoria);
            }
            else
            {
                lst = new List<DatiAtleta>();
            }

            if ((categoria.Annullata && categoria.AnnullataNC) || (categoria.Ludico))
            {
                lst.Sort(new OrdinaPerNome());
                foreach (var atleta in lst)
                {
                    atleta.Posizione = 0;
                }
            }

            foreach (var atleta in lst)
            {
                if (atleta.Vacante) continue;

                if (y + passaggio > STOP_Y_AREA)
                {
                    CreatePage(document, LMP.T("CLASSIFICA GENERALE"), dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y = y + ROW_HEIGHT;
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    y = y + 0.6;
                    IntestazioneClassificaMD(gfx, ref y, numGare, false, stessoGiorno);
                    y = y + ROW_HEIGHT;
                }

                int garaClassificato = 0;
                // The race count comes from MyData and defaults to 0 when absent, so such athletes
                // show "-" unless garaPerArrivo is 0 or less. The stored value must be a boxed int
                // for the unboxing cast.
                if (atleta.MyData.TryGetValue("GareClassificatoTrailMD", out object numeroGare))
                {
                    garaClassificato = (int) numeroGare;
                }

                // The reference for the gap is the first non-vacant athlete's aggregate trail
                // value.
                if (isPrimo)
                {
                    primoGruppo = atleta.TempoAggregatoTrail;
                    isPrimo = false;
                }

                var strPos = (garaClassificato >= garaPerArrivo ? atleta.Posizione.ToString() : "-");
                if (atleta.Posizione <= 0) strPos = "-";
                DrawTextRight(gfx, Font, 1.5, y, strPos);

                var strAtleta = TroncaStringa(gfx, Font, atleta.GetNome(), 5.4);
                gfx.DrawString(strAtleta, Font, XBrushes.Black, 2, y);
                var strSoc = TroncaStringa(gfx, FontSmall, atleta.GetNomeSocieta(), 5.4);
                gfx.DrawString(strSoc, FontSmall, XBrushes.Black, 2, y + 0.26);

                StampaNazione(gfx, atleta, 7.6, y);

                #region gare effettuate

                // Uses the same six-per-row grid layout as the standard standings.
                if (atleta.PosizioniTrail != null)
                {
                    double posX = 8.3;
                    var minY = y + 0.1;
                    var lastY = 0;
                    foreach (var garaHeader in listaGare)
                    {
                        if (lastY >= 6)
                        {
                            posX = 8.3;
                            minY = minY - 0.3;
                            lastY = 0;
                        }

                        if (atleta.PosizioniTrail.TryGetValue(garaHeader.IdGara, out var posizione))
                        {
                            if (posizione.Situazione == TypeSituazione.CLA)
                            {
                                // Classified cells show the trail value with the race position in
                                // brackets, for example "12 (3)".
                                var strGruppo = string.Format("{0} ({1})", posizione.TempoTrail, posizione.Posizione);
                                gfx.DrawString(strGruppo, FontSmall, XBrushes.Black, posX, minY);
                            }
                            else
                            {
                                // Other statuses use Utils.GetDescrizioneStato here, not the local
                                // GetSituazione.
                                gfx.DrawString(Utils.Instance.GetDescrizioneStato(posizione.Situazione), FontSmall, XBrushes.Black, posX, minY);
                            }
                        }
                        else
                        {
                            gfx.DrawString("--", FontSmall, XBrushes.Black, posX, minY);
                        }

                        lastY++;
                        posX = posX + 1.5;
                    }

                    if (minY < y)
                    {
                        var pen = new XPen(XColors.Black, 0.01);
                        gfx.DrawLine(pen, 8.2, minY - 0.1, 17.5, minY - 0.1);
                    }
                }

                #endregion

                // The total prints through ToString, not through the time formatter.
                if (garaClassificato >= garaPerArrivo)
                {
                    gfx.DrawString(atleta.TempoAggregatoTrail.ToString(), Font, XBrushes.Black, 18, y);
                    // The gap is a plain subtraction, prefixed with "+".
                    var strDiff = "+" + (atleta.TempoAggregatoTrail - primoGruppo);
                    gfx.DrawString(strDiff, FontSmall, XBrushes.Black, 19.5, y + 0.1);
                }

                y = y + passaggio;
            }

            y = y + 0.8;
        }

        /// <summary>
        /// Draws the column header for multi-day grids, with bib, name, race columns and CalleRo.
        /// The team flag adds the club to the name label.
        /// </summary>
        private void IntestazioneGriglieMD(XGraphics gfx, ref double y, int numGare, bool team = true)
        {
            // The column positions match IntestazioneClassificaMD: races from 8.2 in steps of 1.5.
            gfx.DrawString(LMP.T("Pett."), FontSmall, XBrushes.Black, 0.6, y);
            if (team)
            {
                gfx.DrawString(LMP.T("Nome - Società"), FontSmall, XBrushes.Black, 2, y);
            }
            else
            {
                gfx.DrawString(LMP.T("Nome"), FontSmall, XBrushes.Black, 2, y);
            }

            // With more than six races, each of six columns lists every race that wraps into it.
            // For example, 14 races give "1/7/13", "2/8/14", "3/9" and so on.
            if (numGare > 6)
            {
                for (var i = 0; i < 6; i++)
                {
                    var num = i + 1;
                    var txt = "";
                    while (num <= numGare)
                    {
                        txt = string.IsNullOrEmpty(txt) ? num.ToString() : string.Format("{0}/{1}", txt, num);
                        num += 6;
                    }

                    // From 19 races onward the "Giorno" prefix is dropped to keep the label
                    // narrow.
                    var str = numGare < 19 ? LMP.T("Giorno") + " " + txt : txt;
                    gfx.DrawString(str, FontSmall, XBrushes.Black, 8.2 + (i * 1.5), y);
                }
            }
            else
            {
                for (var i = 0; i < numGare; i++)
                {
                    gfx.DrawString(LMP.T("Giorno {0}", (i + 1)), FontSmall, XBrushes.Black, 8.2 + (i * 1.5), y);
                }
            }

            // The last column label sits at 17.9, and the rule below it spans the full width from
            // 0.5 to 20.5.
            gfx.DrawString(LMP.T("CalleRo"), FontSmall, XBrushes.Black, 17.9, y);
            y = y + 0.1;
            var pen = new XPen(XColors.Black, 0.03);
            gfx.DrawLine(pen, 0.5, y, 20.5, y);
        }

        /// <summary>
        /// Looks at every race in the project, not only the closed ClassificaMD ones. It returns
        /// false at the first date that differs from the first race's date, and true for an empty
        /// list or a single race.
        /// </summary>
        private bool StessoGiornoMD()
        {
            var isPrima = true;
            var dataPrima = DateTime.MinValue;
            foreach (var garaHeader in MyEngine.Instance.Progetto.Gare)
            {
                if (isPrima)
                {
                    dataPrima = garaHeader.DataGara;
                    isPrima = false;
                }
                else if (dataPrima.Date != garaHeader.DataGara.Date)
                {
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Draws the standings header and moves y 0.1 down to its rule, which the caller follows
        /// with ROW_HEIGHT.
        /// </summary>
        private void IntestazioneClassificaMD(XGraphics gfx, ref double y, int numGare, bool accorpate, bool stessoGiorno)
        {
            string etichetta;
            string etichettaNumero;
            // All races on one date are labelled "Gara", otherwise "Giorno". Both labels pass
            // through LMP.T.
            if (stessoGiorno)
            {
                etichetta = "Gara";
                etichettaNumero = "Gara {0}";
            }
            else
            {
                etichetta = "Giorno";
                etichettaNumero = "Giorno {0}";
            }

            gfx.DrawString(LMP.T("Pos."), FontSmall, XBrushes.Black, 0.6, y);
            gfx.DrawString(LMP.T("Nome - Società"), FontSmall, XBrushes.Black, 2, y);

            if (numGare > 6)
            {
                for (var i = 0; i < 6; i++)
                {
                    var num = i + 1;
                    var txt = "";
                    while (num <= numGare)
                    {
                        // Builds the slash-joined race numbers for column i, for example i=1 with
                        // 14 races gives "2/8/14".
                        txt = string.Format("{0}{1}{2}", txt, string.IsNullOrEmpty(txt) ? "" : "/", num);
                        num += 6;
                    }

                    // The label prefix appears only below 19 races, for example "Giorno 1/7/13" at
                    // 14 races but just "1/7/13/19" at 19.
                    var str = string.Format("{0}{1}", numGare < 19 ? LMP.T(etichetta) + " " : "", txt);
                    gfx.DrawString(str, FontSmall, XBrushes.Black, 8.2 + (i * 1.5), y);
                }
            }
            else
            {
                for (var i = 0; i < numGare; i++)
                {
                    gfx.DrawString(LMP.T(etichettaNumero, (i + 1)), FontSmall, XBrushes.Black, 8.2 + (i * 1.5), y);
                }
            }

            // Same condition as the body's category cell, so the header and rows agree; 15.7 here
            // versus 15.8 in the rows.
            if (accorpate && numGare < 6)
            {
                gfx.DrawString(LMP.T("Categoria"), FontSmall, XBrushes.Black, 15.7, y);
            }

            // Totale and Diff sit just left of the body values drawn at 18 and 19.5.
            gfx.DrawString(LMP.T("Totale"), FontSmall, XBrushes.Black, 17.9, y);
            gfx.DrawString(LMP.T("Diff."), FontSmall, XBrushes.Black, 19.4, y);
            y = y + 0.1;
            var pen = new XPen(XColors.Black, 0.03);
            gfx.DrawLine(pen, 0.5, y, 20.5, y);
        }

        /// <summary>
        /// Prints one club receipt on a single page from the given DatiRicevuta and saves it to the
        /// path. Exceptions from loading, drawing or saving reach the caller, and true is returned
        /// only after a save.
        /// </summary>
        public bool RicevutaSocieta(string strPercorsoFilePdf, DatiRicevuta ricevuta)
        {
            InizializzaRicevuta();

            var timeStampa = DateTime.Now;
            var document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Ricevuta"));
            XGraphics gfx = null;
            PdfPage page = null;
            CreatePage(document, out page, out gfx);

            // Club identity, amount and receipt number all come from the passed receipt, not from
            // the club data.
            StampaRicevutaSocieta(gfx, ricevuta.Id, ricevuta.Nazione, ricevuta.Nome, ricevuta.Quota, ricevuta.Numero, timeStampa);

            document.Save(strPercorsoFilePdf);
            return true;
        }

        /// <summary>
        /// Prints one page per enrolled club into a single PDF. When sovrascrivi is false, clubs
        /// that already have a receipt are skipped.
        /// </summary>
        public bool StampaTutteRicevute(string strPercorsoFilePdf, bool sovrascrivi)
        {
            InizializzaRicevuta();

            var timeStampa = DateTime.Now;
            var document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Ricevuta"));
            XGraphics gfx = null;
            PdfPage page = null;
            var atleti = false;

            foreach (var datiSocieta in this.Gara.GetSocietaIscritte())
            {
                var ricevute = this.Gara.GetRicevuteSocieta(datiSocieta);
                DatiRicevuta ricevuta;
                // An existing receipt keeps its number, and only its amount is refreshed from the
                // club's current quota.
                if (ricevute.Count > 0)
                {
                    if (!sovrascrivi) continue;
                    ricevuta = ricevute[0];
                    ricevuta.Quota = datiSocieta.Quota;
                }
                else
                {
                    // Clubs without a receipt get a new one from Gara.NuovaRicevuta, which
                    // supplies the printed number.
                    ricevuta = this.Gara.NuovaRicevuta(datiSocieta, datiSocieta.Quota);
                }
                atleti = true;

                CreatePage(document, out page, out gfx);
                StampaRicevutaSocieta(gfx, datiSocieta.Codice, datiSocieta.Nazione, datiSocieta.Nome, datiSocieta.Quota, ricevuta.Numero, timeStampa);
            }
            // With nothing printed and no overwrite, it returns false without saving. With
            // sovrascrivi set, the file is saved even if no page was added.
            if (!atleti && !sovrascrivi) return false;

            document.Save(strPercorsoFilePdf);
            return true;
        }

        /// <summary>
        /// Prints a single athlete receipt page. Any exception during setup, drawing or saving is
        /// caught and reported as false.
        /// </summary>
        public bool RicevutaAtleta(string strPercorsoFilePdf, DatiAtleta atleta, DatiRicevuta ricevuta)
        {
            try
            {
                InizializzaRicevuta();

                var timeStampa = DateTime.Now;
                var document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Ricevuta"));
                XGraphics gfx = null;
                PdfPage page = null;
                CreatePage(document, out page, out gfx);
                StampaRicevutaAtleta(gfx, atleta, ricevuta, timeStampa);

                document.Save(strPercorsoFilePdf);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Sets the ImmagineRicevuta field used by the receipt drawing methods: null when the
        /// project has no image path or when copying or loading fails.
        /// </summary>
        private void InizializzaRicevuta()
        {
            if (string.IsNullOrEmpty(MyEngine.Instance.Progetto.ImmagineRicevuta))
            {
                this.ImmagineRicevuta = null;
                return;
            }

            try
            {
                var estensioneRicevuta = Path.GetExtension(MyEngine.Instance.Progetto.ImmagineRicevuta);
                // GetTempFileName creates an empty temp file. Appending the source extension gives
                // a separate path, so the copy keeps the image's extension and the copy does not
                // hit an existing target.
                var tmpPath = Path.GetTempFileName() + estensioneRicevuta;
                File.Copy(MyEngine.Instance.Progetto.ImmagineRicevuta, tmpPath);
                // The image is loaded from the temp copy, not from the project path.
                this.ImmagineRicevuta = XImage.FromFile(tmpPath);
            }
            catch (Exception)
            {
                ImmagineRicevuta = null;
            }
        }
    }
}
