/*
 * Builds PDF start-grid and standings documents for a multi-stage race, as one part of the StdPdf
 * class. Each public export opens a document through InizializzaPdf and walks a list of categories
 * or clubs. For each item it calls a drawing routine that receives the current graphics, page and
 * vertical cursor by ref, so one item can continue on the page another has left partly filled.
 * After the loop it hands Gfxs to PrintPagesNo and saves the file. The private constructor
 * prepares the fonts and footer, and the small helpers supply translated labels, status codes and
 * size conversions.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PdfSharp;
using PdfSharp.Drawing;
using System.Drawing;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Engine.Compare;
using Obterex.Engine;
using PdfSharp.Pdf;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        /// <summary>
        /// Passed to PrintPagesNo once every page of an export exists.
        /// </summary>
        private List<XGraphics> Gfxs = new List<XGraphics>();
        private Dictionary<string, XImage> ImmaginiNazione = new Dictionary<string, XImage>();

        #region Helpers


        /// <summary>
        /// Each of these three properties reads through MyEngine.Instance on every access, so it
        /// always reflects the engine's current race, language manager and project.
        /// </summary>
        private DatiGara Gara
        {
            get
            {
                return MyEngine.Instance.Gara;
            }
        }

        private Evnovo.Langs.LangsManager LMP
        {
            get
            {
                return MyEngine.Instance.LMP;
            }
        }

        private DatiMultiGara GaraMain
        {
            get
            {
                return MyEngine.Instance.Progetto.GaraMain;
            }
        }

        /// <summary>
        /// Gives prefix + translated "Società" + ": " + an optional "nation-" + the code padded to
        /// four digits + " - " + name. With the nation option on, prefix "", nation ITA, code 12
        /// and name X, the result is "Società: ITA-0012 - X".
        /// </summary>
        private string GetStringSocieta(DatiSocieta soc, string prefix)
        {
            string nazione = "";
            if (MyEngine.Instance.Opzioni.StampaNazioneSocieta)
                nazione = string.Format("{0}-", soc.Nazione);
            return string.Format("{3}{4}: {5}{1:d4} - {2}", soc.Nazione, soc.Codice, soc.Nome, prefix, LMP.T("Società"), nazione);
        }

        /// <summary>
        /// True only for years strictly between 1900 and the current UTC year. A date in the
        /// current year therefore counts as not valid.
        /// </summary>
        private bool IsValidDate(DateTime data)
        {
            if (data.Year > 1900 && data.Year < DateTime.UtcNow.Year)
                return true;
            return false;
        }

        private bool MostraPunti()
        {
            // Nessuno scoring never shows points. For any other scoring, points show when the race is
            // closed or when StampaPunteggiGaraChiusa is off.
            if (Gara.TipoPunteggio == PunteggiType.Nessuno)
                return false;
            return (Gara.StatoGara == TypeStatoGara.GaraChiusa) || (!MyEngine.Instance.Opzioni.StampaPunteggiGaraChiusa);
        }

        /// <summary>
        /// Maps each status to a translated two-letter code. Any status not listed gives an empty
        /// string.
        /// </summary>
        private string GetSituazione(TypeSituazione stato)
        {
            switch (stato)
            {
                case TypeSituazione.CLA: return LMP.T("CL");
                case TypeSituazione.DIS: return LMP.T("DI");
                case TypeSituazione.ERR: return LMP.T("PE");
                case TypeSituazione.FTM: return LMP.T("FT");
                case TypeSituazione.MAN: return LMP.T("PM");
                case TypeSituazione.NPA: return LMP.T("NP");
                case TypeSituazione.PAR: return LMP.T("IP");
                case TypeSituazione.RIT: return LMP.T("RI");
                case TypeSituazione.SQU: return LMP.T("SQ");
                case TypeSituazione.GAR: return LMP.T("GA");
            }

            return "";
        }

        /// <summary>
        /// A null athlete gives an empty string. A classified athlete gives the numeric position,
        /// and any other athlete gives the status code instead of a position.
        /// </summary>
        private string GetPosizioneOrSituazione(DatiAtleta at)
        {
            if (at == null)
                return "";
            if (at.Situazione == TypeSituazione.CLA)
                return string.Format("{0}", at.Posizione);
            return GetSituazione(at.Situazione);
        }

        /// <summary>
        /// Clamps negative durations to zero, so -3 s prints as 00:00:00. Zero and positive values
        /// pass through unchanged.
        /// </summary>
        private TimeSpan SoloTempoPositivo(TimeSpan time)
        {
            if (time.TotalSeconds < 0)
                return new TimeSpan(0, 0, 0);
            return time;
        }

        /// <summary>
        /// Converts typographic points to centimetres, at 0.0352778 cm per point, rounded to two
        /// decimals. 18 pt gives 0.6350004, which rounds to 0.64, and 5 pt gives 0.18.
        /// </summary>
        private double ConvertPointsToCm(double fontSizeInPoints)
        {
            return Math.Round(fontSizeInPoints * 0.0352778, 2);
        }
        #endregion

        /// <summary>
        /// Font sizes here are given in page units, not points, so each literal is a point size
        /// times about 0.035. For example, 0.32 is about 9 pt and 0.49 is about 14 pt.
        /// </summary>
        private StdPdf()
        {
            string fontName = "Arial Unicode MS";
            MainFontName = fontName;

            this.Options = new XPdfFontOptions(PdfFontEncoding.Unicode);

            Font = new XFont(fontName, 0.32, XFontStyleEx.Regular, Options);
            FontSmall = new XFont(fontName, 0.26, XFontStyleEx.Regular, Options);
            FontSplit = new XFont("Arial", 0.22, XFontStyleEx.Regular, Options);

            Font10B = new XFont("Arial", 0.32, XFontStyleEx.Bold, Options);
            FontHeader06 = new XFont(fontName, 0.22, XFontStyleEx.Bold, Options);
            FontHeader08B = new XFont(fontName, 0.28, XFontStyleEx.Bold, Options);
            FontHeader10B = new XFont(fontName, 0.35, XFontStyleEx.Bold, Options);
            FontHeader11B = new XFont(fontName, 0.39, XFontStyleEx.Bold, Options);
            FontHeader12B = new XFont(fontName, 0.42, XFontStyleEx.Bold, Options);     //Convert dal docto alla font metrica PDF. 1 Punto = 0.03527
            FontHeader18B = new XFont(fontName, ConvertPointsToCm(18), XFontStyleEx.Bold, Options); //Convert dal docto alla font metrica PDF. 1 Punto = 0.03527

            FontIntestazione = new XFont(fontName, 0.49, XFontStyleEx.Bold, Options);
            FontIntestazioneUnicode = new XFont(fontName, 0.49, XFontStyleEx.Bold, Options);
            FontDesc = new XFont(fontName, 0.42, XFontStyleEx.Regular, Options);

            FontFooter07 = new XFont("Arial", 0.24, XFontStyleEx.Regular, Options);
            FontFooter07I = new XFont("Arial", 0.24, XFontStyleEx.Italic, Options);

            Font07 = new XFont(fontName, 0.24, XFontStyleEx.Regular, Options);
            Font06 = new XFont(fontName, 0.22, XFontStyleEx.Regular, Options);
            Font05 = new XFont(fontName, ConvertPointsToCm(5), XFontStyleEx.Regular, Options);
            FontTeamMD = new XFont(fontName, 0.24, XFontStyleEx.Italic, Options);

            FontTermica10 = new XFont(fontName, 0.35, XFontStyleEx.Regular, Options);
            FontTermica12 = new XFont(fontName, 0.42, XFontStyleEx.Regular, Options);
            FontTermica12B = new XFont(fontName, 0.42, XFontStyleEx.Bold, Options);
            FontTermica14 = new XFont(fontName, 0.49, XFontStyleEx.Regular, Options);
            FontTermica14B = new XFont(fontName, 0.49, XFontStyleEx.Bold, Options);
            FontTermica16B = new XFont(fontName, 0.56, XFontStyleEx.Bold, Options);

            // The logo is loaded from an embedded resource, so the resource name must match the
            // assembly's manifest name exactly.
            LogoObterex = Evnovo.Image.ImgLib.GetResImage(GetType().Assembly, "Obterex.Prints.IOC.Images.LogoObterex.png");
            string Authors = string.Format(" © 1998-{0} Northwind Timing - www.northwind-timing.example", Math.Max(2025, DateTime.Now.Year));
            string Version = MyEngine.Instance.TipoVersione.ToString();
            // One specific entry in Opzioni.Extra replaces the edition label that comes from
            // TipoVersione.
            if (MyEngine.Instance.Opzioni.Extra.Contains(281979)) Version = "Extreme";

            this.Footer = String.Format("Obterex {0} {1} {2}      {3} {4}", Version, MyEngine.Instance.GetVersioneAggiornamento(),  Authors, LMP.T("Licenza:"), MyEngine.Instance.GetNomeChiave());
        }

        private double ConvertFontSize(int fontSizePoints)
        {
            return fontSizePoints * 0.035;
        }

        /// <summary>
        /// Centres the text on (x, y) both ways by subtracting half its measured width and height.
        /// A 4 × 0.4 string at (10, 5) is drawn from (8, 4.8). Null or empty text draws nothing.
        /// </summary>
        private void StampaStringaCentro(XGraphics gfx, XFont font, XBrush brush, double x, double y, string text)
        {
            if (String.IsNullOrEmpty(text))
                return;
            XSize stringa1Size = gfx.MeasureString(text, font);
            double stringa1Width = stringa1Size.Width;
            double stringa1Height = stringa1Size.Height;
            double x1 = x - stringa1Width / 2;
            double y1 = y - stringa1Height / 2;

            gfx.DrawString(text, font, brush, x1, y1);
        }
        

        #region PDF
        /// <summary>
        /// Returns false only when InizializzaPdf gives no document. Otherwise it writes one grid
        /// block per category in list order and returns true.
        /// </summary>
        public bool ExpPDFGriglieMD(string strPercorsoFilePdf, bool unaPaginaPerCategoria, List<DatiCategoria> categorie, bool stampaVacanti)
        {
            DateTime dataStampa = DateTime.Now;
            double y = START_Y_AREA_PRINT;

            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Griglia"));
            if (document == null)
                return false;

            PdfPage page = null;
            XGraphics gfx = null;

            // Starting the cursor at STOP_Y_AREA makes the first category's space check fail. That
            // forces CreatePage before anything is drawn, so gfx and page are never null when
            // drawing starts.
            y = STOP_Y_AREA;

            foreach (DatiCategoria cat in categorie)
            {
                ExpPDFGrigliaCategoriaMD(document, ref gfx, ref page, cat, ref y, dataStampa, stampaVacanti);
                // Pushing the cursor back to the bottom makes the next category's space check open
                // a fresh page.
                if (unaPaginaPerCategoria)
                    y = STOP_Y_AREA;

            }

            // Runs after the loop, once every page of the document has been created.
            PrintPagesNo(Gfxs);

            // Save the document...
            document.Save(strPercorsoFilePdf);
            
            return true;
        }

        /// <summary>
        /// Same flow as the category export, but it produces one grid block per club.
        /// </summary>
        public bool ExpPDFGriglieSocietaMD(string strPercorsoFilePdf, bool unaPaginaPerCategoria, List<DatiSocieta> societa)
        {
            DateTime dataStampa = DateTime.Now;
            double y = START_Y_AREA_PRINT;

            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Griglia"));
            if (document == null)
                return false;

            PdfPage page = null;
            XGraphics gfx = null;

            y = STOP_Y_AREA;

            foreach (DatiSocieta soc in societa)
            {
                ExpPDFGrigliaSocietaMD(document, ref gfx, ref page, soc, ref y, dataStampa);
                if (unaPaginaPerCategoria)
                    y = STOP_Y_AREA;

            }

            PrintPagesNo(Gfxs);

            // Save the document...
            document.Save(strPercorsoFilePdf);

            return true;
        }

        /// <summary>
        /// Recreational (Ludico) categories are left out unless StampaClassificaLudico is set. A
        /// skipped category does not move the cursor, even when one page per category is requested.
        /// </summary>
        public bool ExpPDFClassificaMD(string strPercorsoFilePdf, bool classificaPunti, bool unaPaginaPerCategoria, List<ICategoria> categorie, bool circuito)
        {
            DateTime dataStampa = DateTime.Now;
            double y = START_Y_AREA_PRINT;

            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica Generale"));
            if (document == null)
                return false;

            PdfPage page = null;
            XGraphics gfx = null;

            y = STOP_Y_AREA;

            foreach (ICategoria cat in categorie)
            {
                if (MyEngine.Instance.Opzioni.StampaClassificaLudico || !cat.Ludico)
                {
                    ExpPDFClassificaCategoriaMD(document, ref gfx, ref page, cat, ref y, dataStampa, classificaPunti, circuito);
                    if (unaPaginaPerCategoria)
                        y = STOP_Y_AREA;
                }

            }

            PrintPagesNo(Gfxs);

            // Save the document...
            document.Save(strPercorsoFilePdf);

            return true;
        }

        /// <summary>
        /// Same selection and paging as ExpPDFClassificaMD, with the trail layout and no points or
        /// circuit flags.
        /// </summary>
        public bool ExpPDFClassificaTrailMD(string strPercorsoFilePdf, bool unaPaginaPerCategoria, List<ICategoria> categorie)
        {
            DateTime dataStampa = DateTime.Now;
            double y = START_Y_AREA_PRINT;

            PdfDocument document = InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica Generale"));
            if (document == null)
                return false;

            PdfPage page = null;
            XGraphics gfx = null;

            y = STOP_Y_AREA;

            foreach (ICategoria cat in categorie)
            {
                if (MyEngine.Instance.Opzioni.StampaClassificaLudico || !cat.Ludico)
                {
                    ExpPDFClassificaCategoriaTrailMD(document, ref gfx, ref page, cat, ref y, dataStampa);
                    if (unaPaginaPerCategoria)
                        y = STOP_Y_AREA;
                }

            }

            PrintPagesNo(Gfxs);

            // Save the document...
            document.Save(strPercorsoFilePdf);

            return true;
        }

        #endregion

        #region PDF Components

        /// <summary>
        /// Draws one category's grid: a title, a column header, and one block per athlete. Each
        /// block holds the bib, name, team, nation, start times for every stage that has reached
        /// the grid state, and the lane value. The page, graphics and cursor are updated through
        /// ref, so the caller continues from where this call stopped.
        /// </summary>
        private void ExpPDFGrigliaCategoriaMD(PdfDocument document, ref XGraphics gfx, ref PdfPage page, DatiCategoria categoria, ref double y, DateTime dataStampa, bool stampaVacanti)
        {
            // Keeps 1.6 units free for the title, the header and at least part of the first row.
            // Without that space a new page is opened.
            if (y + 1.6 > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T("GRIGLIA"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }


            List<DatiGaraHeader> gareHeader = new List<DatiGaraHeader>();
            foreach (DatiGaraHeader g in MyEngine.Instance.Progetto.Gare)
            {
                // This relies on the declaration order of TypeStatoGara. Griglie and every later
                // state become columns.
                if (g.StatoGara >= TypeStatoGara.Griglie)
                    gareHeader.Add(g);
            }

            string Categoria = string.Format("{0}", categoria.Nome.Trim());


            gfx.DrawString(LMP.T("Categoria:") + " " + Categoria, FontIntestazioneUnicode, XBrushes.Black, 2, y);
            y += 0.6;

            IntestazioneGriglieMD(gfx, ref y, gareHeader.Count, true);
            y += ROW_HEIGHT;

            // Stage times are printed six to a line, 0.3 high each, and a block is at least 0.6
            // high so the name and team lines fit. For example, 8 stages give ceil(8/6) = 2 lines,
            // which is 0.6, and 13 stages give 3 lines, which is 0.9.
            double altezza = Math.Ceiling(gareHeader.Count / 6.0) * 0.3;
            if (altezza < 0.6)
                altezza = 0.6;

            // The cast needs GaraMain to be a DatiGara at run time. The returned list is then
            // sorted by name before printing.
            List<DatiAtleta> griglia = ((DatiGara)GaraMain).GetAtletiCategoria(categoria);
            griglia.Sort(new OrdinaPerNome());
            foreach (DatiAtleta at in griglia)
            {
                // Vacant entries are skipped unless stampaVacanti is set. Skipped entries use no
                // vertical space.
                if (!at.Vacante || stampaVacanti)
                {

                    // A block that would pass STOP_Y_AREA moves to a new page. There the title is
                    // repeated with a "..." prefix and the header is redrawn, so every page stands
                    // on its own.
                    if ((y + altezza) > STOP_Y_AREA)
                    {
                        CreatePage(document, LMP.T("GRIGLIA"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                        y = START_Y_AREA_PRINT;
                        y += ROW_HEIGHT;
                        gfx.DrawString(LMP.T("...Categoria:") + " " + Categoria, FontIntestazioneUnicode, XBrushes.Black, 2, y);
                        y += 0.6;
                        IntestazioneGriglieMD(gfx, ref y, gareHeader.Count, true);
                        y += ROW_HEIGHT;
                    }

                    DrawTextRight(gfx, Font, 1.5, y, at.Pettorale.ToString());
                    // Name and team are cut to 5.4 units wide so they do not run into the nation
                    // column at 7.6.
                    string num = TroncaStringa(gfx, Font, at.GetNome(), 5.4);
                    gfx.DrawString(num, Font, XBrushes.Black, 2, y);
                    string nsoc = TroncaStringa(gfx, FontTeamMD, at.GetNomeSocieta(), 5.4);
                    gfx.DrawString(nsoc, FontTeamMD, XBrushes.Black, 2, y + 0.26);
                    StampaNazione(gfx, at, 7.6, y);
                    if (at.Partenze != null)
                    {
                        // Time cells start at x 8.3 and step 1.5 to the right, so the sixth cell
                        // sits at 15.8. The first line of cells sits 0.1 below the athlete's
                        // baseline.
                        double x = 8.3;
                        double ylocale = y + 0.1;
                        int conta = 0;
                        foreach (DatiGaraHeader hd in gareHeader)
                        {
                            // After six cells the column resets and the next group is drawn at a y
                            // 0.3 smaller. With 7 stages, stage 7 lands at x 8.3, y - 0.2.
                            if (conta >= 6)
                            {
                                x = 8.3;
                                ylocale -= 0.3;
                                conta = 0;
                            }

                            TimeSpan tsPartenza;
                            // A stage that is missing from Partenze prints dashes. A negative
                            // offset is the marker for a free start and prints the translated
                            // "Libera".
                            if (at.Partenze.TryGetValue(hd.IdGara, out tsPartenza))
                            {
                                if (tsPartenza.TotalMilliseconds < 0)
                                {
                                    gfx.DrawString(LMP.T("Libera"), FontSmall, XBrushes.Black, x, ylocale);
                                }
                                else
                                {
                                    // With Assoluto the stage's own start time is added to the
                                    // athlete's offset. Otherwise the offset is printed alone.
                                    string tpgara = MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto ? Utils.Instance.TsToString(tsPartenza + hd.Partenza) : Utils.Instance.TsToString(tsPartenza);
                                    gfx.DrawString(tpgara, FontSmall, XBrushes.Black, x, ylocale);

                                }
                            }
                            else
                            {
                                gfx.DrawString("--:--:--", FontSmall, XBrushes.Black, x, ylocale);
                            }
                            conta++;
                            x += 1.5;
                        }
                        // ylocale drops below y only after a wrap, so the separator is drawn only
                        // for more than six stages. With 7 stages it runs from 8.2 to 17.5 at y -
                        // 0.3.
                        if (ylocale < y)
                        {
                            XPen pen = new XPen(XColors.Black, 0.01);
                            gfx.DrawLine(pen, 8.2, ylocale - 0.1, 17.5, ylocale - 0.1);
                        }
                    }
                    // The lane value is right-aligned at 19, past the widest time grid.
                    DrawTextRight(gfx, Font, 19, y, at.CalleRo.ToString());
                    
                    y += altezza;

                }

            }

            // Leaves a gap before the next category. A later check of y + 1.6 against STOP_Y_AREA
            // then decides whether that category also fits on this page.
            y += 0.8;

        }

        /// <summary>
        /// Same layout as the category grid, but grouped by club. The second line of each block
        /// shows the athlete's category instead of the team.
        /// </summary>
        private void ExpPDFGrigliaSocietaMD(PdfDocument document, ref XGraphics gfx, ref PdfPage page, DatiSocieta societa, ref double y, DateTime dataStampa)
        {
            if (y + 1.6 > STOP_Y_AREA)
            {
                CreatePage(document, LMP.T("GRIGLIA"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                y += ROW_HEIGHT;
            }


            List<DatiGaraHeader> gareHeader = new List<DatiGaraHeader>();
            foreach (DatiGaraHeader g in MyEngine.Instance.Progetto.Gare)
            {
                if (g.StatoGara >= TypeStatoGara.Griglie)
                    gareHeader.Add(g);
            }

            // Gives nation-code-name with the code padded to four digits. Nation ITA, code 7 and
            // name X give "ITA-0007 X".
            string Societa = string.Format("{0}-{1:D4} {2}", societa.Nazione, societa.Codice, societa.Nome);

            gfx.DrawString(LMP.T("Società:") + " " + Societa, FontIntestazioneUnicode, XBrushes.Black, 2, y);
            y += 0.6;

            IntestazioneGriglieMD(gfx, ref y, gareHeader.Count, false);
            y += ROW_HEIGHT;

            double altezza = Math.Ceiling(gareHeader.Count / 6.0) * 0.3;
            if (altezza < 0.6)
                altezza = 0.6;

            // Athletes are printed in the order GetAtletiSocieta returns them, with no sort and no
            // vacancy filter. As in the category grid, the cast needs GaraMain to be a DatiGara.
            var griglia = ((DatiGara)GaraMain).GetAtletiSocieta(societa);
            foreach (DatiAtleta at in griglia)
            {

                // When a page fills up, the club title is repeated with a "..." prefix and the
                // header is redrawn.
                if ((y + altezza) > STOP_Y_AREA)
                {
                    CreatePage(document, LMP.T("GRIGLIA"), dataStampa, out page, out gfx, PageOrientation.Portrait);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                    gfx.DrawString(LMP.T("...Società:") + " " + Societa, FontIntestazioneUnicode, XBrushes.Black, 2, y);
                    y += 0.6;
                    IntestazioneGriglieMD(gfx, ref y, gareHeader.Count, false);
                    y += ROW_HEIGHT;
                }

                
                DrawTextRight(gfx, Font, 1.5, y, at.Pettorale.ToString());
                string num = TroncaStringa(gfx, Font, at.GetNome(), 5.4);
                gfx.DrawString(num, Font, XBrushes.Black, 2, y);
                string cat = TroncaStringa(gfx, FontSmall, at.Categoria, 5.4);
                gfx.DrawString(cat, FontSmall, XBrushes.Black, 2, y + 0.26);
                StampaNazione(gfx, at, 7.6, y);
                if (at.Partenze != null)
                {
                    double x = 8.3;
                    double ylocale = y+0.1;
                    int conta = 0;
                    foreach (DatiGaraHeader hd in gareHeader)
                    {
                        if (conta >= 6)
                        {
                            x = 8.3;
                            ylocale -= 0.3;
                            conta = 0;
                        }

                        TimeSpan tsPartenza;
                        // Free starts and missing stages are handled the same way as in the
                        // category grid. In Assoluto mode the stage's start time is added to the
                        // athlete's offset.
                        if (at.Partenze.TryGetValue(hd.IdGara, out tsPartenza))
                        {
                            if (tsPartenza.TotalMilliseconds < 0)
                            {
                                gfx.DrawString(LMP.T("Libera"), FontSmall, XBrushes.Black, x, ylocale);
                            }
                            else
                            {
                                string tpgara = MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto ? Utils.Instance.TsToString(tsPartenza + hd.Partenza) : Utils.Instance.TsToString(tsPartenza);
                                gfx.DrawString(tpgara, FontSmall, XBrushes.Black, x, ylocale);

                            }
                        }
                        else
                        {
                            gfx.DrawString("--:--:--", FontSmall, XBrushes.Black, x, ylocale);
                        }
                        conta++;
                        x += 1.5;
                    }
                    // Drawn only when the times wrapped onto more than one line, which means more
                    // than six stages.
                    if (ylocale < y)
                    {
                        XPen pen = new XPen(XColors.Black, 0.01);
                        gfx.DrawLine(pen, 8.2, ylocale - 0.1, 17.5, ylocale - 0.1);
                    }
                }
                DrawTextRight(gfx, Font, 19, y, at.CalleRo.ToString());

                y += altezza;


            }

            // Gap after each club, matching the spacing used between categories.
            y += 0.8;

        }

        #endregion
    }
}
