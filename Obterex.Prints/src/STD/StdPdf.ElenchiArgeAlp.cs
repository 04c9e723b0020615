/*
 * Renders competition listings into PDF files with PdfSharp; each public method builds one whole
 * document: the ArgeAlp team standings, a list of chosen athletes, the registered clubs with fees,
 * the issued receipts, the rental cards, and the control points by course or category. Every
 * method follows the same sequence: InizializzaPdf opens the document, CreatePage adds a page and
 * hands back its XGraphics, rows are drawn while a running vertical position posY moves down,
 * PrintPagesNo is applied to Gfxs, and the document is saved to the given path. Layout constants
 * such as START_Y_AREA_PRINT, STOP_Y_AREA and ROW_HEIGHT and the fonts are shared members of the
 * partial class. Multi-page lists test posY against STOP_Y_AREA and, on a new page, reset posY and
 * redraw the column headers.
 */
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Managers;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;

namespace Obterex.Prints.STD
{
    /// <summary>
    /// Generatore PDF per gare standard
    /// </summary>
    public partial class StdPdf
    {
        #region Metodi pubblici
        /// <summary>
        /// Draws three tables on the single page created below: relay points per team by relay
        /// category, individual points per team by individual and elite category, and the final
        /// standing with relay, individual and overall totals. posY only increases and no further
        /// page is opened, so every row of the three tables is drawn on that one page. Any
        /// exception, including one raised while saving, is caught and turned into false; true
        /// means the file was saved.
        /// </summary>
        public bool ExpPDFClassificaArgeAlp(ArgeAlp manager, string strPercorsoFilePdf, string intestazione)
        {
            try
            {
                DateTime ultimoAggiornamento = DateTime.Now;

                //creo il documento pdf
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));

                XGraphics gfx = null;
                PdfPage page = null;

                double posY = STOP_Y_AREA;

                CreatePage(document, GetTestoClassifica(false), ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);

                posY = START_Y_AREA_PRINT;

                // When the StampaBandiera option is on, team names are cut to 4.9 wide instead of
                // 5.3; StampaNazione draws the nation at 6.4 in both cases.
                bool HMMode = MyEngine.Instance.Opzioni.StampaBandiera;
                double TroncaNome = HMMode ? 4.9 : 5.3;

                //Prima tabella, staffetta
                gfx.DrawString(LMP.T("Staffetta"), FontTermica14B, XBrushes.Black, 1, posY);
                // Each table title is followed by a 0.6 step and each column header line by a 0.5
                // step before the rows start.
                posY += 0.6;
                gfx.DrawString(LMP.T("Team"), FontTermica12B, XBrushes.Black, 1, posY);
                for (int i = 0; i < manager.CategorieStaffetta.Count; i++)
                {
                    string cat = manager.CategorieStaffetta[i];
                    // Only the two elite relay category names are shortened, to HE and DE, for the
                    // header. Every relay column is 0.6 wide, so column i starts at 7.0 + 0.6·i;
                    // for example, the third column (i = 2) starts at 8.2.
                    if (cat == "H ELITE") cat = "HE";
                    if (cat == "D ELITE") cat = "DE";
                    gfx.DrawString(cat, FontSmall, XBrushes.Black, 7.0 + (i * 0.6), posY);
                }
                // The total header follows the last category column: with 5 relay categories it is
                // at 7.6 + 3.0 = 10.6.
                gfx.DrawString(LMP.T("Tot"), FontTermica12B, XBrushes.Black, 7.6 + manager.CategorieStaffetta.Count * 0.6, posY);
                posY += 0.5;
                // GetPosizioni supplies the relay ranking rows, one per team, in the order they
                // are printed.
                foreach (DatiPuntiArgeAlp item in manager.GetPosizioni(Engine.Enums.TypeClassificaArgeAlp.Staffetta))
                {
                    //Nome
                    string str = TroncaStringa(gfx, FontTermica12, item.Team.Nome, TroncaNome);
                    gfx.DrawString(str, FontTermica12, XBrushes.Black, 1, posY);
                    StampaNazione(gfx, item.Team.Nazione, 6.4, posY);
                    for (int i = 0; i < manager.CategorieStaffetta.Count; i++)
                    {
                        // Points are looked up in PuntiCategoriaS by the full category name, so
                        // the HE/DE shortening above does not affect the lookup. A team without
                        // points in a category gets a dash. Values are right-aligned at 7.4 +
                        // 0.6·i, ending 0.4 past the start of that column's header.
                        if (item.PuntiCategoriaS.TryGetValue(manager.CategorieStaffetta[i], out double points))
                            DrawTextRight(gfx, Font, 7.4 + (i * 0.6), posY, points.ToString());
                        else
                            DrawTextRight(gfx, Font, 7.4 + (i * 0.6), posY, "-");
                    }

                    // The relay total PuntiS is right-aligned at 8.2 + 0.6·count, which is 0.6
                    // past the start of the Tot header.
                    DrawTextRight(gfx, FontTermica12B, 8.2 + (manager.CategorieStaffetta.Count * 0.6), posY, item.PuntiS.ToString());

                    posY += ROW_HEIGHT;
                }
                posY += 0.8;

