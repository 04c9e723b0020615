/*
 * Renders start-grid PDFs with PdfSharp in two layouts: lists per club, and blocks per start
 * minute. ExpPDFGriglieSocieta walks the clubs and hands each one to CreaPdfGrigliaSocieta. The
 * vertical cursor y, the current page and XGraphics, and a page-break flag pass between them by
 * ref, so consecutive clubs share pages. The minute exports either stream entrants in the
 * configured order, opening a block whenever the start time changes, or first group them by start
 * time and print the groups in time order. Each routine advances y in ROW_HEIGHT steps and calls
 * CreatePage when the next row would reach STOP_Y_AREA, redrawing headings on the new page.
 */
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        #region PDF Griglie per Società

        /// <summary>
        /// Writes either one club (tutte false with datiSocieta set) or every registered club into
        /// one document, then numbers the pages and saves to strPercorsoFilePdf. If tutte is false
        /// and datiSocieta is null, a document with no club pages is saved. Once the save returns,
        /// the method returns true.
        /// </summary>
        public bool ExpPDFGriglieSocieta(string strPercorsoFilePdf, bool tutte = true, DatiSocieta datiSocieta = null, bool unaCategoriaPerPagina = false,
            bool stampaPagato = false, bool stampaVacanti = true, bool stampaQuote = true, bool listaIscritti = false)
        {

            // This timestamp is passed on as the print date for every page created for this
            // document.
            var tempistart = DateTime.Now;

            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, !listaIscritti ? LMP.T("Griglia", null) : LMP.T("Elenco Iscritti", null));

            XGraphics gfx = null;
            PdfPage page = null;
            // Starting the cursor at STOP_Y_AREA means the first club fails the room check in
            // CreaPdfGrigliaSocieta, so the first page is created there and gfx/page stop being
            // null.
            double y = STOP_Y_AREA;
            bool cambioPagina = false;
            // This combined flag goes into CreaPdfGrigliaSocieta's listaIscritti parameter. In a
            // main race it hides the start-time column and switches the page title even when
            // listaIscritti is false.
            var stampaGare = Gara.IsMain | listaIscritti;
            if (tutte)
            {

                var societaIscritte = Gara.GetSocietaIscritte();
                var i = 0;
                foreach (DatiSocieta soc in societaIscritte)
                {

                    // With stampaVacanti false, the engine is asked to leave vacant places out, so
                    // a club with only vacant entries counts as empty for the skip below.
                    var atleti = Gara.GetAtletiSocieta(soc, !stampaVacanti);

                    // Empty clubs are dropped only when the NonStampareCatVuote option is on;
                    // otherwise they still get a heading and totals.
                    if (atleti.Count < 1 && MyEngine.Instance.Opzioni.NonStampareCatVuote)
                    {
                        continue;
                    }
                    // Counts only the clubs actually printed. The page-per-club check below
                    // compares this count with the full club list.
                    i++;
                    CreaPdfGrigliaSocieta(document, soc, ref y, ref cambioPagina, ref gfx, ref page, tempistart, stampaPagato, stampaVacanti, stampaQuote, stampaGare);

                    // Forcing y to STOP_Y_AREA makes the next club's room check open a new page.
                    // The check is skipped when the cursor already sits at START_Y_AREA, and after
                    // the last club, so no trailing blank page is requested.
                    if (unaCategoriaPerPagina && y != START_Y_AREA && i != societaIscritte.Count)
                    {
                        y = STOP_Y_AREA;
                    }
                    // The flag is set inside CreaPdfGrigliaSocieta when a page break happens
                    // mid-club. It is reset here so the next club does not print a continuation
                    // heading before its own.
                    cambioPagina = false;
                }
            }
            else if (datiSocieta != null)
            {
                CreaPdfGrigliaSocieta(document, datiSocieta, ref y, ref cambioPagina, ref gfx, ref page, tempistart, stampaPagato, stampaVacanti, stampaQuote, stampaGare);
            }



            // Page numbers are stamped only after all pages exist, because each needs the final
            // total.
            PrintPagesNo(Gfxs);
            document.Save(strPercorsoFilePdf);

            return true;

        }

        /// <summary>
        /// Draws a column header row at height y in one of two layouts. aggiungiCheck adds the
        /// PA/NP/MO tick columns and moves the other columns left to make room. stampaPercorso adds
        /// a Percorso column after Categoria in either layout. Unlike IntestazioneGriglia2, the
        /// labels are not passed through LMP.T, and y is not advanced.
        /// </summary>
        private void IntestazioneGriglia(XGraphics gfx, XFont font, double y, bool aggiungiCheck, bool stampaPercorso)
        {
            if (aggiungiCheck)
            {
                gfx.DrawString("Tempo", font, XBrushes.Black, new XPoint(1.6, y));
                gfx.DrawString("Pett.", font, XBrushes.Black, new XPoint(3.2, y));
                gfx.DrawString("Callero", font, XBrushes.Black, new XPoint(4.4, y));
                gfx.DrawString("Nome", font, XBrushes.Black, new XPoint(6.1, y));
                gfx.DrawString("Società", font, XBrushes.Black, new XPoint(10.2, y));
                if (stampaPercorso)
                {
                    gfx.DrawString("Categoria", font, XBrushes.Black, new XPoint(14.3, y));
                    gfx.DrawString("Percorso", font, XBrushes.Black, new XPoint(16, y));
                }
                else
                {
                    gfx.DrawString("Categoria", font, XBrushes.Black, new XPoint(15.3, y));
                }
                gfx.DrawString("PA", font, XBrushes.Black, new XPoint(18.3, y));
                gfx.DrawString("NP", font, XBrushes.Black, new XPoint(18.9, y));
                gfx.DrawString("MO", font, XBrushes.Black, new XPoint(19.5, y));
            }
            else
            {
                gfx.DrawString("Tempo", font, XBrushes.Black, new XPoint(1.5, y));
                gfx.DrawString("Pett.", font, XBrushes.Black, new XPoint(3.3, y));
                gfx.DrawString("Callero", font, XBrushes.Black, new XPoint(4.8, y));
                gfx.DrawString("Nome", font, XBrushes.Black, new XPoint(STAT_COL_WIDTH, y));
                gfx.DrawString("Società", font, XBrushes.Black, new XPoint(11.1, y));
                gfx.DrawString("Categoria", font, XBrushes.Black, new XPoint(15.8, y));
                if (stampaPercorso)
                {
                    gfx.DrawString("Percorso", font, XBrushes.Black, new XPoint(17.8, y));
                }
            }
        }


        #endregion

        #region Griglia Minuti

        /// <summary>
        /// Prints one block per start minute. Rows follow the configured grid order and are
        /// filtered by start area (partenza &gt; 0) and, in Staffetta races, by first leg.
        /// </summary>
        private void EsportaGrigliaPDFMinuti(PdfDocument document, string intestazione, DateTime dataStampa,
            bool minutiMancanti, bool stampaSoloPrimiFrazionisti, int partenza)
        {

            bool multiPercorso = Gara.MultiPercorso;
            double y = STOP_Y_AREA;

            // 23:59:59 serves as a "no block printed yet" marker. The first entrant always differs
            // from it and opens a block, and the gap filler below is skipped until a real minute
            // has been printed.
            TimeSpan ultimoTempo = new TimeSpan(23, 59, 59);

            List<string> categorieDaStampare = new List<string>();
            // A positive partenza limits output to categories whose Partenza matches it; zero or a
            // negative value prints every category.
            if (partenza > 0)
            {
                foreach (var item in Gara.Categorie.Values)
                {
                    if (item.Partenza == partenza)
                    {
                        categorieDaStampare.Add(item.Nome);
                    }
                }
            }


            var atleti = Gara.OrdinaTempiGrigliaSenzaPartenzaLibera();

            // Blocks are opened each time the start time differs from the previous row's. With an
            // order that is not by time, the same minute can therefore appear as several separate
            // blocks.
            atleti.Sort(new OrdinaTempiGrigliaType(MyEngine.Instance.Opzioni.OrdineStampaGriglia));


            XGraphics gfx = null;
            PdfPage page = null;

            foreach (var atleta in atleti)
            {
                if (partenza > 0 && !categorieDaStampare.Contains(atleta.Categoria))
                {
                    continue;
                }

                // Later legs are dropped only for the Staffetta race type; other types ignore
                // stampaSoloPrimiFrazionisti.
                if (stampaSoloPrimiFrazionisti && Gara.TipoGara == TypeGara.Staffetta)
                {
                    if (atleta.Frazione > 1)
                    {
                        continue;
                    }
                }

                // A new minute block begins. Gaps are filled first, then a page is opened if
                // needed, then the minute and column headings are drawn.
                if (ultimoTempo != atleta.TempoPartenza)
                {
                    // Gap rows are printed only between two real minutes, never before the first.
                    if (minutiMancanti && ultimoTempo != new TimeSpan(23, 59, 59))
                    {
                        // gfx and page go by ref because StampaMinutiMancanti may open pages. The
                        // returned y is where the next block must start.
                        y = StampaMinutiMancanti(document, intestazione, ultimoTempo, atleta.TempoPartenza, y, dataStampa, ref gfx, ref page);
                    }

                    // The gfx == null test also covers the very first block, which has no page
                    // yet.
                    if (y + ROW_HEIGHT >= STOP_Y_AREA || gfx == null)
                    {
                        CreatePage(document, intestazione, dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;
                    }

                    IntestazioneGriglia2(gfx, FontHeader10B, atleta.TempoPartenza, ref y, multiPercorso);

                    ultimoTempo = atleta.TempoPartenza;
                }



                // A page break within a minute block repeats the same minute and column headings
                // on the new page, so each page can be read on its own.
                if (y + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    CreatePage(document, intestazione, dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    IntestazioneGriglia2(gfx, FontHeader10B, atleta.TempoPartenza, ref y, multiPercorso);
                }

                StampaAtletaGrigliaMinuti(gfx, ref y, atleta, multiPercorso);


            }
        }

        /// <summary>
        /// Same output as EsportaGrigliaPDFMinuti, but entrants are grouped by start time before
        /// printing. Each minute then forms exactly one block, ordered by time, and the whole block
        /// moves to a new page when it would not fit.
        /// </summary>
        private void EsportaGrigliaPDFMinutiStessaPagina(PdfDocument document, string intestazione, DateTime dataStampa,
            bool minutiMancanti, bool stampaSoloPrimiFrazionisti, int partenza)
        {
            bool multiPercorso = Gara.MultiPercorso;


            Dictionary<TimeSpan, List<DatiAtleta>> atleti = new Dictionary<TimeSpan, List<DatiAtleta>>();

            // The latest and earliest start times are tracked during grouping so the gap filler
            // knows its range. With no entrants, primoTempo stays at MaxValue and the gap loop
            // does not run.
            TimeSpan ultimoTempo = new TimeSpan(0, 0, 0);
            TimeSpan primoTempo = TimeSpan.MaxValue;

            List<string> categorieDaStampare = new List<string>();
            if (partenza > 0)
            {
                foreach (var item in Gara.Categorie.Values)
                {
                    if (item.Partenza == partenza)
                    {
                        categorieDaStampare.Add(item.Nome);
                    }
                }
            }

            // Raggruppo gli atleti per tempo di partenza
            foreach (var atleta in Gara.OrdinaTempiGrigliaSenzaPartenzaLibera())
            {
                // Entrants of other start areas, and later legs when only first legs print, are
                // left out here, so their minutes get no block.
                if (partenza > 0 && !categorieDaStampare.Contains(atleta.Categoria))
                {
                    continue;
                }

                if (stampaSoloPrimiFrazionisti && Gara.TipoGara == TypeGara.Staffetta)
                {
                    if (atleta.Frazione > 1)
                    {
                        continue;
                    }
                }

                // Bucket per exact TimeSpan. Entrants that share a start time end up in one list
                // regardless of their order in the source.
                if (!atleti.ContainsKey(atleta.TempoPartenza))
                {
                    atleti[atleta.TempoPartenza] = new List<DatiAtleta>();
                }
                atleti[atleta.TempoPartenza].Add(atleta);
                if (atleta.TempoPartenza > ultimoTempo)
                {
                    ultimoTempo = atleta.TempoPartenza;
                }
                if (atleta.TempoPartenza < primoTempo)
                {
                    primoTempo = atleta.TempoPartenza;
                }
            }

            if (minutiMancanti)
            {
                // Adds an empty group for every minute from the first start up to, but not
                // including, the latest start.
                for (TimeSpan i = primoTempo; i < ultimoTempo; i = i.Add(new TimeSpan(0, 1, 0)))
                {
                    if (!atleti.ContainsKey(i))
                    {
                        atleti[i] = new List<DatiAtleta>();
                    }
                }
            }


            // Sorting the keys puts the blocks in ascending time order, whatever order the
            // dictionary holds them in.
            var lista = atleti.Keys.ToList();
            lista.Sort();


            double y = STOP_Y_AREA;

            XGraphics gfx = null;
            PdfPage page = null;

            foreach (var item in lista)
            {
                var listaAtleti = atleti[item];
                // Within a block, rows are ordered with OrdinaPettorale instead of the configured
                // grid order.
                listaAtleti.Sort(new OrdinaPettorale());

                // Space needed for the block is the entrant count plus two rows; for example, 3
                // entrants need 5 × ROW_HEIGHT.
                var spazio = (listaAtleti.Count + 2) * ROW_HEIGHT;


                // Blocks of 55 or more entrants skip this move to a fresh page. They start
                // wherever the cursor is and break row by row in the inner loop instead.
                if (y + spazio >= STOP_Y_AREA && listaAtleti.Count < 55)
                {
                    // Before leaving a used page, a closing rule is drawn just under the last row.
                    // When gfx is null there is no page to close.
                    if (gfx != null)
                    {
                        var penn1 = new XPen(XColors.Black, 0.05);

                        gfx.DrawLine(penn1, 1.4, y + 0.2, 19.6, y + 0.2);
                    }
                    CreatePage(document, intestazione, dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }

                // Covers the first block when it fits by the check above: no page exists yet, so
                // one is opened with the same one-row top offset.
                if (gfx == null)
                {
                    CreatePage(document, intestazione, dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }


                IntestazioneGriglia2(gfx, FontHeader10B, item, ref y, multiPercorso);

                foreach (var atleta in listaAtleti)
                {
                    // A block that overflows mid-way continues on a new page under repeated minute
                    // and column headings.
                    if (y + ROW_HEIGHT >= STOP_Y_AREA)
                    {
                        CreatePage(document, intestazione, dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;

                        IntestazioneGriglia2(gfx, FontHeader10B, atleta.TempoPartenza, ref y, multiPercorso);
                    }

                    StampaAtletaGrigliaMinuti(gfx, ref y, atleta, multiPercorso);

                }
            }
        }


        /// <summary>
        /// Prints a bare minute row for each whole minute strictly between ultimoTempo and
        /// tempoPartenza. For example, from 0:03 to 0:06 it prints 0:04 and 0:05, and adjacent
        /// minutes print nothing. It opens pages as needed through the ref parameters and returns
        /// the cursor after the last row drawn.
        /// </summary>
        private double StampaMinutiMancanti(PdfDocument document, string intestazione, TimeSpan ultimoTempo, TimeSpan tempoPartenza, double y, DateTime dataStampa, ref XGraphics gfx, ref PdfPage page)
        {
            ultimoTempo = ultimoTempo.Add(new TimeSpan(0, 1, 0));
            while (ultimoTempo < tempoPartenza)
            {
                // Each gap row is two ROW_HEIGHTs (a rule plus the time), so two rows of room are
                // checked.
                if (y + ROW_HEIGHT + ROW_HEIGHT >= STOP_Y_AREA || gfx == null)
                {
                    CreatePage(document, intestazione, dataStampa, out page, out gfx);
                    y = START_Y_AREA;
                }

                RigaMinuto(gfx, ultimoTempo, ref y);


                ultimoTempo = ultimoTempo.Add(new TimeSpan(0, 1, 0));
            }

            return y;
        }

        /// <summary>
        /// Draws a full minute heading: the minute row from RigaMinuto (two rows), then the
        /// localized column labels (one more row). y ends up three ROW_HEIGHTs further down.
        /// StampaGrigliaCard2 takes precedence over stampaPercorso for the two right-hand columns.
        /// </summary>
        private void IntestazioneGriglia2(XGraphics gfx, XFont font, TimeSpan tempoPartenza, ref double y, bool stampaPercorso)
        {
            RigaMinuto(gfx, tempoPartenza, ref y);

            gfx.DrawString(LMP.T("Pett.", null), font, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Callero", null), font, XBrushes.Black, 2.9, y);
            gfx.DrawString(LMP.T("Nome", null), font, XBrushes.Black, 4.7, y);
            gfx.DrawString(LMP.T("Società", null), font, XBrushes.Black, 9.5, y);
            if (MyEngine.Instance.Opzioni.StampaGrigliaCard2)
            {
                gfx.DrawString(LMP.T("Categoria", null), font, XBrushes.Black, 13.7, y);
                gfx.DrawString(LMP.T("Backup", null), font, XBrushes.Black, 15.7, y);
            }
            else if (stampaPercorso)
            {
                gfx.DrawString(LMP.T("Categoria", null), font, XBrushes.Black, 13.7, y);
                gfx.DrawString(LMP.T("Percorso", null), font, XBrushes.Black, 15.7, y);
            }
            else
            {
                gfx.DrawString(LMP.T("Categoria", null), font, XBrushes.Black, 14.7, y);
            }
            // With a Percorso column, the tick columns shift 0.5 to the right. For example, PA
            // moves from 17.8 to 18.3. StampaAtletaGrigliaMinuti applies the same offset so
            // headings and boxes line up.
            double v = stampaPercorso ? 0.5 : 0.0;
            gfx.DrawString("PA", font, XBrushes.Black, 17.8 + v, y);
            gfx.DrawString("NP", font, XBrushes.Black, 18.4 + v, y);
            gfx.DrawString("MO", font, XBrushes.Black, 19.0 + v, y);
            y += ROW_HEIGHT;
        }

        /// <summary>
        /// Draws one entrant row with the same x positions as IntestazioneGriglia2, then advances y
        /// by one row. Name, club and category are truncated with TroncaStringa to fixed widths so
        /// they do not run into the next column.
        /// </summary>
        private void StampaAtletaGrigliaMinuti(XGraphics gfx, ref double y, DatiAtleta atleta, bool stampaPercorso)
        {
            gfx.DrawString(atleta.Pettorale.ToString().Trim(), Font, XBrushes.Black, 1.6, y);
            gfx.DrawString(atleta.CalleRo.ToString().Trim(), Font, XBrushes.Black, 3.0, y);
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome().Trim(), 5.0), Font, XBrushes.Black, 4.7, y);
            // The club column narrows from 4.9 to 3.9 when an extra column (Backup or Percorso)
            // follows it.
            var widthDestra = stampaPercorso || MyEngine.Instance.Opzioni.StampaGrigliaCard2 ? 3.9 : 4.9;
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.Societa.Trim(), widthDestra), Font, XBrushes.Black, 9.6, y);

            if (MyEngine.Instance.Opzioni.StampaGrigliaCard2)
            {
                gfx.DrawString(TroncaStringa(gfx, FontSmall, Gara.GetNomeCategoria(atleta.Categoria.Trim()), 2), FontSmall, XBrushes.Black, 13.8, y);
                gfx.DrawString(TroncaStringa(gfx, FontSmall, atleta.CalleRo2.ToString(), 2.0), FontSmall, XBrushes.Black, 15.8, y);
            }
            else if (stampaPercorso)
            {
                gfx.DrawString(TroncaStringa(gfx, FontSmall, Gara.GetNomeCategoria(atleta.Categoria.Trim()), 2), FontSmall, XBrushes.Black, 13.8, y);
                gfx.DrawString(TroncaStringa(gfx, FontSmall, atleta.Percorso.Trim(), 2.0), FontSmall, XBrushes.Black, 15.8, y);
            }
            else
            {
                gfx.DrawString(TroncaStringa(gfx, Font, Gara.GetNomeCategoria(atleta.Categoria.Trim()), 3), Font, XBrushes.Black, 14.8, y);
            }

            double v = stampaPercorso ? 0.5 : 0.0;
            // Empty boxes under PA, NP and MO are left to be ticked by hand on the printed sheet.
            gfx.DrawString("[  ]", Font, XBrushes.Black, 17.8 + v, y);
            gfx.DrawString("[  ]", Font, XBrushes.Black, 18.4 + v, y);
            gfx.DrawString("[  ]", Font, XBrushes.Black, 19.0 + v, y);
            y += ROW_HEIGHT;
        }

        /// <summary>
        /// Draws a horizontal rule at y, then the start time one row lower, leaving y two rows
        /// below where it began.
        /// </summary>
        private void RigaMinuto(XGraphics gfx, TimeSpan tempo, ref double y)
        {

            XPen penTransp = new XPen(XColors.Black, 0.05);
            gfx.DrawLine(penTransp, 1.4, y, 19.6, y);
            y += ROW_HEIGHT;




            // In Assoluto mode the race start is added to the time. For example, 0:12 with a
            // race start of 10:00 prints 10:12.
            if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
            {

                tempo = tempo.Add(Gara.TempoPartenza);
            }

            // The time is formatted with Utils.Instance.TsToString, the same formatter used for
            // the first-start label in GetPartenzaIntestazione.
            string ora = Utils.Instance.TsToString(tempo);

            gfx.DrawString(ora, FontHeader11B, XBrushes.Black, 1.5, y);
            y += ROW_HEIGHT;
        }
        #endregion

        #region Griglia Società

        /// <summary>
        /// Prints one club: a heading line, column headings, one row per entrant, then the total
        /// fee with the entrant count and an optional signature block. y, gfx, page and
        /// cambioPagina are shared with the caller, so the next club continues on the same page
        /// below this one. dataStampa becomes the print date of any page created here.
        /// </summary>
        private void CreaPdfGrigliaSocieta(PdfDocument document, DatiSocieta soc, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, bool stampaPagato = false, bool stampaVacanti = true, bool stampaQuote = true, bool listaIscritti = false)
        {
            double totale = 0f;

            // In Assoluto mode, GetTempoPartenza is asked for absolute start times; otherwise the
            // flag is false.
            bool partenzeAnticipate = MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto;
            string partenzaString = GetPartenzaIntestazione();


            // A new page opens when less than 1.2 remains for the club heading and column
            // headings. With y at STOP_Y_AREA, this also creates the first page.
            if (y + 1.2 >= STOP_Y_AREA)
            {
                CreatePage(document, !listaIscritti ? LMP.T("GRIGLIA DI PARTENZA", null) : LMP.T("ELENCO ISCRITTI", null), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y = y + ROW_HEIGHT;
            }

            gfx.DrawString(GetStringSocieta(soc), FontIntestazioneUnicode, XBrushes.Black, 2, y);
            if (!string.IsNullOrEmpty(partenzaString) && !listaIscritti)
            {
                DrawTextRight(gfx, Font, 20, y, partenzaString);
            }
            y += 0.8;
            // The list here includes vacant places; they are dropped inside the loop when
            // stampaVacanti is false, so they are neither printed nor added to the total.
            var atleti = Gara.GetAtletiSocieta(soc);

            IntestazioneGrigliaSocieta(gfx, ref y, stampaPagato, Gara.IsMain, stampaQuote);
            y += ROW_HEIGHT;

            // Row order comes from OrdineStampaGrigliaSocieta; any other value leaves the order
            // returned by GetAtletiSocieta.
            switch (MyEngine.Instance.Opzioni.OrdineStampaGrigliaSocieta)
            {
                case TypeOrdineStampaGriglia.Tempo:
                    Gara.OrdinaTempiGriglia(atleti);
                    break;
                case TypeOrdineStampaGriglia.Pettorale:
                    atleti.Sort(new OrdinaPettorale());
                    break;
                case TypeOrdineStampaGriglia.Nome:
                    atleti.Sort(new OrdinaPerNome());
                    break;
            }


            foreach (DatiAtleta atl in atleti)
            {
                if (!stampaVacanti && atl.Vacante)
                {
                    continue;
                }
                // Set after a page break below. The club name and column headings are redrawn
                // before the first row on the new page.
                if (cambioPagina)
                {
                    gfx.DrawString(GetStringSocieta(soc), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    y += 0.8;
                    IntestazioneGrigliaSocieta(gfx, ref y, stampaPagato, Gara.IsMain, stampaQuote);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }



                gfx.DrawString(atl.GetPettorale(Gara), Font, XBrushes.Black, 1.6, y);
                gfx.DrawString(atl.CalleRo.ToString(), Font, XBrushes.Black, 3.1, y);
                gfx.DrawString(TroncaStringa(gfx, Font, atl.GetNome(), 4.5), Font, XBrushes.Black, 5.1, y);

                // In a main race the fourth column lists the entrant's races. Otherwise it shows
                // the start time, "Libera" for categories with free start, or nothing at all for
                // an entrant list.
                if (Gara.IsMain)
                {
                    gfx.DrawString(GetGareIscritto(atl), Font, XBrushes.Black, 9.6, y);
                }
                else
                {
                    if (!listaIscritti)
                    {
                        var cat = Gara.GetCategoria(atl.Categoria);
                        if (cat != null && cat.PartenzaLibera)
                        {
                            gfx.DrawString(LMP.T("Libera", null), Font, XBrushes.Black, 9.6, y);
                        }
                        else
                        {
                            gfx.DrawString(GetTempoPartenza(atl, partenzeAnticipate, false), Font, XBrushes.Black, 9.6, y);
                        }
                    }
                }
                // The category column is narrower (2.8 instead of 3.6) when the fee column follows
                // it.
                gfx.DrawString(TroncaStringa(gfx, Font, Gara.GetNomeCategoria(atl.Categoria.Trim()), stampaQuote ? 2.8 : 3.6), Font, XBrushes.Black, 11.1, y);
                if (stampaQuote)
                {
                    DrawTextRight(gfx, Font, 14.8, y, string.Format("{0:F2}", atl.Quota));
                    if (stampaPagato)
                    {
                        // A zero fee counts as paid, so free entries also get the "x" mark.
                        if (atl.Pagato || atl.Quota == 0)
                        {
                            gfx.DrawString("x", Font, XBrushes.Black, 15.1, y);
                        }
                    }
                }

                // Stampo i noleggi
                var noleggiTesto = "";
                // Checks four rental slots. A slot is listed only if the race defines it and the
                // entrant has it, and descriptions are joined with commas, for example "Chip,
                // Pettorale".
                for (int i = 0; i < 4; i++)
                {
                    if (Gara.Noleggi[i] != null && atl.Noleggi[i])
                    {
                        noleggiTesto += (String.IsNullOrEmpty(noleggiTesto) ? "" : ", ") + Gara.Noleggi[i].Descrizione;
                    }
                }
                gfx.DrawString(noleggiTesto, Font, XBrushes.Black, stampaPagato ? 15.7 : 15.1, y);





                // The total accumulates every printed row's fee, including rows where stampaQuote
                // hides the amount.
                totale += atl.Quota;
                y += ROW_HEIGHT;

                // The page break happens right after a row, and cambioPagina defers the headings
                // until another row actually needs them. If this was the last row, the footer
                // prints the continuation heading instead.
                if (y + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    cambioPagina = true;
                    CreatePage(document, !listaIscritti ? LMP.T("GRIGLIA DI PARTENZA", null) : LMP.T("ELENCO ISCRITTI", null), dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                }
            }

            // Room needed for the footer: 4 units with the signature block, 2 without.
            var mancanti = MyEngine.Instance.Opzioni.StampaFirmaSocieta ? 4 : 2;

            // When the footer does not fit, it moves to a new page under the club name followed by
            // "...". In this branch the total line prints even when stampaQuote is false.
            if (y + mancanti >= STOP_Y_AREA)
            {
                y = y + 0.8;

                CreatePage(document, !listaIscritti ? LMP.T("GRIGLIA DI PARTENZA", null) : LMP.T("ELENCO ISCRITTI", null), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;

                gfx.DrawString(GetStringSocieta(soc, "..."), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                y = y + 0.8;

                gfx.DrawString(LMP.T("TOTALE:", null), Font, XBrushes.Black, 11.1, y);
                DrawTextRight(gfx, Font, 14.8, y, string.Format("{0:F2}", totale));
                gfx.DrawString(GetIscritti(atleti, stampaVacanti), Font, XBrushes.Black, 18, y);
                y += ROW_HEIGHT;

                if (MyEngine.Instance.Opzioni.StampaFirmaSocieta)
                {
                    StampaFirma(gfx, ref y, totale);
                }

                y += 0.8;
            }
            else
            {
                // A page break after the last row left a fresh page with no club name, so the
                // continuation heading is drawn above the totals.
                if (cambioPagina)
                {
                    gfx.DrawString(GetStringSocieta(soc, "..."), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    y += 0.8;
                }

                if (stampaQuote)
                {
                    gfx.DrawString(LMP.T("TOTALE:", null), Font, XBrushes.Black, 11.1, y);
                    DrawTextRight(gfx, Font, 14.8, y, string.Format("{0:F2}", totale));
                    gfx.DrawString(GetIscritti(atleti, stampaVacanti), Font, XBrushes.Black, 18, y);
                    y += ROW_HEIGHT;
                }

                if (MyEngine.Instance.Opzioni.StampaFirmaSocieta)
                {
                    StampaFirma(gfx, ref y, totale);
                }

                y += 0.8;
            }
        }

        /// <summary>
        /// Draws the column labels for the club table at the same x positions used by the rows in
        /// CreaPdfGrigliaSocieta, then advances y one row. The Noleggio column moves right by 0.6
        /// when the paid column is present, matching the row layout.
        /// </summary>
        private void IntestazioneGrigliaSocieta(XGraphics gfx, ref double y, bool stampaPagato, bool isMain, bool stampaQuote)
        {

            var font = FontHeader10B;
            gfx.DrawString(LMP.T("Pett.", null), font, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("SI", null), font, XBrushes.Black, START_Y_AREA_PRINT, y);
            gfx.DrawString(LMP.T("Nome", null), font, XBrushes.Black, 5.1, y);

            if (isMain)
            {
                gfx.DrawString(LMP.T("Gare", null), font, XBrushes.Black, 9.6, y);
            }
            else
            {
                gfx.DrawString(LMP.T("Partenza", null), font, XBrushes.Black, 9.6, y);
            }
            gfx.DrawString(LMP.T("Categoria", null), font, XBrushes.Black, 11.1, y);
            if (stampaQuote)
            {
                DrawTextRight(gfx, font, 14.8, y, LMP.T("Quota", null));
                if (stampaPagato)
                {
                    gfx.DrawString(LMP.T("P.", null), font, XBrushes.Black, 15.1, y);
                }
            }

            gfx.DrawString(LMP.T("Noleggio", null), font, XBrushes.Black, stampaPagato ? 15.7 : 15.1, y);
            y += ROW_HEIGHT;
        }

        #endregion


        #region Funzioni comuni


        /// <summary>
        /// Returns the first-start label for club headings, such as "Prima Partenza: " plus the
        /// race start time, only in Intestazione mode. In every other mode it returns an empty
        /// string, and CreaPdfGrigliaSocieta then draws nothing.
        /// </summary>
        public string GetPartenzaIntestazione()
        {
            if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Intestazione)
            {
                return String.Format("{0}: {1}", LMP.T("Prima Partenza", null), Utils.Instance.TsToString(Gara.TempoPartenza));
            }

            return "";
        }
        #endregion
    }

}
