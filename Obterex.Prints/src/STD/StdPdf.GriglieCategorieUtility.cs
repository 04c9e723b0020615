/*
 * Draws start-grid PDFs with PdfSharp on A4 portrait pages measured in centimetres, for single
 * categories and for merged category groups, along with helpers for page headers and footers,
 * flags, truncated text and the birth-date column. InizializzaPdf must run first because it clears
 * the shared Gfxs list. Each CreatePage call appends its XGraphics to that list, and PrintPagesNo
 * walks it to stamp "n / total", so it must run after every page exists and before saving. Layout
 * follows a running y coordinate passed by ref. A cambioPagina flag tells the next athlete row to
 * redraw the category header after a page break. Most choices read global options from
 * MyEngine.Instance.Opzioni.
 */
using Evnovo.Nations;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;
using PdfSharp.Pdf;
using PdfSharp.Pdf.AcroForms;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        #region " Stampa Tempo "

        /// <summary>
        /// Builds a dash-separated list of the 1-based positions of the project's races that the
        /// athlete is entered in. For example, with four races and entries in the 2nd and 4th, the
        /// result is "2-4". It returns "" when there are no entries.
        /// </summary>
        public string GetGareIscritto(DatiAtleta atleta)
        {
            string str = "";
            int gcnt = 1;
            foreach (DatiGaraHeader gh in MyEngine.Instance.Progetto.Gare)
            {
                if (atleta.Iscrizioni.Contains(gh.IdGara))
                {
                    str += (string.IsNullOrEmpty(str) ? "" : "-") + gcnt;
                }
                // The counter advances for every race, entered or not, so each number reflects the
                // race's position in the project list.
                gcnt++;
            }
            return str;
        }

        /// <summary>
        /// In absolute mode the race start Gara.TempoPartenza is added to the athlete's offset, so
        /// an offset of 00:02:30 in a race starting at 10:00:00 gives 10:02:30. tempoGriglia picks
        /// the grid time instead of the assigned start time.
        /// </summary>
        public string GetTempoPartenza(DatiAtleta atleta, bool assoluto, bool tempoGriglia)
        {
            if (assoluto)
            {
                if (tempoGriglia) return Utils.Instance.TsToString(atleta.TempoPartenzaGriglia + Gara.TempoPartenza);
                else return Utils.Instance.TsToString(atleta.TempoPartenza + Gara.TempoPartenza);
            }
            else
            {
                if (tempoGriglia) return Utils.Instance.TsToString(atleta.TempoPartenzaGriglia);
                else return Utils.Instance.TsToString(atleta.TempoPartenza);
            }
        }

        /// <summary>
        /// Returns "" when the StampaTotIscritti option is off, so callers print no label. For 10
        /// athletes with 2 vacant slots this gives "Iscritti: 8 + Liberi: 2" (translated), or
        /// "Iscritti: 8" when stampaVacanti is false. Vacant slots are never included in the
        /// Iscritti figure.
        /// </summary>
        public string GetIscritti(List<DatiAtleta> atleti, bool stampaVacanti)
        {
            if (!MyEngine.Instance.Opzioni.StampaTotIscritti) return "";

            int iscritti = 0;
            int vacanti = 0;
            foreach (var atl in atleti)
            {
                if (atl.Vacante) vacanti++;
                else iscritti++;
            }
            if (vacanti > 0 && stampaVacanti)
            {
                return LMP.T("Iscritti") + string.Format(": {0}", iscritti) + " + " + LMP.T("Liberi") + string.Format(": {0}", vacanti);
            }
            else
            {
                return LMP.T("Iscritti") + string.Format(": {0}", iscritti);
            }
        }

        /// <summary>
        /// Draws the receipt amount and signature block at y. The total uses two decimals followed
        /// by the race currency.
        /// </summary>
        void StampaFirma(XGraphics gfx, ref double y, double totale)
        {
            y += ROW_HEIGHT;
            gfx.DrawString(LMP.T("Si dichiara di aver ricevuto la somma di:") + " ", Font, XBrushes.Black, 1.5, y);
            gfx.DrawString(string.Format("{0:F2} {1}", totale, Gara.Valuta), FontDesc, XBrushes.Black, 8.5, y);
            if (Gara.AbilitaValuta2)
            {
                // The converted amount goes one row lower, and y is then moved back up so the
                // signature block starts on the same row as the main amount.
                y += ROW_HEIGHT;
                // Converted amount = totale × CambioValuta; for example 25.00 × 1.10 prints 27.50
                // in the second currency.
                gfx.DrawString(string.Format("{0:F2} {1}", totale * Gara.CambioValuta, Gara.Valuta2), Font, XBrushes.Black, 8.5, y);
                y -= ROW_HEIGHT;
            }
            // A custom signature only reserves 1.8 cm of space. The default block prints
            // organizer, society and a dotted signature line, advancing y by one row plus 0.7 cm.
            if (MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata)
            {
                y += 1.8;
            }
            else
            {
                gfx.DrawString(LMP.T("La Società / Comitato Organizzatore"), Font, XBrushes.Black, 14, y); y += ROW_HEIGHT;
                gfx.DrawString(Gara.Societa, Font, XBrushes.Black, 14, y); y += 0.7;
                gfx.DrawString(LMP.T("Il Responsabile") + " ....................................", Font, XBrushes.Black, 14, y);
            }
        }
        #endregion

        #region " Esportazioni "

        /// <summary>
        ///  Ritorna se è abilitata la stampa della griglia per la categoria
        /// </summary>
        public bool IsEnableStampaGriglie(DatiCategoria cat)
        {
            // With no merged groups, every category gets its own grid.
            if (Gara.Accorpate.Count <= 0) return true;

            foreach (var ca in Gara.Accorpate)
            {
                // The first group whose Categorie contains the category name decides; any later
                // group holding the same name is not consulted.
                if (ca.Categorie.Contains(cat.Nome))
                {
                    return ca.StampaGriglieSingole;
                }
            }
            // Categories outside every group always print.
            return true;
        }

        /// <summary>
        /// Appends one category's grid at the running y. It updates the caller's y, gfx, page and
        /// cambioPagina through ref, so successive categories flow onto the same page. Absolute
        /// start times apply only when this is not a registrant list and the Assoluto mode is set.
        /// </summary>
        void CreaGrigliaPDFCategoria(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, string header, bool stampaVacanti, bool stampaTempoGriglia, bool listaIscritti, bool stampaGareMD = false)
        {
            bool assoluto = false;
            if (!listaIscritti && MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
            {
                assoluto = true;
            }

            // A free-start category is printed as a registrant list, so its time column shows the
            // placeholder instead of a time.
            if (categoria.PartenzaLibera) listaIscritti = true;

            List<DatiAtleta> atleti = Gara.OrdinaTempiGriglia(categoria);

            // With NonStampareCatVuote set, an empty category prints nothing, not even its header.
            // Otherwise the header is printed with no rows.
            if (atleti.Count <= 0 && MyEngine.Instance.Opzioni.NonStampareCatVuote) return;

            // Opens a page when less than 1.2 cm remains for the header, or when no page exists
            // yet (gfx null). The flag is cleared because the header follows immediately.
            if ((y + 1.2) >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, header, dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
                cambioPagina = false;
            }

            string nomeCategoria = Gara.GetNomeCategoria(categoria.Nome);
            // The spacing is fixed: category header, then 0.8 cm, column titles, and one row
            // before the first athlete.
            AggiungiIntestazioneCategoria(gfx, ref y, nomeCategoria);
            y += 0.8;
            IntestazioneGrigliaCategorie(gfx, ref y, stampaGareMD);
            y += ROW_HEIGHT;

            Gara.OrdinaTempiGriglia(atleti);

            foreach (DatiAtleta atleta in atleti)
            {
                // --> Stampo l'atleta
                if (!stampaVacanti && atleta.Vacante) continue;

                // After a break inside this category, the category and column headers are repeated
                // at the top of the new page.
                if (cambioPagina)
                {
                    AggiungiIntestazioneCategoria(gfx, ref y, nomeCategoria);
                    y += 0.8;
                    IntestazioneGrigliaCategorie(gfx, ref y, stampaGareMD);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }

                StampaAtletaGrigliaCategoria(gfx, ref y, atleta, stampaTempoGriglia, listaIscritti, stampaGareMD, assoluto);

                // The break is checked after each row. If the next row would reach STOP_Y_AREA, a
                // page is opened now and the flag set, so the header is redrawn before the next
                // athlete.
                if ((y + ROW_HEIGHT) >= STOP_Y_AREA)
                {
                    cambioPagina = true;
                    CreatePage(document, header, dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }

            // An empty row separates this category from the next.
            y += ROW_HEIGHT;
        }

        /// <summary>
        /// Draws one row at the same x positions (cm) as IntestazioneGrigliaCategorie, truncating
        /// name and society to 4 and 3.5 cm. StampaData gets pettorale=false, so in Pettorale mode
        /// the date column stays empty, since the bib is already in the first column.
        /// </summary>
        void StampaAtletaGrigliaCategoria(XGraphics gfx, ref double y, DatiAtleta atleta, bool stampaTempoGriglia, bool listaIscritti, bool stampaGareMD, bool assoluto)
        {
            gfx.DrawString(atleta.GetPettorale(Gara), Font, XBrushes.Black, 1.5, y);
            gfx.DrawString(atleta.CalleRo.ToString(), Font, XBrushes.Black, 2.5, y);
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.GetNome(), 4), Font, XBrushes.Black, 4, y);
            StampaData(gfx, atleta, 9.5, y, false, null);
            // The "(Ind)" tag appears only under GSS scoring for individual athletes, between date
            // and society.
            if (atleta.GSSIndividuale && Gara.TipoPunteggio == PunteggiType.GSS)
            {
                gfx.DrawString("(Ind)", Font, XBrushes.Black, 10.5, y);
            }
            gfx.DrawString(TroncaStringa(gfx, Font, atleta.Societa, 3.5), Font, XBrushes.Black, 11, y);
            StampaNazione(gfx, atleta, 17.1, y);
            // The last column shows race numbers (only on the main race), "--:--:--" for
            // registrant lists, or the start time.
            if (stampaGareMD)
            {
                if (Gara.IsMain) gfx.DrawString(GetGareIscritto(atleta), FontSmall, XBrushes.Black, 18, y);
            }
            else
            {
                if (listaIscritti)
                {
                    gfx.DrawString("--:--:--", Font, XBrushes.Black, 18, y);
                }
                else
                {
                    TimeSpan ta = stampaTempoGriglia ? atleta.TempoPartenzaGriglia : atleta.TempoPartenza;
                    // For example, a grid offset of 00:05:00 with the race at 09:30:00 prints
                    // 09:35:00.
                    if (assoluto) ta = ta.Add(Gara.TempoPartenza);
                    gfx.DrawString(Utils.Instance.TsToString(ta), Font, XBrushes.Black, 18, y);
                }
            }
            y += ROW_HEIGHT;
        }

        /// <summary>
        ///  Griglia di partenza per categorie accorpate
        /// </summary>
        public bool EsportaGrigliaCategorieAccorpate(string strPercorsoFilePdf, bool tutte = true, DatiCategoriaAccorpata categoria = null, bool unaCategoriaPerPagina = false, bool stampaVacanti = true)
        {
            // Builds and saves the merged-group grid: every group with StampaGriglia when tutte is
            // set, otherwise only the given group. A null group yields a file with just the first
            // page. Returns false only when InizializzaPdf returns null; exceptions reach the
            // caller.
            try
            {
                DateTime dataStampa = DateTime.Now;
                bool cambioPagina = false;
                double y = START_Y_AREA_PRINT;

                // InizializzaPdf clears Gfxs, so page numbering counts only this document's pages.
                PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Griglia"));
                if (document == null) return false;
                PdfPage page = null;
                XGraphics gfx = null;

                // The first page is created up front because CreaGrigliaPDFCategoriaAccorpata
                // draws on gfx without checking it for null.
                CreatePage(document, LMP.T("GRIGLIA DI PARTENZA"), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
                cambioPagina = false;

                if (tutte)
                {
                    int cont = 0;
                    foreach (DatiCategoriaAccorpata cat in Gara.Accorpate)
                    {
                        if (cat.StampaGriglia)
                        {
                            CreaGrigliaPDFCategoriaAccorpata(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaVacanti);

                            // With one group per page, a fresh page follows each group except when
                            // cont equals the last index of Gara.Accorpate. This avoids a trailing
                            // blank page when every group is printed.
                            if (unaCategoriaPerPagina
                                && y != START_Y_AREA_PRINT
                                && cont != Gara.Accorpate.Count - 1)
                            {
                                CreatePage(document, LMP.T("GRIGLIA DI PARTENZA"), dataStampa, out page, out gfx);
                                y = START_Y_AREA_PRINT;
                                y += ROW_HEIGHT;
                            }

                            // cont advances only for groups that were printed.
                            cont++;
                        }
                    }
                }
                else
                {
                    if (categoria != null) CreaGrigliaPDFCategoriaAccorpata(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaVacanti);
                }

                // Page numbers are stamped only now, because the total is known only after all
                // pages exist.
                PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);

                return true;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Lays out one merged group. It uses its own column positions and widths, and page breaks
        /// once y passes a fixed 27.6 cm rather than STOP_Y_AREA. Absolute times depend only on the
        /// option, as there is no registrant-list mode here.
        /// </summary>
        void CreaGrigliaPDFCategoriaAccorpata(PdfDocument document, DatiCategoriaAccorpata categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, bool stampaVacanti)
        {
            bool assoluto = MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto;

            // Requires 1.2 cm for the header; the comparison is strict, unlike the >= used for
            // single categories.
            if ((y + 1.2) > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T("GRIGLIA DI PARTENZA"), dataStampa, out page, out gfx);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }

            // The count comes from Gara.GetAtletiCategoria, a separate fetch from the list printed
            // below.
            string strIsc = GetIscritti(categoria, stampaVacanti);

            AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, iscritti: strIsc);
            y += 0.8;
            IntestazioneGrigliaCategorie(gfx, ref y);
            y += ROW_HEIGHT;

            List<DatiAtleta> atleti = Gara.OrdinaTempiGriglia(categoria);
            foreach (DatiAtleta atleta in atleti)
            {
                // --> Stampo l'atleta
                if (!stampaVacanti && atleta.Vacante) continue;

                if (cambioPagina)
                {
                    // The continuation header is drawn directly with a "..." prefix, so it carries
                    // neither the count nor the course line.
                    gfx.DrawString(LMP.T("...Categoria:") + " " + categoria.Nome.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    y += 0.8;
                    IntestazioneGrigliaCategorie(gfx, ref y);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }

                gfx.DrawString(atleta.Pettorale.ToString(), Font, XBrushes.Black, 1.6, y);
                // Right-aligned so the number ends at 3.8 cm whatever its length.
                DrawTextRight(gfx, Font, 3.8, y, atleta.CalleRo.ToString());
                string conc = TroncaStringa(gfx, Font, atleta.GetNome(), 6.4);
                gfx.DrawString(conc, Font, XBrushes.Black, 4.1, y);
                // pettorale keeps its default of true here, so in Pettorale mode the bib is
                // printed again, right-aligned near 10.3 cm.
                StampaData(gfx, atleta, 9.7, y);
                string soc = TroncaStringa(gfx, Font, atleta.Societa.Trim(), 5.7);
                gfx.DrawString(soc, Font, XBrushes.Black, 11.1, y);
                StampaNazione(gfx, atleta, 17.3, y);
                string strTempo = GetTempoPartenza(atleta, assoluto, false);
                gfx.DrawString(strTempo, Font, XBrushes.Black, 18, y);
                y += ROW_HEIGHT;
                // For example, with ROW_HEIGHT 0.5, a row drawn at 27.2 moves y to 27.7, which
                // exceeds 27.6 and triggers the break.
                if (y > 27.6)
                {
                    cambioPagina = true;
                    CreatePage(document, LMP.T("GRIGLIA DI PARTENZA"), dataStampa, out page, out gfx);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }

            // Cleared so the next group does not repeat a continuation header; it prints its own
            // full header anyway.
            cambioPagina = false;
            y += 0.8;
        }

        /// <summary>
        /// Same counting as the list overload, but over every athlete of the merged group,
        /// regardless of which rows get printed.
        /// </summary>
        public string GetIscritti(DatiCategoriaAccorpata categoria, bool stampaVacanti)
        {
            if (!MyEngine.Instance.Opzioni.StampaTotIscritti) return "";

            var atleti = Gara.GetAtletiCategoria(categoria);

            int iscritti = 0;
            int vacanti = 0;
            foreach (var atl in atleti)
            {
                if (atl.Vacante) vacanti++;
                else iscritti++;
            }
            if (vacanti > 0 && stampaVacanti)
            {
                return LMP.T("Iscritti") + string.Format(": {0}", iscritti) + " + " + LMP.T("Liberi") + string.Format(": {0}", vacanti);
            }
            else
            {
                return LMP.T("Iscritti") + string.Format(": {0}", iscritti);
            }
        }


        #endregion

        #region " Funzioni Utility "

        /// <summary>
        /// Creates a page with a header (title, description, place, date) and footer. The footer
        /// holds a rule at STOP_Y_AREA, the print time as dd/MM/yyyy HH:mm in invariant culture
        /// right-aligned at 20 cm, a logo at 1 cm and the centred Footer text. Page numbers are
        /// added later by PrintPagesNo.
        /// </summary>
        void CreatePage(PdfDocument pdf, string titolo, DateTime dataStampa, out PdfPage page, out XGraphics gfx, PageOrientation oriententation = PageOrientation.Portrait)
        {
            CreatePage(pdf, out page, out gfx, oriententation);
            AggiungiIntestazione(gfx, FontIntestazioneUnicode, FontDesc, LMP.T(titolo), Gara.DescrizioneGara, Gara.Luogo, Gara.DataGara);
            XPen penFooter = new XPen(XColors.Black, 0.03);
            gfx.DrawLine(penFooter, 1, STOP_Y_AREA, 20, STOP_Y_AREA);
            DrawTextRightPos(gfx, FontFooter07, 20, 28.05, string.Format(CultureInfo.InvariantCulture, "{0:dd/MM/yyyy HH:mm}", dataStampa));
            gfx.DrawImage(XImageGdi.FromGdiPlusImage(LogoObterex), 1, 28.1, 2, 0.45);
            XRect rect = new XRect(0, 28.1, A4_WIDTH_CM, 0.8);
            gfx.DrawString(Footer, FontFooter07I, XBrushes.Black, rect, XStringFormats.TopCenter);
        }

        void CreatePage(PdfDocument pdf, out PdfPage page, out XGraphics gfx, PageOrientation oriententation = PageOrientation.Portrait)
        {
            page = pdf.AddPage();
            page.Size = PageSize.A4;
            page.Orientation = oriententation;
            // Centimetre units make every coordinate in this file a centimetre value on the A4
            // page.
            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);
            // Registration order equals page order, which PrintPagesNo relies on for numbering.
            Gfxs.Add(gfx);
        }

        /// <summary>
        /// Creates the document, sets its metadata, clears Gfxs and loads the header logo from the
        /// project image path. The logo is reloaded only when none is cached or the path changed.
        /// Any failure, such as a missing or empty path, leaves LogoStampa null, so headers print
        /// without a logo.
        /// </summary>
        PdfDocument InizializzaPdf(string filePath, string title)
        {
            // Create a new PDF document
            PdfDocument document = new PdfDocument();

            document.Info.Title = LMP.T(title);
            document.Info.Author = "Obterex (https://www.vendor.example)";
            document.Info.Subject = "";
            document.Info.Keywords = "";
            Gfxs.Clear();

            try
            {
                string fl = MyEngine.Instance.Progetto.ImmaginePdf;
                if (LogoStampa == null || LastFileLogoStampa != fl)
                {
                    // The copy goes to a new temp name that keeps the source extension; the image
                    // is then loaded from that copy.
                    string tmpFile = Path.GetTempFileName() + Path.GetExtension(fl);
                    File.Copy(fl, tmpFile);
                    LogoStampa = XImage.FromFile(tmpFile);
                    LastFileLogoStampa = fl;
                }
            }
            catch { LogoStampa = null; }

            return document;
        }

        /// <summary>
        /// Stampa il numero di pagina
        /// </summary>
        void PrintPagesNo(List<XGraphics> gfxs)
        {
            // The total is the number of registered graphics; three pages print "1 / 3", "2 / 3",
            // "3 / 3" at 28.3 cm, just below the timestamp at 28.05 cm.
            int totPages = gfxs.Count;
            int nPage = 1;
            foreach (XGraphics g in gfxs)
            {
                DrawTextRightPos(g, FontFooter07, 20, 28.3, string.Format("{0} / {1}", nPage, totPages));
                nPage++;
            }
        }

        /// <summary>
        /// Places the title at 1.7 cm, the description at 2.1 cm and the place and date at 2.5 cm.
        /// The date uses the current culture's long date format ("D"). A rule is drawn at
        /// START_Y_AREA, with the logo on the right 1 cm above it.
        /// </summary>
        void AggiungiIntestazione(XGraphics gfx, XFont font, XFont fontSmall, string titolo, string descrizioneGara, string luogo, DateTime dataGara)
        {
            double zeroY;
            double gY;
            double gY2;

            zeroY = 1.7;
            gY = 2.1;
            gY2 = 2.5;

            // --> Stampo il minimo indispensabile per il titolo iniziale
            gfx.DrawString(titolo, font, XBrushes.Black, new XPoint(1, zeroY));

            gfx.DrawString(descrizioneGara ?? "", fontSmall, XBrushes.Black, new XPoint(1, gY));

            if (string.IsNullOrEmpty(luogo))
            {
                gfx.DrawString(string.Format("{0:D}", dataGara), fontSmall, XBrushes.Black, new XPoint(1, gY2));
            }
            else
            {
                gfx.DrawString(string.Format("{0}   {1:D}", luogo, dataGara), fontSmall, XBrushes.Black, new XPoint(1, gY2));
            }

            XPen penHeader = new XPen(XColors.Black, 0.03);
            gfx.DrawLine(penHeader, 1, START_Y_AREA, 20, START_Y_AREA);

            if (LogoStampa != null)
            {
                gfx.DrawImage(LogoStampa, 16, START_Y_AREA - 1, 3.58, 0.87);
            }
        }

        void StampaNazione(XGraphics gfx, string nazione, double x, double y)
        {
            // An empty or unknown code draws nothing.
            if (string.IsNullOrEmpty(nazione)) return;

            XImage bandiera = GetImmagineNazione(nazione);
            if (bandiera == null) return;
            // The 0.5 × 0.3 cm flag is moved 0.1 cm left and 0.25 cm up so it sits on the text row
            // whose baseline is y.
            gfx.DrawImage(bandiera, x - 0.1, y - 0.25, 0.5, 0.3);
        }

        void StampaNazione(XGraphics gfx, DatiAtleta atleta, double x, double y)
        {
            // Vacant slots show no nation. Otherwise the StampaBandiera option picks a flag image
            // or the plain code text.
            if (atleta.Vacante) return;

            if (MyEngine.Instance.Opzioni.StampaBandiera)
            {
                StampaNazione(gfx, atleta.Nazione, x, y);
            }
            else
            {
                gfx.DrawString(atleta.Nazione, Font, XBrushes.Black, x - 0.1, y);
            }
        }

        /// <summary>
        /// Codes are uppercased, so lookups ignore case. A hit is cached, but an unknown code is
        /// not, so every lookup of it rescans NationsManager. A match on either IsoA3 or IOC
        /// returns the first such nation.
        /// </summary>
        XImage GetImmagineNazione(string nazione)
        {
            nazione = nazione.ToUpper();
            XImage img;
            if (ImmaginiNazione.TryGetValue(nazione, out img)) return img;

            foreach (DatiNazione dn in NationsManager.Instance.GetAll())
            {
                if (dn.IsoA3 == nazione || dn.IOC == nazione)
                {
                    XImage bmp = XImageGdi.FromGdiPlusImage(DatiNazione.GetBandieraNazione(dn));
                    ImmaginiNazione[nazione] = bmp;
                    return bmp;
                }
            }

            return null;
        }

        void DrawTextRight(XGraphics gfx, XFont font, double x, double y, string text)
        {
            // Measuring the width makes the text end exactly at x, with y as the baseline as in
            // DrawString.
            double width = gfx.MeasureString(text, font).Width;
            gfx.DrawString(text, font, XBrushes.Black, x - width, y);
        }

        void DrawTextRightPos(XGraphics gfx, XFont font, double x, double y, string text)
        {
            XTextFormatter txt = new XTextFormatter(gfx);
            // Right-aligns inside a 10 cm box that ends at x, shifted up half a font height so the
            // text is centred on y rather than sitting on it.
            XRect xr = new XRect(x - 10, y - font.Height / 2, 10, font.Height);
            txt.Alignment = XParagraphAlignment.Right;
            txt.DrawString(text, font, XBrushes.Black, xr, XStringFormats.TopLeft);
        }

        /// <summary>
        /// Removes one trailing character at a time until the measured width is below max − 0.1 cm,
        /// then appends an ellipsis if anything was removed. For max 4 the text must measure under
        /// 3.9 cm; the ellipsis width is not included in that check.
        /// </summary>
        string TroncaStringa(XGraphics gfx, XFont font, string text, double max)
        {
            if (string.IsNullOrEmpty(text)) return "";

            max -= 0.1;
            bool puntini = false;
            while (gfx.MeasureString(text, font, XStringFormats.TopLeft).Width >= max)
            {
                text = text.Substring(0, text.Length - 1);
                puntini = true;
            }
            return string.Format("{0}{1}", text, puntini ? "…" : "");
        }

        /// <summary>
        /// Draws the category line at x = 2. Optional annulment text and reason go at x = 10,
        /// arrivals right-aligned at 19, and the count right-aligned at 19 0.35 cm lower. y is not
        /// moved here; callers add the spacing.
        /// </summary>
        void AggiungiIntestazioneCategoria(XGraphics gfx, ref double y, string strCategoria, string arrivati = "", string annullata = "", string motivo = "", bool stampaDatiCategoria = true, string iscritti = "")
        {
            gfx.DrawString(LMP.T("Categoria:") + " " + strCategoria.Trim(), FontIntestazioneUnicode, XBrushes.Black, 2, y);

            if (!string.IsNullOrEmpty(annullata))
            {
                gfx.DrawString(annullata, FontIntestazioneUnicode, XBrushes.Black, 10, y);
                gfx.DrawString(motivo, FontSmall, XBrushes.Black, 10, y + 0.35);
            }

            if (!string.IsNullOrEmpty(arrivati))
            {
                DrawTextRightPos(gfx, Font, 19, y, arrivati);
            }

            if (!string.IsNullOrEmpty(iscritti))
            {
                DrawTextRight(gfx, FontSmall, 19, y + 0.35, iscritti);
            }

            if (MyEngine.Instance.Opzioni.StampaDatiCategoria && stampaDatiCategoria)
            {
                // The lookup uses the printed name, so a merged group name that is not a category
                // returns here without a course line.
                DatiCategoria cat = MyEngine.Instance.Gara.GetCategoria(strCategoria);
                if (cat == null) return;

                DatiPercorso percorso = MyEngine.Instance.Gara.GetPercorso(cat);
                if (percorso == null) return;

                // Printed only when length or climb is positive, for example "(Lunghezza 5000 m -
                // Dislivello 200 m - Kmsf …)" on the line below the category name.
                if (percorso.LunghezzaM > 0 || percorso.DislivelloM > 0)
                {
                    string s = LMP.T("(Lunghezza {0:D} m - Dislivello {1:D} m - Kmsf {2:F2})", percorso.LunghezzaM, percorso.DislivelloM, percorso.Kmsf);
                    gfx.DrawString(s, FontSmall, XBrushes.Black, 2, y + 0.35);
                }
            }
        }

        /// <summary>
        /// Column titles share x positions with StampaAtletaGrigliaCategoria. Race numbers replace
        /// the start time when stampaGare is set.
        /// </summary>
        void IntestazioneGrigliaCategorie(XGraphics gfx, ref double y, bool stampaGare = false)
        {
            XFont f = FontHeader10B;
            gfx.DrawString(LMP.T("Pett."), f, XBrushes.Black, 1.5, y);
            gfx.DrawString(LMP.T("Si-Card"), f, XBrushes.Black, 2.5, y);
            gfx.DrawString(LMP.T("Nome"), f, XBrushes.Black, 4, y);
            // pettorale=false leaves the date heading empty in Pettorale mode, matching the rows.
            StampaDataHeader(gfx, 9.5, y, false, f);
            gfx.DrawString(LMP.T("Società"), f, XBrushes.Black, 11, y);
            gfx.DrawString(LMP.T("Naz"), f, XBrushes.Black, 17.1, y);
            if (stampaGare)
            {
                gfx.DrawString(LMP.T("Gare"), f, XBrushes.Black, 18, y);
            }
            else
            {
                gfx.DrawString(LMP.T("Partenza"), f, XBrushes.Black, 18, y);
            }
        }

        /// <summary>
        /// Chooses the date-column label from StampaAnnoMode. The Pettorale label appears only when
        /// pettorale is true.
        /// </summary>
        void StampaDataHeader(XGraphics gfx, double x, double y, bool pettorale = true, XFont font = null)
        {
            switch (MyEngine.Instance.Opzioni.StampaAnnoMode)
            {
                case TypeStampaAnno.Anno:
                    gfx.DrawString(LMP.T("Anno"), font ?? Font, XBrushes.Black, x, y);
                    break;

                case TypeStampaAnno.Data:
                    gfx.DrawString(LMP.T("Data"), font ?? Font, XBrushes.Black, x, y);
                    break;

                case TypeStampaAnno.Eta:
                    gfx.DrawString(LMP.T("Età"), font ?? Font, XBrushes.Black, x, y);
                    break;
                case TypeStampaAnno.Pettorale:
                    {
                        if (pettorale)
                        {
                            gfx.DrawString(LMP.T("Pett."), font ?? Font, XBrushes.Black, x, y);
                        }
                        break;
                    }
            }
        }

        void StampaData(XGraphics gfx, DatiAtleta atleta, double x, double y, bool pettorale = true, XFont font = null)
        {
            // In Pettorale mode the bib is printed right-aligned to x + 0.6 when allowed, and
            // nothing else is printed. Every other mode needs a valid date.
            if (MyEngine.Instance.Opzioni.StampaAnnoMode == TypeStampaAnno.Pettorale)
            {
                if (pettorale)
                {
                    DrawTextRightPos(gfx, font ?? Font, x + 0.6, y, atleta.Pettorale.ToString());
                }
                return;
            }
            else if (!IsValidDate(atleta.Data))
            {
                return;
            }

            switch (MyEngine.Instance.Opzioni.StampaAnnoMode)
            {
                case TypeStampaAnno.Anno:
                    gfx.DrawString(atleta.Data.Year.ToString(), font ?? Font, XBrushes.Black, x, y);
                    break;

                case TypeStampaAnno.Data:
                    // Shifted 0.2 cm left because the full date is wider than a year.
                    gfx.DrawString(atleta.Data.ToString("dd/MM/yy"), font ?? Font, XBrushes.Black, x - 0.2, y);
                    break;

                case TypeStampaAnno.Eta:
                    {
                        // --> Calcola l'età
                        int eta = MyEngine.Instance.Gara.DataGara.Year - atleta.Data.Year;
                        // One year is subtracted when the birthday has not yet come by the race
                        // date. For a birth date of 20/05/2000 and a race on 10/05/2024 this gives
                        // 2024 − 2000 − 1 = 23.
                        if (MyEngine.Instance.Gara.DataGara.Month < atleta.Data.Month) eta--;
                        else
                        {
                            if (MyEngine.Instance.Gara.DataGara.Month == atleta.Data.Month)
                            {
                                if (MyEngine.Instance.Gara.DataGara.Day < atleta.Data.Day) eta--;
                            }
                        }
                        // Ages of zero or less print "-".
                        string strEta = eta <= 0 ? "-" : eta.ToString();
                        DrawTextRightPos(gfx, font ?? Font, x + 0.6, y, strEta);
                    }
                    break;
            }

        }


        #endregion

        string GetStringSocieta(DatiSocieta soc)
        {
            // Delegates to the two-argument overload with an empty second argument.
            return GetStringSocieta(soc, "");
        }

    }
}