                //Prima tabella, individuale
                gfx.DrawString(LMP.T("Individuale"), FontTermica14B, XBrushes.Black, 1, posY);
                posY += 0.6;
                gfx.DrawString(LMP.T("Team"), FontTermica12B, XBrushes.Black, 1, posY);
                // Individual category columns step by dvstep (0.45). Each elite column is wider
                // (divstep 1.0) because it holds two values, the second half a step to the right.
                double dvstep = 0.45;
                double divstep = 1.0;
                for (int i = 0; i < manager.CategorieIndividuale.Count; i++)
                {
                    string cat = manager.CategorieIndividuale[i];
                    gfx.DrawString(cat, FontSmall, XBrushes.Black, 7.0 + (i * dvstep), posY);
                }
                for (int i = 0; i < manager.CategorieElite.Count; i++)
                {
                    string cat = manager.CategorieElite[i];
                    // Elite headers start 0.4 after all the individual columns: with 8 individual
                    // categories, the first elite header is at 7.4 + 3.6 = 11.0 and the next at
                    // 12.0.
                    gfx.DrawString(cat, FontSmall, XBrushes.Black, 7.4 + (manager.CategorieIndividuale.Count * dvstep) + (i * divstep), posY);
                }
                // The Tot header follows both groups: with 8 individual and 2 elite categories it
                // is at 7.8 + 3.6 + 2.0 = 13.4.
                gfx.DrawString(LMP.T("Tot"), FontSmall, XBrushes.Black, 7.8 + (manager.CategorieIndividuale.Count * dvstep) + (manager.CategorieElite.Count * divstep), posY);
                posY += 0.5;
                foreach (DatiPuntiArgeAlp item in manager.GetPosizioni(Engine.Enums.TypeClassificaArgeAlp.Individuale))
                {
                    //Nome
                    string str = TroncaStringa(gfx, FontTermica12, item.Team.Nome, TroncaNome);
                    gfx.DrawString(str, FontTermica12, XBrushes.Black, 1, posY);
                    StampaNazione(gfx, item.Team.Nazione, 6.4, posY);
                    // offset holds the number of individual columns and shifts the elite cells and
                    // the total to the right of them.
                    int offset;
                    // Individual category points come from PuntiCategoriaI and are printed with
                    // default ToString formatting, or as a dash when the team has no entry.
                    for (int i = 0; i < manager.CategorieIndividuale.Count; i++)
                    {
                        if (item.PuntiCategoriaI.TryGetValue(manager.CategorieIndividuale[i], out double points))
                            DrawTextRight(gfx, FontSmall, (7.4 + (i * dvstep)), posY, points.ToString());
                        else
                            DrawTextRight(gfx, FontSmall, (7.4 + (i * dvstep)), posY, "-");
                    }
                    offset = manager.CategorieIndividuale.Count;
                    for (int i = 0; i < manager.CategorieElite.Count; i++)
                    {
                        string cat = manager.CategorieElite[i];
                        if (item.PuntiCategoriaI.TryGetValue(cat, out double points))
                        {
                            // The first elite value, keyed by the plain category name, is printed
                            // with one decimal using the invariant culture, so 12.34 becomes
                            // "12.3" with a decimal point. With offset 8 and i = 0 it is
                            // right-aligned at 7.6 + 3.6 = 11.2.
                            DrawTextRight(gfx, FontSmall, 7.6 + (offset * dvstep) + (i * divstep), posY, string.Format(CultureInfo.InvariantCulture, "{0:F1}", points));
                        }
                        else
                            DrawTextRight(gfx, FontSmall, 7.6 + (offset * dvstep) + (i * divstep), posY, "-");
                        // The second elite value for the same category is stored in the same
                        // dictionary under the name with "##2" appended. It is drawn divstep / 2
                        // (0.5) further right, at 11.7 in the example above.
                        cat += "##2";
                        if (item.PuntiCategoriaI.TryGetValue(cat, out points))
                        {
                            DrawTextRight(gfx, FontSmall, 7.6 + (offset * dvstep) + (i * divstep) + divstep / 2, posY, string.Format(CultureInfo.InvariantCulture, "{0:F1}", points));
                        }
                        else
                            DrawTextRight(gfx, FontSmall, 7.6 + (offset * dvstep) + (i * divstep) + divstep / 2, posY, "-");
                    }
                    // The individual total PuntiI follows the elite columns: with offset 8 and 2
                    // elite categories it is right-aligned at 8.2 + 3.6 + 2.0 = 13.8.
                    DrawTextRight(gfx, FontTermica12B, 8.2 + (offset * dvstep) + (manager.CategorieElite.Count * divstep), posY, string.Format("{0:F1}", item.PuntiI));

                    posY += ROW_HEIGHT;
                }
                posY += 0.8;

