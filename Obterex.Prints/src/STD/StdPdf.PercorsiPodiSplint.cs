/*
 * Renders race printouts into PDF files with PDFsharp: a list of athletes that have a GPS value, a
 * per-athlete course list, podiums for a single race and for the multi-day total, split-time
 * rankings by category, and split reports by club. Each public method follows one pattern.
 * InizializzaPdf opens the document and CreatePage hands back the page and its graphics. Rows are
 * then drawn while a running y advances by ROW_HEIGHT, and a new page is started when the next
 * block would cross STOP_Y_AREA; PrintPagesNo(Gfxs) is called before Save writes the file. Helpers
 * take y, gfx and page by reference, so consecutive categories share pages and a break made inside
 * a helper reaches the caller.
 */
using Evnovo.Langs;
using Evnovo.Nations;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        #region Stampa GPS ATLETI
        /// <summary>
        /// Lists the athletes of every category whose GPS field is not empty, with bib, surname,
        /// first name, category name and GPS in five columns, and returns false if anything throws,
        /// including a bib that int.Parse cannot read.
        /// </summary>
        public bool StampaElencoGPS(string strPercorsoFilePdf)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                double y = START_Y_AREA_PRINT;
                string title = "ELENCO ATLETI CON GPS";

                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, title);
                PdfPage page = null;
                XGraphics gfx = null;
                CreatePage(document, title, dataStampa, out page, out gfx);

                y = START_Y_AREA_PRINT;
                // The column header goes at the top of every page, here and after each page break,
                // and y then moves down one row to the first data line.
                IntestazioneListaAtletiGPS(gfx, ref y);
                y += ROW_HEIGHT;

                // Rows are gathered from all categories first so they can be sorted as one list
                // before anything is drawn.
                List<(string pett, string cognome, string nome, string cat, string gps)> atleti = new List<(string, string, string, string, string)>();

                foreach (DatiCategoria categoria in Gara.Categorie.Values)
                {
                    string nomeCategoria = categoria.Nome;
                    foreach (DatiAtleta atleta in Gara.GetAtletiCategoria(categoria))
                    {
                        // Athletes whose GPS is null or empty are skipped.
                        if (!string.IsNullOrEmpty(atleta.GPS))
                        {
                            // The bib is stored as text but the list is ordered by its integer
                            // value, so bibs 9, 10 and 100 print in that order rather than the
                            // text order 10, 100, 9.
                            atleti.Add((atleta.Pettorale.ToString(), atleta.Cognome, atleta.Nome, nomeCategoria, atleta.GPS));
                        }
                    }
                }

                // Ordina per pettorale
                atleti = atleti.OrderBy(a => int.Parse(a.pett)).ToList();

                // Stampa righe
                foreach (var atleta in atleti)
                {
                    // The break is tested before each row is drawn, so a row that would reach
                    // STOP_Y_AREA goes on a fresh page under a repeated header.
                    if (y + ROW_HEIGHT >= STOP_Y_AREA)
                    {
                        CreatePage(document, title, dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;
                        IntestazioneListaAtletiGPS(gfx, ref y);
                        y += ROW_HEIGHT;
                    }

                    // The five fields start at x 1, 3, 6, 9 and 12 on the same baseline, all in
                    // FontTermica10.
                    gfx.DrawString(atleta.pett, FontTermica10, XBrushes.Black, 1, y);
                    gfx.DrawString(atleta.cognome, FontTermica10, XBrushes.Black, 3, y);
                    gfx.DrawString(atleta.nome, FontTermica10, XBrushes.Black, 6, y);
                    gfx.DrawString(atleta.cat, FontTermica10, XBrushes.Black, 9, y);
                    gfx.DrawString(atleta.gps, FontTermica10, XBrushes.Black, 12, y);
                    y += ROW_HEIGHT;
                }

                // Called once, after the last page exists, with the Gfxs collection rather than
                // the local gfx.
                PrintPagesNo(Gfxs);

                document.Save(strPercorsoFilePdf);

                return true;
            }
            catch
            {
                return false;
            }
        }
        #endregion

        #region Stampa Lista Percorsi
        /// <summary>
        /// Prints one row per athlete in include, in the list's own order: bib, name, club code,
        /// category, course name and the control sequence of the course found by Gara.GetPercorso.
        /// titolo heads each page, while the document itself is initialised with the translated
        /// word "Lista". Returns false on any exception.
        /// </summary>
        public bool StampaPercorsiAtleta(string strPercorsoFilePdf, List<DatiAtleta> include, string titolo = "LISTA PERCORSI")
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                double y = START_Y_AREA_PRINT;
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Lista"));
                PdfPage page = null;
                XGraphics gfx = null;
                CreatePage(document, titolo, dataStampa, out page, out gfx);

                y = START_Y_AREA_PRINT;
                IntestazioneListaPercorsiAtleta(gfx, ref y);
                y += ROW_HEIGHT;

                int NumeroIscritti = 1;
                foreach (DatiAtleta atleta in include)
                {
                    // The bib is right-aligned to end at x 1.2, just left of the name starting at
                    // 1.5.
                    DrawTextRight(gfx, Font07, 1.2, y, atleta.Pettorale.ToString());

                    string nome = TruncateString(atleta.GetNome().Trim(), 4);
                    gfx.DrawString(nome, Font07, XBrushes.Black, 1.5, y);
                    // The club code is the club's nation followed by its number padded to four
                    // digits, e.g. ITA and 57 give "ITA-0057", then cut to width 2.
                    string st = TruncateString(string.Format("{0}-{1:D4}", atleta.NazioneSocieta, atleta.CodiceSocieta), 2);
                    gfx.DrawString(st, Font07, XBrushes.Black, 5.5, y);
                    string cat = TruncateString(atleta.Categoria.Trim(), 1.4);
                    gfx.DrawString(cat, Font07, XBrushes.Black, 6.7, y);
                    // The course name starts at 8.2 and is cut to 2.5, which brings it to 10.7
                    // where the control sequence begins.
                    string percorso = TruncateString(atleta.Percorso, 2.5);
                    gfx.DrawString(percorso, Font07, XBrushes.Black, 8.2, y);

                    // When no course matches the athlete, the translated "NON TROVATO" takes the
                    // place of the sequence.
                    DatiPercorso datiPercorso = Gara.GetPercorso(atleta);
                    if (datiPercorso == null)
                        gfx.DrawString(LMP.T("NON TROVATO"), Font07, XBrushes.Black, 10.7, y);
                    else
                    {
                        // Joins the first NumeroPunti entries of SequenzaPunti with dashes, e.g.
                        // controls 31, 45 and 52 become "31-45-52".
                        string strPercorso = "";
                        for (int a = 0; a < datiPercorso.NumeroPunti; a++)
                        {
                            if (!string.IsNullOrEmpty(strPercorso))
                                strPercorso += "-";
                            strPercorso += datiPercorso.SequenzaPunti[a];
                        }
                        gfx.DrawString(strPercorso, Font07, XBrushes.Black, 10.7, y);
                    }


                    NumeroIscritti++;
                    y += ROW_HEIGHT;

                    // Here the break is tested after the row, so the next row always starts with
                    // room left and the header is repeated on each new page.
                    if (y + ROW_HEIGHT >= STOP_Y_AREA)
                    {
                        CreatePage(document, titolo, dataStampa, out page, out gfx);
                        y = START_Y_AREA_PRINT;
                        IntestazioneListaPercorsiAtleta(gfx, ref y);
                        y += ROW_HEIGHT;
                    }
                }

                PrintPagesNo(Gfxs);

                document.Save(strPercorsoFilePdf);

                return true;
            }
            catch
            {
                return false;
            }
        }
        #endregion

        /// <summary>
        /// Prints the podium of each category on one shared run of pages. Score races go through
        /// CreaPDFClassificaCategoriaScore with its last flag true. Other races pass
        /// Gara.GetPosizioni to CreaPDFClassificaCategoria, with MostraPunti() choosing a points or
        /// time ranking. There is no exception handling, so failures reach the caller.
        /// </summary>
        public bool StampaPodi(string strPercorsoFilePdf)
        {
            DateTime dataStampa = DateTime.Now;
            bool cambioPagina = true;
            double y = START_Y_AREA_PRINT;
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("PODIO"));
            PdfPage page = null;
            XGraphics gfx = null;

            CreatePage(document, "PODIO", dataStampa, out page, out gfx);

            y = START_Y_AREA_PRINT;
            // The first page was just created, so no continuation header is pending.
            cambioPagina = false;
            foreach (DatiCategoria categoria in Gara.Categorie.Values)
            {
                if (Gara.TipoGara == TypeGara.Score)
                {
                    // y, cambioPagina, gfx and page are shared by reference, so each category
                    // continues where the previous one ended.
                    CreaPDFClassificaCategoriaScore(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, true);
                }
                else
                {
                    List<DatiAtleta> atleti = Gara.GetPosizioni(categoria, MostraPunti());
                    CreaPDFClassificaCategoria(document, atleti, categoria, "", ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, MostraPunti());
                }
            }

            PrintPagesNo(Gfxs);

            document.Save(strPercorsoFilePdf);

            return true;
        }

        /// <summary>
        /// Prints the multi-day podium of each category; classificaPunti picks a points or
        /// total-time ranking. No page is created here: gfx starts as null, which makes the first
        /// ExpPDFPodioCategoriaMD call open the first page.
        /// </summary>
        public bool StampaPodiMD(string strPercorsoFilePdf, bool classificaPunti)
        {
            DateTime dataStampa = DateTime.Now;
            double y = START_Y_AREA_PRINT;
            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("PODIO MULTIDAYS"));
            PdfPage page = null;
            XGraphics gfx = null;
            foreach (DatiCategoria categoria in Gara.Categorie.Values)
            {
                ExpPDFPodioCategoriaMD(document, categoria, ref y, ref gfx, ref page, dataStampa, classificaPunti);
            }
            PrintPagesNo(Gfxs);

            document.Save(strPercorsoFilePdf);

            return true;
        }

        /// <summary>
        /// Draws one category of the multi-day podium, either from GaraMain's combined ranking or,
        /// when there is no GaraMain, from the single-race ranking of Gara.
        /// </summary>
        private void ExpPDFPodioCategoriaMD(PdfDocument document, DatiCategoria categoria, ref double y, ref XGraphics gfx
            , ref PdfPage page, DateTime dataStampa, bool classificaPunti)
        {
            // A new page is opened when less than 1.20 of height is left for the category line and
            // its first rows, or when no page exists yet.
            if (y + 1.20 >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, "PODIO MULTIDAYS", dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
            }
            bool cambioPagina = false;
            bool decimi = MyEngine.Instance.Opzioni.StampaDecimi;

            int TotaleGareValide = 0;
            List<DatiGaraHeader> Gare = new List<DatiGaraHeader>();
            // Counts the project's races that are closed, meaning GaraChiusa or later in
            // TypeStatoGara, and flagged ClassificaMD. That count decides how many races an
            // athlete must be ranked in.
            foreach (DatiGaraHeader gara in MyEngine.Instance.Progetto.Gare)
            {
                if (gara.StatoGara >= TypeStatoGara.GaraChiusa && gara.ClassificaMD)
                {
                    Gare.Add(gara);
                    TotaleGareValide++;
                }
            }

            gfx.DrawString(LMP.T("Categoria") + ": " + categoria.Nome.Trim(), FontHeader10B, XBrushes.Black, 2, y);
            y += ROW_HEIGHT + 0.2;
            // Discardable races lower the requirement. With 5 valid races and GareScarto 1, an
            // athlete needs GareClassificato of at least 4 to get a position and a result;
            // otherwise the position shows "-" and the result column stays empty. With no GaraMain
            // the discard count is 0.
            int totaleGareValide = TotaleGareValide - (GaraMain?.GareScarto ?? 0);
            DatiMultiGara main = GaraMain;
            if (main == null)
            {
                // Fallback path with no GaraMain: only here is the local cambioPagina used, by
                // CreaPDFClassificaCategoria.
                List<DatiAtleta> atleti = Gara.GetPosizioni(categoria, classificaPunti);
                CreaPDFClassificaCategoria(document, atleti, categoria, "", ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, classificaPunti);
            }
            else
            {
                bool primo = true;
                TimeSpan tempoTotalePrimo = TimeSpan.Zero;
                double puntiPrimo = 0;

                // The first athlete returned is the reference for every gap. The loop runs through
                // the whole ranking but draws only athletes whose Posizione is within
                // PosizioniPodio.
                foreach (DatiAtleta atleta in main.GetPosizioniMD(categoria, classificaPunti))
                {
                    if (primo)
                    {
                        tempoTotalePrimo = atleta.TempoTotale;
                        puntiPrimo = atleta.Punti;
                        primo = false;
                    }

                    if (atleta.Posizione <= MyEngine.Instance.Opzioni.PosizioniPodio)
                    {
                        // On a page break the category name is repeated with the "...Categoria:"
                        // prefix before the row is drawn.
                        if (y + ROW_HEIGHT >= STOP_Y_AREA)
                        {
                            CreatePage(document, "PODIO MULTIDAYS", dataStampa, out page, out gfx);
                            y = START_Y_AREA_PRINT;
                            gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome, Font, XBrushes.Black, 2, y);
                            y += ROW_HEIGHT + 0.2;
                            cambioPagina = false;
                        }

                        string posizione = atleta.GareClassificato >= totaleGareValide ? atleta.Posizione.ToString() : "-";
                        DrawTextRight(gfx, Font, 1.5, y, posizione);

                        // Name from x 2 cut to width 5.4, flag at 7.6, nation text at 8.2, then
                        // the club code and name from x 9 cut to width 9 in the small font.
                        string nome = TroncaStringa(gfx, Font, atleta.GetNome(), 5.4);
                        gfx.DrawString(nome, Font, XBrushes.Black, 2, y);
                        StampaNazione(gfx, atleta, 7.6, y);
                        gfx.DrawString(atleta.Nazione ?? "", FontSmall, XBrushes.Black, 8.2, y);

                        string societa = string.Format("{0}-{1:D4}  {2}", atleta.NazioneSocieta, atleta.CodiceSocieta, atleta.Societa);
                        string str = TroncaStringa(gfx, FontSmall, societa, 9);
                        gfx.DrawString(str, FontSmall, XBrushes.Black, 9, y);

                        if (atleta.GareClassificato >= totaleGareValide)
                        {
                            if (classificaPunti)
                            {
                                gfx.DrawString(Utils.Instance.FormatPunteggio(atleta.Punti, Gara.TipoPunteggio), Font, XBrushes.Black, 18, y);
                                // A points gap (athlete minus reference) is drawn smaller and 0.1
                                // lower beside the score, only when it is not zero.
                                if (atleta.Punti != puntiPrimo)
                                    gfx.DrawString(Utils.Instance.FormatPunteggio(atleta.Punti - puntiPrimo, Gara.TipoPunteggio), FontSmall, XBrushes.Black, 19.5, y + 0.1);
                            }
                            else
                            {
                                string tempo = Utils.Instance.TsToString(atleta.TempoTotale, decimi);
                                // With tenths enabled the time is drawn in the smaller font.
                                gfx.DrawString(tempo, decimi ? FontSmall : Font, XBrushes.Black, 18, y);
                                if (atleta.TempoTotale != tempoTotalePrimo)
                                {
                                    // Example: reference 1:02:10 and athlete 1:05:00 give "+"
                                    // followed by TsToString of 0:02:50.
                                    string distacco = "+" + Utils.Instance.TsToString(atleta.TempoTotale - tempoTotalePrimo, decimi);
                                    gfx.DrawString(distacco, FontSmall, XBrushes.Black, 19.5, y + 0.1);
                                }
                            }
                        }

                        y += ROW_HEIGHT;
                    }
                }

                // Extra space after the podium block separates it from the next category.
                y += ROW_HEIGHT + 0.8;
            }
        }


        #region Stampa Classifiche Splint

        /// <summary>
        /// With tutte every category is printed; otherwise only categoria, and when that is null
        /// the file holds just the first, empty page. include, when given, keeps only the listed
        /// athletes and only the categories that contain at least one of them. Returns false on any
        /// exception.
        /// </summary>
        public bool ExpPDFClassificaSplint(string strPercorsoFilePdf, bool blnSplint = true, bool tutte = true, DatiCategoria categoria = null, List<DatiAtleta> include = null)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));
                XGraphics gfx = null;
                PdfPage page = null;
                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                CreatePage(document, LMP.T("CLASSIFICA"), dataStampa, out page, out gfx);

                y = START_Y_AREA_PRINT;
                if (tutte)
                {
                    foreach (DatiCategoria cat in Gara.Categorie.Values)
                    {
                        CreaPDFClassificaCategoriaSplint(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, include);
                    }
                }
                else
                {
                    if (categoria != null)
                    {
                        CreaPDFClassificaCategoriaSplint(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, include);
                    }
                }
                PrintPagesNo(Gfxs);

                document.Save(strPercorsoFilePdf);

                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Prints one category: for each athlete a summary line followed by the split grid drawn by
        /// PDFTempiSplint. The block starts on a new page unless 4.8 of height is free.
        /// </summary>
        private void CreaPDFClassificaCategoriaSplint(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, List<DatiAtleta> include = null)
        {
            bool score = Gara.TipoGara == TypeGara.Score;
            bool already = false;
            if (y + 4.8 >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, LMP.T("CLASSIFICA"), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
                cambioPagina = false;
            }

            // In full mode the category heading, with its cancellation text and reason when
            // Annullata, and the column header go first. With include they wait for the first
            // included athlete.
            if (include == null)
            {
                string annullata = categoria.Annullata ? categoria.TestoAnnullata : "";
                string motivo = categoria.Annullata ? categoria.MotivoAnnullata : "";

                AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", annullata, motivo, true, "");

                y += ROW_HEIGHT * 2;
                IntestazioneClassificaSplint(gfx, ref y, score);
                y += ROW_HEIGHT;
            }

            int maxPunti = 10;
            foreach (DatiAtleta atleta in Gara.GetPosizioniSplit(categoria))
            {
                #region se la categoria era già stata stampata e c'è il flag include nuovamente prima della categoria
                if (include != null)
                {
                    if (!include.Contains(atleta))
                        continue;
                    else
                    {
                        // already keeps the heading to one drawing, just before the first included
                        // athlete; a category with no included athlete draws nothing.
                        if (!already)
                        {
                            y += ROW_HEIGHT;
                            string annullata = categoria.Annullata ? categoria.TestoAnnullata : "";
                            string motivo = categoria.Annullata ? categoria.MotivoAnnullata : "";
                            AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", annullata, motivo, true, "");
                            y += ROW_HEIGHT * 2;
                            IntestazioneClassificaSplint(gfx, ref y, score);
                            y += ROW_HEIGHT;
                            already = true;
                        }
                    }
                }
                #endregion

                // After a page break inside the category the column header is repeated. Full mode
                // also writes a "...Categoria:" line first, while include mode gets only the
                // header.
                if (cambioPagina)
                {
                    if (include == null)
                    {
                        gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome, FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    }
                    y += ROW_HEIGHT * 2;
                    IntestazioneClassificaSplint(gfx, ref y, score);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }

                StampaAtletaClassificaSplint(gfx, y, atleta, score);
                y += ROW_HEIGHT;

                // PDFTempiSplint returns the y just below the athlete's grid.
                y = PDFTempiSplint(gfx, atleta, y);
                y += ROW_HEIGHT;

                // maxPunti starts at 10 and keeps the largest control count seen so far in this
                // category, as an estimate of the next grid. With maxPunti 10, GetNumeroRighe
                // gives 2 rows, so y + 1.2 + 2.4 must stay below STOP_Y_AREA. Otherwise a page is
                // opened and cambioPagina makes the next athlete repeat the header.
                maxPunti = Math.Max(maxPunti, atleta.NumeroPunti);
                if (y + (0.6 * GetNumeroRighe(maxPunti)) + 2.4 >= STOP_Y_AREA)
                {
                    cambioPagina = true;
                    CreatePage(document, LMP.T("CLASSIFICA"), dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }

            y += ROW_HEIGHT;
        }

        /// <summary>
        /// Column x positions match those used by StampaAtletaClassificaSplint; the Punti column
        /// appears only for Score races.
        /// </summary>
        private void IntestazioneClassificaSplint(XGraphics gfx, ref double y, bool score)
        {
            XFont fontIntestazione = FontHeader10B;

            gfx.DrawString(LMP.T("Pos."), fontIntestazione, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Nome"), fontIntestazione, XBrushes.Black, 3.6, y);
            gfx.DrawString(LMP.T("Società"), fontIntestazione, XBrushes.Black, 10.1, y);
            if (score) gfx.DrawString(LMP.T("Punti"), fontIntestazione, XBrushes.Black, 15.5, y);
            gfx.DrawString(LMP.T("Tempo"), fontIntestazione, XBrushes.Black, 16.1, y);
        }

        /// <summary>
        /// y is a local copy moved 0.2 down for the text, and the caller advances its own y. Only
        /// TypeSituazione.CLA athletes get a position and time; others show "-" and a state
        /// description in the time column.
        /// </summary>
        private void StampaAtletaClassificaSplint(XGraphics gfx, double y, DatiAtleta atleta, bool score)
        {
            y += 0.2;
            string posizione = "";
            if (atleta.Situazione == TypeSituazione.CLA)
            {
                posizione = atleta.Posizione.ToString();
            }
            else
            {
                posizione = "-";
            }
            DrawTextRight(gfx, Font, 2.5, y, posizione);

            string nome = TroncaStringa(gfx, Font, atleta.GetNome(), 6.5);
            gfx.DrawString(nome, Font, XBrushes.Black, 3.6, y);
            // In Score mode the club name is cut to 4.8, ending at 14.9 before the points
            // right-aligned to 15.5; otherwise 5.4, ending at 15.5, short of Tempo at 16.1.
            double max_str_size = score ? 4.8 : 5.4;
            string str = TroncaStringa(gfx, Font, atleta.Societa, max_str_size);
            gfx.DrawString(str, Font, XBrushes.Black, 10.1, y);
            if (score) DrawTextRight(gfx, Font, 15.5, y, Utils.Instance.FormatPunteggio(atleta.PuntiTotali, Gara.TipoPunteggio));

            if (atleta.Situazione == TypeSituazione.CLA)
                gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), Font, XBrushes.Black, 16.1, y);
            else
                gfx.DrawString(Utils.Instance.GetDescrizioneStato(atleta.Situazione), Font, XBrushes.Black, 16.1, y);
        }

        /// <summary>
        /// Draws an athlete's split grid from startY and returns the y just below it. Each row is
        /// 0.6 high with ten cells 1.8 wide spanning x 1.5 to 19.5 (1.5 + 10 × 1.8). A cell's upper
        /// half holds control number, split position and split time in widths 0.5, 0.5 and 0.8. The
        /// lower half holds progressive position (0.5) and progressive time (1.3).
        /// </summary>
        private double PDFTempiSplint(XGraphics gfx, DatiAtleta atleta, double startY)
        {
            int numeroRighe = GetNumeroRighe(atleta.NumeroPunti);

            XPen pen = new XPen(XColors.Black, 0.025);
            XPen penV = new XPen(XColors.Gray, 0.01);
            // Each row has a black top and bottom line, a gray midline at +0.3 splitting the
            // halves, gray dividers at +0.5 over the full height and at +1.0 over the upper half
            // only.
            for (int riga = 0; riga < numeroRighe; riga++)
            {
                double y = startY + (riga * 0.6) + 0.02;
                double y2 = y + 0.6;
                // X = 1.5 partenza punto -> primo cella punto (vuota)
                // Y = startY + 0.02 -> nella parte superiore del foglio ho i riquadri del punto / posizione
                // X = x partenza + (10 * ampiezza)= finale 19.5 (senza perdere l'asse al pezzo all'asse x = 0)
                gfx.DrawLine(pen, 1.5, y, 19.5, y);
                gfx.DrawLine(penV, 1.5, y + 0.3, 19.5, y + 0.3);
                gfx.DrawLine(pen, 1.5, y2, 19.5, y2);
                // colonna runs to 10 to draw the eleven cell borders, but inner dividers belong
                // only to the ten cells.
                for (int colonna = 0; colonna <= 10; colonna++)
                {
                    double x = 1.5 + (colonna * 1.8);
                    gfx.DrawLine(pen, x, y, x, y2);
                    if (colonna < 10)
                    {
                        gfx.DrawLine(penV, x + 0.5, y, x + 0.5, y2);
                        gfx.DrawLine(penV, x + 1, y, x + 1, y + 0.3);
                    }
                }
            }

            // Split i goes to column i % 10 and row i / 10; e.g. split 13 lands in row 1, column
            // 3, at x = 1.5 + 3 × 1.8 = 6.9.
            for (int i = 0; i < atleta.Splits.Count; i++)
            {
                DatiSplit split = atleta.Splits[i];
                int colonna = i % 10;
                int riga = i / 10;

                double x = 1.5 + (colonna * 1.8);
                double y = startY + (riga * 0.6);
                // Fills are drawn before the text so the text stays on top: pale yellow in the
                // lower right for Attraversamento, pale red across the upper half after the
                // control number for SuperamentoMax.
                if (split.Attraversamento)
                {
                    XRect rectS = new XRect(x + 1.005, y + 0.31, 0.77, 0.27);
                    gfx.DrawRectangle(new XSolidBrush(XColor.FromArgb(255, 255, 200)), rectS);
                }
                if (split.SuperamentoMax)
                {
                    XRect rectS = new XRect(x + 0.51, y + 0.02, 1.28 - 0.004, 0.27);
                    gfx.DrawRectangle(new XSolidBrush(XColor.FromArgb(255, 173, 173)), rectS);
                }

                // The control number is red when the split is Corretto, gray otherwise.
                XSolidBrush brush = split.Corretto ? XBrushes.Red : XBrushes.Gray;

                // Primo rettangolo intestazione: Punto
                XRect rect = new XRect(x, y + 0.05, 0.5, 0.25);
                gfx.DrawString(split.Punto.ToString(), FontSplit, brush, rect, XStringFormats.Center);


                // Secondo rettangolo: Posizione Split
                string posSplit = split.PosSplit > 0 && !split.Attraversamento ? split.PosSplit.ToString() : "-";
                // The split position shows "-" when it is not positive or when the split is an
                // Attraversamento.
                XRect rect2 = new XRect(x + 0.5, y + 0.05, 0.5, 0.25);
                gfx.DrawString(posSplit, FontSplit, XBrushes.Blue, rect2, XStringFormats.Center);

                // Terzo rettangolo: Tempo (senza millisecondi)
                string tempoSplit = split.TimeSplit.TotalSeconds > 0 ? string.Format("{0:D2}:{1:D2}", (split.TimeSplit.Minutes + (split.TimeSplit.Hours * 60)), split.TimeSplit.Seconds) : "--:--";
                // The split time folds hours into minutes, so 1:05:07 prints as 65:07; a zero or
                // negative time prints "--:--".
                XRect rect3 = new XRect(x + 1.0, y + 0.05, 0.8, 0.25);
                gfx.DrawString(tempoSplit, FontSplit, XBrushes.Black, rect3, XStringFormats.Center);

                // Quarto rettangolo: Posizione Progressiva
                string posProg = split.PosProgress > 0 ? split.PosProgress.ToString() : "-";
                XRect rect4 = new XRect(x, y + 0.35, 0.5, 0.25);
                gfx.DrawString(posProg, FontSplit, XBrushes.Blue, rect4, XStringFormats.Center);

                // Quinto rettangolo: Tempo Progressivo (senza millisecondi)
                XRect rect5 = new XRect(x + 0.5, y + 0.35, 1.3, 0.25);
                // The progressive time passes through SoloTempoPositivo and is always printed
                // without tenths.
                gfx.DrawString(Utils.Instance.TsToString(SoloTempoPositivo(split.TimeProgress), false), FontSplit, XBrushes.Black, rect5, XStringFormats.Center);
            }

            // The finish takes the slot right after the last control, index NumeroPunti. With 13
            // controls, 13 % 10 = 3 and GetNumeroRighe gives 2 rows, so it sits in row 1, column
            // 3, after split 12 in column 2. With 10 controls the zero branch sets x to 1.5, the
            // same the formula gives, in row 1. Nothing is drawn for zero controls.
            if (atleta.NumeroPunti > 0)
            {
                int ultimoPuntoColonna = atleta.NumeroPunti % 10;
                double xFinale;
                if (ultimoPuntoColonna == 0)
                {
                    // Se l'ultimoPuntoColonna è divisibile per 10, imposta xFinale a 1.5
                    xFinale = 1.5;
                }
                else
                {
                    xFinale = 1.5 + (ultimoPuntoColonna * 1.8);
                }

                double ultimoPuntoRiga = numeroRighe - 1;
                double yFinale = startY + (ultimoPuntoRiga * 0.6);
                // The final sprint highlight is narrower, starting at +1.26, and turns pale red
                // when SuperamentoMaxSprint is set, pale yellow otherwise.
                if (atleta.AttraversamentoSprint)
                {
                    XRect rectS = new XRect(xFinale + 1.26, yFinale + 0.31, 0.54, 0.27);
                    XColor c = atleta.SuperamentoMaxSprint ? XColor.FromArgb(255, 173, 173) : XColor.FromArgb(255, 255, 200);
                    gfx.DrawRectangle(new XSolidBrush(c), rectS);
                }

                XRect rect7 = new XRect(xFinale, yFinale + 0.05, 0.5, 0.25);
                // In the finish cell the control slot shows the situation code in green, followed
                // by final sprint position and sprint time folded to minutes:seconds with no
                // "--:--" fallback. The lower half holds overall position in green and total time
                // following StampaDecimi.
                gfx.DrawString(GetSituazione(atleta.Situazione), FontSplit, XBrushes.Green, rect7, XStringFormats.Center);

                string posSplit = atleta.PosSprintFinale > 0 ? atleta.PosSprintFinale.ToString() : "-";
                XRect rect2 = new XRect(xFinale + 0.5, yFinale + 0.05, 0.5, 0.25);
                gfx.DrawString(posSplit, FontSplit, XBrushes.Blue, rect2, XStringFormats.Center);

                XRect rect3 = new XRect(xFinale + 1.0, yFinale + 0.05, 0.8, 0.25);
                gfx.DrawString(string.Format("{0:D2}:{1:D2}", (atleta.TempoSprintFinale.Minutes + (atleta.TempoSprintFinale.Hours * 60)), atleta.TempoSprintFinale.Seconds), FontSplit, XBrushes.Black, rect3, XStringFormats.Center);

                // Quarto rettangolo: Posizione Progressiva
                XRect rect4 = new XRect(xFinale, yFinale + 0.35, 0.5, 0.25);
                gfx.DrawString(atleta.Posizione.ToString(), FontSplit, XBrushes.Green, rect4, XStringFormats.Center);

                XRect rect5 = new XRect(xFinale + 0.5, yFinale + 0.35, 1.3, 0.25);
                gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), FontSplit, XBrushes.Black, rect5, XStringFormats.Center);

            }

            // Restituisci l'ultima posizione y
            return startY + (numeroRighe * 0.6);
        }

        /// <summary>
        /// Rows needed for a grid: one slot per control plus one for the finish, ten slots per row.
        /// 9 controls give ceil(10/10) = 1 row, 10 give ceil(11/10) = 2, and 0 give 1.
        /// </summary>
        private int GetNumeroRighe(int numeroPunti)
        {
            numeroPunti += 1;
            return (int)Math.Ceiling(numeroPunti / 10.0);
        }
        #endregion

        #region Tempi Splint per Società
        /// <summary>
        /// Prints split reports grouped by club, for every club from Gara.GetSocietaIscritte or for
        /// the single societa given; with a null societa only the first page is produced.
        /// Gara.GetPosizioniSplit is called for each category before any club is drawn. Returns
        /// false on any exception.
        /// </summary>
        public bool ExpPDFSplitSocieta(string strPercorsoFilePdf, bool tutte = true, DatiSocieta societa = null)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));
                XGraphics gfx = null;
                PdfPage page = null;
                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                foreach (DatiCategoria cat in Gara.Categorie.Values)
                {
                    Gara.GetPosizioniSplit(cat);
                }

                CreatePage(document, LMP.T("SPLIT SOCIETA'"), dataStampa, out page, out gfx);

                y = START_Y_AREA_PRINT;
                // Drawing begins one row below the top of the print area.
                y += ROW_HEIGHT;
                if (tutte)
                {
                    List<DatiSocieta> societaList = Gara.GetSocietaIscritte();

                    int k = 0;
                    foreach (DatiSocieta soc in societaList)
                    {
                        k++;

                        CreaPDFSplitSocieta(document, soc, ref y, ref cambioPagina, ref gfx, ref page, dataStampa);

                        // Cambia pagina se ho attivo l'opzione di stampare ogni società su una sua pagina
                        if (MyEngine.Instance.Opzioni.UnaCategoriaPerPagina && y != START_Y_AREA_PRINT && k < societaList.Count)
                        {
                            // With UnaCategoriaPerPagina each following club gets a new page. This
                            // happens only when y has moved from START_Y_AREA_PRINT, so a freshly
                            // opened unused page is reused, and never after the last club, since k
                            // counts clubs from 1.
                            CreatePage(document, LMP.T("SPLIT SOCIETA'"), dataStampa, out page, out gfx);
                            y = START_Y_AREA_PRINT;
                        }
                    }
                }
                else
                {
                    if (societa != null)
                    {
                        CreaPDFSplitSocieta(document, societa, ref y, ref cambioPagina, ref gfx, ref page, dataStampa);
                    }
                }
                PrintPagesNo(Gfxs);

                document.Save(strPercorsoFilePdf);

                return true;
            }
            catch
            {
                return false;
            }
        }
        #endregion
    }

}