                //Seconda tabella
                gfx.DrawString(LMP.T("Classifica") + " " + intestazione, FontTermica14B, XBrushes.Black, 1, posY);
                posY += 0.6;
                gfx.DrawString(LMP.T("Team"), FontTermica12B, XBrushes.Black, 1, posY);
                gfx.DrawString(LMP.T("Staffetta"), FontSmall, XBrushes.Black, 7, posY);
                gfx.DrawString(LMP.T("Individuale"), FontSmall, XBrushes.Black, 10, posY);
                gfx.DrawString(LMP.T("Totale"), FontSmall, XBrushes.Black, 13, posY);
                posY += 0.5;
                // The final table uses fixed columns: the relay, individual and overall totals are
                // right-aligned at 8, 11 and 14, one unit past their headers at 7, 10 and 13, each
                // with one decimal.
                foreach (DatiPuntiArgeAlp item in manager.GetPosizioni(Engine.Enums.TypeClassificaArgeAlp.Finale))
                {
                    //Nome
                    string str = TroncaStringa(gfx, FontTermica12, item.Team.Nome, TroncaNome);
                    gfx.DrawString(str, FontTermica12, XBrushes.Black, 1, posY);
                    StampaNazione(gfx, item.Team.Nazione, 6.4, posY);
                    DrawTextRight(gfx, FontTermica12, 8, posY, string.Format("{0:F1}", item.PuntiS));
                    DrawTextRight(gfx, FontTermica12, 11, posY, string.Format("{0:F1}", item.PuntiI));
                    DrawTextRight(gfx, FontTermica12B, 14, posY, string.Format("{0:F1}", item.PuntiTotali));

                    posY += ROW_HEIGHT;
                }

                // Page numbering runs after all drawing and before the save, once no more pages
                // will be added.
                PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);

                return true;
            }
            catch
            {
                // The caller only receives false; the exception itself is discarded.
                return false;
            }
        }

        /// <summary>
        /// Esporta su PDF la lista degli atleti selezionati
        /// </summary>
        /// <param name="strPercorsoFilePdf">Path del file PDF di esportazione</param>
        /// <param name="include">Atleti da esportare</param>
        /// <param name="stampaTempi">Stampa anche i tempi</param>
        public bool StampaSelezionati(string strPercorsoFilePdf, List<DatiAtleta> include, bool stampaTempi = true, string titolo = "LISTA ATLETI")
        {
            // Prints one row per athlete in the order of include, with bib, card, name, club and
            // category, plus start, finish and total times when stampaTempi is set. The method
            // returns false only when InizializzaPdf gives no document.
            DateTime ultimoAggiornamento = DateTime.Now;

            double posY = START_Y_AREA_PRINT;

            //creo il documento pdf
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Lista"));
            if (document is null) return false;

            PdfPage page = null;
            XGraphics gfx = null;

            // The first page is created before the loop, so an empty include still produces a page
            // with the column headers.
            CreatePage(document, titolo, ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);

            //metto un'intestazione alle colonne
            posY = START_Y_AREA_PRINT;
            gfx.DrawString("Nr", Font, XBrushes.Black, 1.0, posY);
            gfx.DrawString("Pett", Font, XBrushes.Black, 1.2, posY);
            gfx.DrawString("CalleRo", Font, XBrushes.Black, 2.0, posY);
            gfx.DrawString("Atleta", Font, XBrushes.Black, 3.5, posY);
            gfx.DrawString("Società", Font, XBrushes.Black, 8.0, posY);
            gfx.DrawString("Cat", Font, XBrushes.Black, 13.0, posY);
            if (stampaTempi)
            {
                gfx.DrawString("Partenza", FontSmall, XBrushes.Black, 15.8, posY);
                gfx.DrawString("Arrivo", FontSmall, XBrushes.Black, 17.3, posY);
                gfx.DrawString("Tempo", FontSmall, XBrushes.Black, 18.8, posY);
            }
            posY += ROW_HEIGHT;

            // nAtleta is the printed running number, not the bib, and it keeps counting across
            // page breaks.
            int nAtleta = 1;

            foreach (DatiAtleta atleta in include)
            {
                // The check runs before a row is drawn. If that row would reach STOP_Y_AREA, a new
                // page is opened and the first page's headers are repeated, so any header change
                // must be made in both places.
                if (posY + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    //cambio pagina.......
                    CreatePage(document, titolo, ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);

                    //metto un'intestazione alle colonne
                    posY = START_Y_AREA_PRINT;
                    gfx.DrawString("Nr", Font, XBrushes.Black, 1.0, posY);
                    gfx.DrawString("Pett", Font, XBrushes.Black, 1.2, posY);
                    gfx.DrawString("CalleRo", Font, XBrushes.Black, 2.0, posY);
                    gfx.DrawString("Atleta", Font, XBrushes.Black, 3.5, posY);
                    gfx.DrawString("Società", Font, XBrushes.Black, 8.0, posY);
                    gfx.DrawString("Cat", Font, XBrushes.Black, 13.0, posY);
                    if (stampaTempi)
                    {
                        gfx.DrawString("Partenza", FontSmall, XBrushes.Black, 15.8, posY);
                        gfx.DrawString("Arrivo", FontSmall, XBrushes.Black, 17.3, posY);
                        gfx.DrawString("Tempo", FontSmall, XBrushes.Black, 18.8, posY);
                    }
                    posY += ROW_HEIGHT;
                }

                // The running number is right-aligned to end at 1.0, just left of the bib column
                // that starts at 1.2.
                DrawTextRight(gfx, FontSmall, 1.0, posY, nAtleta.ToString());
                gfx.DrawString(atleta.Pettorale.ToString(), FontSmall, XBrushes.Black, 1.2, posY);
                gfx.DrawString(atleta.CalleRo.ToString(), FontSmall, XBrushes.Black, 2.0, posY);
                // Name, club and category are trimmed, then cut to 4.5, 4.9 and 2.8 wide, so each
                // ends before the next column: 3.5 + 4.5 = 8.0, 8.0 + 4.9 = 12.9 and 13.0 + 2.8 =
                // 15.8, where the times begin.
                string str = TroncaStringa(gfx, FontSmall, atleta.GetNome().Trim(), 4.5);
                gfx.DrawString(str, FontSmall, XBrushes.Black, 3.5, posY);
                str = TroncaStringa(gfx, FontSmall, atleta.GetNomeSocieta().Trim(), 4.9);
                gfx.DrawString(str, FontSmall, XBrushes.Black, 8.0, posY);
                str = TroncaStringa(gfx, FontSmall, atleta.Categoria.Trim(), 2.8);
                gfx.DrawString(str, FontSmall, XBrushes.Black, 13.0, posY);
                if (stampaTempi)
                {
                    gfx.DrawString(Utils.Instance.TsToString(atleta.TempoPartenza), FontSmall, XBrushes.Black, 15.8, posY);
                    gfx.DrawString(Utils.Instance.TsToString(atleta.TempoArrivo), FontSmall, XBrushes.Black, 17.3, posY);
                    gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale), FontSmall, XBrushes.Black, 18.8, posY);
                }
                nAtleta++;
                posY += ROW_HEIGHT;
            }

            PrintPagesNo(Gfxs);
            //salvo il documento
            document.Save(strPercorsoFilePdf);

            return true;
        }

        /// <summary>
        /// Esporta su PDF l'elenco delle squadre iscritte
        /// </summary>
        /// <param name="strPercorsoFilePdf">Percorso del file PDF di esportazione</param>
        /// <param name="stampaIncassato">Specifica se si deve stampare o meno l'incassato</param>
        public bool StampaElencoSocieta(string strPercorsoFilePdf, bool stampaIncassato = false)
        {
            // Lists the clubs from Gara.GetSocietaIscritte with a progressive number, nation,
            // code, name, fee, athlete count, a paid box, an optional stamp-duty box and an
            // optional collected amount, then a TOTAL row. Fees, payments, athletes and stamp
            // boxes are summed while the rows are drawn.
            DateTime ultimoAggiornamento = DateTime.Now;

            double posY = START_Y_AREA_PRINT;
            // Pages are opened lazily: isNewPage makes the loop create a page and its headers just
            // before the next row, so no empty trailing page follows the last club.
            bool isNewPage = true;

            //creo il documento pdf
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Elenco Società"));
            if (document is null) return false;

            PdfPage page = null;
            XGraphics gfx = null;

            double sommaQuote = 0.0;
            double sommaPagato = 0.0;
            int sommaAtleti = 0;
            int sommaMarcheDaBollo = 0;
            // taggr is the progressive number, printed with three digits (7 becomes "007") and
            // continued across pages.
            int taggr = 1;

            List<DatiSocieta> lista = Gara.GetSocietaIscritte();

            foreach (DatiSocieta soc in lista)
            {
                if (isNewPage)
                {
                    CreatePage(document, LMP.T("ELENCO SOCIETA'"), ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);

                    posY = START_Y_AREA_PRINT;
                    gfx.DrawString(LMP.T("Prog."), Font, XBrushes.Black, 2.0, posY);
                    gfx.DrawString(LMP.T("Naz."), Font, XBrushes.Black, 2.8, posY);
                    gfx.DrawString(LMP.T("Cod."), Font, XBrushes.Black, 3.5, posY);
                    gfx.DrawString(LMP.T("Società"), Font, XBrushes.Black, 4.5, posY);
                    gfx.DrawString(LMP.T("Quota"), Font, XBrushes.Black, 12.5, posY);
                    gfx.DrawString(LMP.T("Iscritti"), Font, XBrushes.Black, 14.0, posY);
                    gfx.DrawString(LMP.T("Pagato"), Font, XBrushes.Black, 15.5, posY);
                    if (MyEngine.Instance.Opzioni.StampaMarcaDaBollo)
                        gfx.DrawString(LMP.T("Bollo"), Font, XBrushes.Black, 16.8, posY);
                    if (stampaIncassato)
                        gfx.DrawString(LMP.T("Incassato"), Font, XBrushes.Black, 17.7, posY);
                    posY += ROW_HEIGHT;

                    isNewPage = false;
                }
                DrawTextRight(gfx, FontSmall, 2.1, posY, string.Format("{0:D3}", taggr));
                taggr++;
                gfx.DrawString(soc.Nazione, FontSmall, XBrushes.Black, 2.9, posY);
                // Codes of 10000 or more are printed as they are. Smaller ones are zero-padded to
                // four digits, so 42 becomes "0042", and are drawn with Font rather than
                // FontSmall.
                if (soc.Codice >= 10000)
                    gfx.DrawString(soc.Codice.ToString(), FontSmall, XBrushes.Black, 3.6, posY);
                else
                    gfx.DrawString(string.Format("{0:D4}", soc.Codice), Font, XBrushes.Black, 3.6, posY);
                string str = TroncaStringa(gfx, Font, soc.Nome, 7.8);
                gfx.DrawString(str, Font, XBrushes.Black, 4.6, posY);
                DrawTextRight(gfx, Font, 13.7, posY, string.Format("{0:F2}", soc.Quota));
                DrawTextRight(gfx, FontSmall, 14.9, posY, soc.ContAtleti.ToString());
                sommaAtleti += soc.ContAtleti;
                if (stampaIncassato)
                {
                    // With stampaIncassato, the paid box shows [x] when QuotaPagato equals Quota,
                    // [ ] when nothing was paid, and [/] for any other amount. For example, Quota
                    // 50.00 with QuotaPagato 20.00 gives [/], and a club with Quota 0 and nothing
                    // paid matches the first test and gets [x].
                    if (soc.QuotaPagato == soc.Quota)
                        gfx.DrawString("[x]", Font, XBrushes.Black, 15.6, posY);
                    else if (soc.QuotaPagato == 0.0)
                        gfx.DrawString("[ ]", Font, XBrushes.Black, 15.6, posY);
                    else
                        gfx.DrawString("[/]", Font, XBrushes.Black, 15.6, posY);
                }
                else
                {
                    // Without stampaIncassato the box is always drawn empty, whatever has been
                    // paid.
                    gfx.DrawString("[ ]", Font, XBrushes.Black, 15.6, posY);
                }

                if (MyEngine.Instance.Opzioni.StampaMarcaDaBollo)
                {
                    // A club is marked when its fee reaches LimiteMarcaDaBollo; a fee exactly
                    // equal to the limit is also marked and added to sommaMarcheDaBollo.
                    if (soc.Quota >= MyEngine.Instance.Opzioni.LimiteMarcaDaBollo)
                    {
                        gfx.DrawString("[x]", Font, XBrushes.Black, 16.9, posY);
                        sommaMarcheDaBollo++;
                    }
                    else
                        gfx.DrawString("[ ]", Font, XBrushes.Black, 16.9, posY);
                }

                if (stampaIncassato)
                    DrawTextRight(gfx, Font, 18.9, posY, string.Format("{0:F2}", soc.QuotaPagato));

                posY += ROW_HEIGHT;

                // These sums grow for every club regardless of which optional columns are shown,
                // so sommaPagato is also computed when it is not printed.
                sommaQuote += soc.Quota;
                sommaPagato += soc.QuotaPagato;

                // The page-end test runs after the row is drawn, so the flag only takes effect if
                // another club follows.
                if (posY + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    isNewPage = true;
                }
            }

            posY += 0.2;

            // gfx is still null only when no club was listed. A page is then created without
            // column headers, holding just the TOTAL row with zero sums.
            if (gfx is null)
            {
                CreatePage(document, LMP.T("ELENCO SOCIETA'"), ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);

                posY = START_Y_AREA_PRINT;
            }

            // The totals row sits 0.2 below the last row and reuses the row column positions: fees
            // at 13.7, athletes at 14.9, stamps at 16.9 and collected amount at 18.9.
            gfx.DrawString(LMP.T("TOTALE"), Font, XBrushes.Black, 8.0, posY);
            DrawTextRight(gfx, Font, 13.7, posY, string.Format("{0:F2}", sommaQuote));
            if (MyEngine.Instance.Opzioni.StampaMarcaDaBollo)
                gfx.DrawString(sommaMarcheDaBollo.ToString(), Font, XBrushes.Black, 16.9, posY);
            if (stampaIncassato)
                DrawTextRight(gfx, Font, 18.9, posY, string.Format("{0:F2}", sommaPagato));
            DrawTextRight(gfx, FontSmall, 14.9, posY, sommaAtleti.ToString());

            PrintPagesNo(Gfxs);
            //salvo il documento
            document.Save(strPercorsoFilePdf);

            return true;
        }

        /// <summary>
        /// Esporta su PDF l'elenco delle ricevute emesse
        /// </summary>
        /// <param name="strPercorsoFilePdf">Percorso del file PDF di esportazione</param>
        public bool StampaElencoRicevute(string strPercorsoFilePdf)
        {
            // Lists Gara.Ricevute in stored order with number, name, amount and a cancellation
            // mark, followed by the total of the receipts that are not cancelled.
            DateTime ultimoAggiornamento = DateTime.Now;

            double posY = START_Y_AREA_PRINT;
            bool isNewPage = true;

            //creo il documento pdf
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Elenco Ricevute"));
            if (document is null) return false;

            PdfPage page = null;
            XGraphics gfx = null;

            double sommaQuote = 0.0;

            foreach (DatiRicevuta ric in Gara.Ricevute)
            {
                // This uses the same lazy page opening as the club list: the page and header are
                // created only when a row is about to be drawn.
                if (isNewPage)
                {
                    CreatePage(document, LMP.T("ELENCO RICEVUTE"), ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);

                    posY = START_Y_AREA_PRINT;
                    gfx.DrawString(LMP.T("Numero"), Font, XBrushes.Black, 2.0, posY);
                    gfx.DrawString(LMP.T("Società"), Font, XBrushes.Black, 4.0, posY);
                    gfx.DrawString(LMP.T("Quota"), Font, XBrushes.Black, 14.0, posY);
                    gfx.DrawString(LMP.T("Annullata"), Font, XBrushes.Black, 16.0, posY);
                    posY += ROW_HEIGHT;

                    isNewPage = false;
                }
                DrawTextRight(gfx, Font, 3.0, posY, ric.Numero.ToString());
                string str = TroncaStringa(gfx, Font, ric.NomeElenco, 8);
                gfx.DrawString(str, Font, XBrushes.Black, 4.1, posY);
                DrawTextRight(gfx, Font, 15.2, posY, string.Format("{0:F2}", ric.Quota));
                // Cancelled receipts still show their amount but are left out of sommaQuote. For
                // example, receipts of 30.00 and 20.00 with the second cancelled give a total of
                // 30.00.
                if (ric.Annullata)
                    gfx.DrawString("Sì", Font, XBrushes.Black, 16.1, posY);
                else
                    sommaQuote += ric.Quota;

                posY += ROW_HEIGHT;

                if (posY + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    isNewPage = true;
                }
            }

            posY += 0.2;

            // With no receipts, only the TOTAL row showing 0.00 is printed, on a new page without
            // column headers.
            if (gfx is null)
            {
                CreatePage(document, LMP.T("ELENCO RICEVUTE"), ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);

                posY = START_Y_AREA_PRINT;
            }

            gfx.DrawString(LMP.T("TOTALE"), Font, XBrushes.Black, 8.0, posY);
            DrawTextRight(gfx, Font, 15.2, posY, string.Format("{0:F2}", sommaQuote));

            PrintPagesNo(Gfxs);
            //salvo il documento
            document.Save(strPercorsoFilePdf);

            return true;
        }

        /// <summary>
        /// Esporta su PDF l'elenco delle si card a noleggio
        /// </summary>
        /// <param name="strPercorsoFilePdf">Percorso destinazione file PDF</param>
        /// <param name="soloNoleggiate">True se si desidera stampare solo le card in noleggio, False per stampare anche quelle a stoccaggio</param>
        /// <returns>True se la stampa è avvenuta corretamente, false altrimenti</returns>
        public bool StampaCalleRo(string strPercorsoFilePdf, bool soloNoleggiate)
        {
            // Prints the rental cards from Gara.CalleroNoleggio in two side-by-side columns per
            // page. Each row has a running number, the card, boxes showing whether the card is
            // assigned to an athlete or free, and an empty box for the return. With
            // soloNoleggiate, only assigned cards are printed.
            DateTime ultimoAggiornamento = DateTime.Now;

            double posY = START_Y_AREA_PRINT;
            bool isNewPage = true;
            bool intestazione = true;

            //creo il documento pdf
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("CalleRo a Noleggio"));
            if (document is null) return false;

            PdfPage page = null;
            XGraphics gfx = null;

            // listaCalleRo starts as a copy of the rental cards and ends up holding only the free
            // ones, because each card found on an athlete is removed from it.
            List<int> listaCalleRo = new List<int>();
            listaCalleRo.AddRange(Gara.CalleroNoleggio);
            //controllo le CalleRo assegnate agli atleti
            foreach (DatiAtleta atl in Gara.Atleti.Values)
            {
                if (listaCalleRo.Contains(atl.CalleRo))
                    listaCalleRo.Remove(atl.CalleRo);
            }

            double x1 = 0.0;
            int i = 1;

            // The first page is made before the loop and isNewPage is cleared, so later pages come
            // only from the column switch below. With no card to print, the page holds only what
            // CreatePage draws.
            CreatePage(document, LMP.T("CARD A NOLEGGIO"), ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);

            isNewPage = false;
            foreach (int callero in Gara.CalleroNoleggio)
            {
                // Free cards are the ones still in listaCalleRo. In this mode they are skipped
                // entirely and do not use up a running number.
                if (soloNoleggiate == true && listaCalleRo.Contains(callero) == true)
                    continue;

                if (isNewPage)
                {
                    CreatePage(document, LMP.T("CARD A NOLEGGIO"), ultimoAggiornamento, out page, out gfx, PageOrientation.Portrait);
                    isNewPage = false;
                }

                //Stampo le intestazioni
                if (intestazione)
                {
                    // Headers are drawn at the top of every column, left or right, because
                    // intestazione is set again whenever a column fills. Resetting posY here is
                    // what moves a new column back to the top.
                    posY = START_Y_AREA_PRINT;
                    gfx.DrawString(LMP.T("Card"), FontHeader10B, XBrushes.Black, x1 + 2, posY);
                    gfx.DrawString(LMP.T("Assegnata"), FontSmall, XBrushes.Black, x1 + 5, posY);
                    gfx.DrawString(LMP.T("Libera"), FontSmall, XBrushes.Black, x1 + STAT_COL_WIDTH, posY);
                    gfx.DrawString(LMP.T("Ritirata"), FontSmall, XBrushes.Black, x1 + 8.2, posY);
                    posY += ROW_HEIGHT + 0.3;
                    intestazione = false;
                }

                DrawTextRight(gfx, FontSmall, x1 + 1.5, posY, i.ToString());
                DrawTextRight(gfx, FontHeader10B, x1 + 3.5, posY, callero.ToString());
                // The two boxes are mutually exclusive: an assigned card gets [X] under Assegnata
                // and an empty box under Libera, and a free card gets the reverse.
                gfx.DrawString(listaCalleRo.Contains(callero) ? "[  ]" : "[X]", Font, XBrushes.Black, x1 + 5.5, posY);
                gfx.DrawString(listaCalleRo.Contains(callero) ? "[X]" : "[  ]", Font, XBrushes.Black, x1 + 7.0, posY);
                // The Ritirata box is always drawn empty.
                gfx.DrawString("[  ]", Font, XBrushes.Black, x1 + 8.5, posY);
                i++;
                // Card rows advance by a fixed 0.5 rather than ROW_HEIGHT.
                posY += 0.5;

                // When a row reaches STOP_Y_AREA, a full left column (x1 = 0) switches to the
                // right column at x1 = 10 on the same page. A full right column resets x1 to 0 and
                // requests a new page, which is created only if another card follows.
                if (posY >= STOP_Y_AREA)
                {
                    if (x1 == 0.0)
                    {
                        x1 = 10.0;
                    }
                    else
                    {
                        x1 = 0.0;
                        isNewPage = true;
                    }
                    intestazione = true;
                }
            }

            PrintPagesNo(Gfxs);
            document.Save(strPercorsoFilePdf);

            return true;
        }

        /// <summary>
        /// Esporta su PDF i punti previsti nella gara
        /// </summary>
        /// <param name="strPercorsoFilePdf">Percorso del file PDF di esportazione</param>
        /// <param name="soloPercorsi">TRUE se si deve stampare una lista per percorso, FALSE per una lista per categoria</param>
        public bool StampaPunti(string strPercorsoFilePdf, bool soloPercorsi)
        {
            // Draws a block of control points on landscape pages, either per course or per
            // category for each of its courses, using StampaPuntiPercorso, and closes each page
            // with CreaGrigliaPercorsi. posRighe collects the y where the header and each block on
            // the current page begin, and is cleared at each new page before being passed to
            // CreaGrigliaPercorsi with the page's final posY.
            DateTime ultimoAggiornamento = DateTime.Now;

            // x1 is used here as the vertical start of the header on every page, not as a
            // horizontal position.
            const double x1 = 1.8;
            double posY = 1.8;
            bool newPage = true;

            List<double> posRighe = new List<double>();

            //creo il documento pdf
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Sequenza Punti"));
            if (document is null) return false;

            PdfPage page = null;
            XGraphics gfx = null;
            if (soloPercorsi == true)
            {
                foreach (DatiPercorso percorso in Gara.Percorsi.Values)
                {
                    if (newPage == true)
                    {
                        //cambio pagina.......
                        CreatePage(document, out page, out gfx, PageOrientation.Landscape);

                        posRighe.Clear();

                        //metto un'intestazione alle colonne
                        posY = x1;
                        StampaPuntiPercorsoIntestazione(gfx, soloPercorsi, posY, ultimoAggiornamento);
                        posRighe.Add(posY);
                        posY += ROW_HEIGHT;
                        newPage = false;
                    }

                    double oldPos = posY;

                    // StampaPuntiPercorso advances posY by ref past the block it draws. oldPos,
                    // taken before the call, records where the block began.
                    StampaPuntiPercorso(gfx, null, percorso, ref posY);
                    posRighe.Add(oldPos);
                    posY += ROW_HEIGHT;

                    // The page test runs only after a whole block, so a block is never split
                    // across pages and may end below 18.4. The grid is drawn down to the current
                    // posY, and the next course starts on a new page.
                    if (posY > 18.4)
                    {
                        CreaGrigliaPercorsi(gfx, 1.4, posY, soloPercorsi, posRighe);
                        newPage = true;
                    }
                }
            }
            else
            {
                foreach (DatiCategoria categoria in Gara.Categorie.Values)
                {
                    if (newPage == true)
                    {
                        //cambio pagina.......
                        CreatePage(document, out page, out gfx, PageOrientation.Landscape);

                        posRighe.Clear();

                        //metto un'intestazione alle colonne
                        posY = x1;
                        StampaPuntiPercorsoIntestazione(gfx, soloPercorsi, posY, ultimoAggiornamento);
                        posRighe.Add(posY);
                        posY += ROW_HEIGHT;
                        newPage = false;
                    }

                    List<DatiPercorso> percorsi = new List<DatiPercorso>();
                    // In multi-course races, each course named by the category is looked up by
                    // name, and names that resolve to null are skipped. Otherwise the single
                    // course tied to the category is used. A category with no course draws no
                    // block.
                    if (Gara.MultiPercorso == true)
                    {
                        foreach (string name in categoria.Percorsi)
                        {
                            DatiPercorso percorso = Gara.GetPercorso(name);
                            if (percorso != null) percorsi.Add(percorso);

                        }
                    }
                    else
                    {
                        DatiPercorso percorso = Gara.GetPercorso(categoria);
                        if (percorso != null) percorsi.Add(percorso);
                    }
                    if (percorsi.Count > 0)
                    {
                        foreach (var percorso in percorsi)
                        {
                            // The page check is repeated for each course, because one category
                            // with several courses can fill a page partway through.
                            if (newPage == true)
                            {
                                //cambio pagina.......
                                CreatePage(document, out page, out gfx, PageOrientation.Landscape);

                                posRighe.Clear();

                                //metto un'intestazione alle colonne
                                posY = x1;
                                StampaPuntiPercorsoIntestazione(gfx, soloPercorsi, posY, ultimoAggiornamento);
                                posRighe.Add(posY);
                                posY += ROW_HEIGHT;
                                newPage = false;
                            }

                            double oldPos = posY;

                            // Each block is drawn for the category and one of its courses, with
                            // the same spacing and page test as the per-course mode.
                            StampaPuntiPercorso(gfx, categoria, percorso, ref posY);
                            posRighe.Add(oldPos);
                            posY += ROW_HEIGHT;

                            if (posY > 18.4)
                            {
                                CreaGrigliaPercorsi(gfx, 1.4, posY, soloPercorsi, posRighe);
                                newPage = true;
                            }

                        }

                    }
                }
            }
            // With nothing to list no page exists yet, so one is created holding only the header.
            if (gfx is null)
            {
                CreatePage(document, out page, out gfx, PageOrientation.Landscape);

                posRighe.Clear();

                posY = x1;
                StampaPuntiPercorsoIntestazione(gfx, soloPercorsi, posY, ultimoAggiornamento);
                posRighe.Add(posY);
                posY += ROW_HEIGHT;
                newPage = false;
            }

            // If the last block has just closed a page, its grid is already drawn. Otherwise the
            // page still open, including a header-only one, is closed with its grid here.
            if (!newPage)
                CreaGrigliaPercorsi(gfx, 1.4, posY, soloPercorsi, posRighe);

            PrintPagesNo(Gfxs);
            document.Save(strPercorsoFilePdf);

            return true;
        }
        #endregion
    }
}
