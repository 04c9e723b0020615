/*
 * Builds PDF standings with PdfSharp for the current race: individual, score, trail, pursuit, club
 * (GSS and MD) and score-team standings. Each public exporter opens a document with InizializzaPdf
 * and creates the first portrait page with CreatePage. It then passes a running y position, the
 * current page and the graphics object by ref to a per-category printer. That printer draws
 * headers and rows, opens new pages as y nears STOP_Y_AREA, and hands the updated page and gfx
 * back, so callers must keep using those ref values. At the end PrintPagesNo runs over Gfxs and
 * the document is saved to the given path; every exporter except ExpPDFClassifica returns false on
 * any exception.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Obterex.Prints.STD
{
    public partial class StdPdf
    {
        #region Constants

        /// <summary>
        /// A4 page size. Every x and y drawn in this class uses the same scale, so a right-aligned
        /// total at 20.5 and the row limit of 28.0 stay inside the 21.0 by 29.7 page.
        /// </summary>
        private const double A4_HEIGHT_CM = 29.7;
        private const double A4_WIDTH_CM = 21.0;
        private const double START_Y_AREA = 2.7;
        /// <summary>
        /// Every exporter and category printer here resets y to this value after CreatePage. The
        /// unaCategoriaPerPagina checks compare y against it to tell whether anything has been
        /// drawn on the current page yet.
        /// </summary>
        private const double START_Y_AREA_PRINT = 3.1;//3.1 per stampa
        /// <summary>
        /// Bottom limit for content. Printers check y plus a reserve against it: 1.2 before
        /// starting a category or a club row, and ROW_HEIGHT after each athlete row.
        /// </summary>
        private const double STOP_Y_AREA = 28.0;

        private const double ROW_HEIGHT = 0.4;//.4 è già abbondatene, altezza riga tabella stampe classifiche

        private const double STAT_COL_WIDTH = 6.8;
        private const double STAT_POS_NAME = 0.5;
        private const double STAT_POS_ATLETA = 5.2;
        private const double STAT_POS_VACANT = 6.2;

        #endregion //Constants

        #region Fonts

        private PdfSharp.Drawing.XPdfFontOptions Options;

        private XFont Font;
        private XFont Font05;
        private XFont Font06;
        private XFont Font07;
        private XFont FontHeader06;
        private XFont FontHeader08B;
        private XFont FontHeader10B;
        private XFont FontHeader11B;
        private XFont FontHeader12B;
        private XFont FontHeader18B;
        private XFont Font10B;
        private XFont FontSmall;
        private XFont FontTeamMD;

        private XFont FontSplit;

        private XFont FontIntestazione;
        private XFont FontIntestazioneUnicode;
        private XFont FontDesc;
        private XFont FontFooter07;
        private XFont FontFooter07I;

        private XFont FontTermica10;
        private XFont FontTermica12;
        private XFont FontTermica12B;
        private XFont FontTermica14;
        private XFont FontTermica14B;
        private XFont FontTermica16B;

        private string MainFontName;
        #endregion //Fonts

        #region Image
        private System.Drawing.Image LogoObterex;
        private PdfSharp.Drawing.XImage LogoStampa;
        private PdfSharp.Drawing.XImage ImmagineRicevuta;
        private string LastFileLogoStampa;
        #endregion //Image

        #region Variable
        private string Footer;
        #endregion //Variable

        #region Stampa PDF

        /// <summary>
        /// Writes the individual standings. With tutte set it walks every category of Gara in
        /// dictionary order. With tutte false it prints only categoria, and when that is null the
        /// saved file holds just the first page with its title.
        /// </summary>
        public bool ExpPDFClassifica(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false, bool soloModificate = false)
        {
            try
            {
                // One timestamp is taken up front and passed to every CreatePage call, so all
                // pages created in this run receive the same value.
                DateTime dataStampa = DateTime.Now;

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));

                PdfSharp.Drawing.XGraphics gfx = null;
                PdfSharp.Pdf.PdfPage page = null;

                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                // The first page is created before any category, so gfx is already set when the
                // category printer is entered from here.
                this.CreatePage(document, this.GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;

                if (tutte)
                {
                    int idx = 0;
                    foreach (DatiCategoria cat in this.Gara.Categorie.Values)
                    {
                        idx++;
                        List<DatiAtleta> atleti = this.Gara.GetPosizioni(cat, this.MostraPunti());
                        // A category is skipped when it has no ranked athletes and
                        // NonStampareCatVuote is on. It is also skipped when a merged group
                        // disables single prints, when soloModificate is set and it is unchanged,
                        // or when it is Ludico and StampaClassificaLudico is off.
                        if (atleti.Count > 0 || MyEngine.Instance.Opzioni.NonStampareCatVuote == false)
                        {
                            if (this.IsEnableStampaClassifica(cat))
                            {
                                if (!soloModificate || cat.Modificata)
                                {
                                    if (MyEngine.Instance.Opzioni.StampaClassificaLudico || !cat.Ludico)
                                    {
                                        string statistiche = this.GetStatisticheClassifica(cat, false);
                                        this.CreaPDFClassificaCategoria(document, atleti, cat, statistiche, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, this.MostraPunti());

                                        // Forces a fresh page after each printed category when
                                        // requested. The START_Y_AREA_PRINT test skips this on an
                                        // untouched page. idx < Count avoids a page after the last
                                        // category, but idx counts every category in the
                                        // dictionary, skipped ones included.
                                        if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT && idx < this.Gara.Categorie.Count)
                                        {
                                            this.CreatePage(document, this.GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                                            y = START_Y_AREA_PRINT;
                                        }

                                        // Clearing Modificata only for printed categories means a
                                        // later run with soloModificate set skips this one until
                                        // Modificata is set again.
                                        cat.Modificata = false;
                                    }
                                }
                            }
                        }
                    }
                }
                else
                {
                    if (categoria != null)
                    {
                        List<DatiAtleta> atleti = this.Gara.GetPosizioni(categoria, this.MostraPunti());
                        string statistiche = this.GetStatisticheClassifica(categoria, false);
                        // In the single-category case one extra row of space is left below the
                        // page title, which the loop over all categories does not add.
                        y += ROW_HEIGHT;
                        this.CreaPDFClassificaCategoria(document, atleti, categoria, statistiche, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false, this.MostraPunti());
                    }
                }

                // Runs only after the last CreatePage of this export and before Save.
                this.PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;

            }
            catch (Exception ec)
            {
                // Unlike the other exporters, errors here reach the caller instead of turning into
                // a false result.
                throw ec;
            }
        }

        /// <summary>
        /// Same page flow as ExpPDFClassifica, but it filters only by soloModificate and Ludico.
        /// Empty categories and those disabled by IsEnableStampaClassifica are still printed.
        /// Ranking happens inside CreaPDFClassificaCategoriaScore, always without the podium
        /// filter.
        /// </summary>
        public bool ExpPDFClassificaScore(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false, bool soloModificate = false)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));

                PdfSharp.Drawing.XGraphics gfx = null;
                PdfSharp.Pdf.PdfPage page = null;

                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                this.CreatePage(document, this.GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;

                if (tutte)
                {
                    int idx = 0;
                    foreach (DatiCategoria cat in this.Gara.Categorie.Values)
                    {
                        idx++;
                        if (!soloModificate || cat.Modificata)
                        {
                            if (MyEngine.Instance.Opzioni.StampaClassificaLudico || !cat.Ludico)
                            {
                                this.CreaPDFClassificaCategoriaScore(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false);

                                if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT && idx < this.Gara.Categorie.Count)
                                {
                                    this.CreatePage(document, this.GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                                    y = START_Y_AREA_PRINT;
                                }

                                cat.Modificata = false;

                            }
                        }
                    }
                }
                else
                {
                    if (categoria != null)
                    {
                        this.CreaPDFClassificaCategoriaScore(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, false);
                    }
                }

                this.PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;

            }
            catch (Exception)
            {
                return false;
            }

        }

        /// <summary>
        /// Prints the categories the caller supplies, in list order, with no filtering and without
        /// touching Modificata. stampaPodio is forwarded to the trail printer, and an empty list
        /// yields one page with only the title.
        /// </summary>
        public bool ExpPDFClassificaTrail(string strPercorsoFilePdf, List<ICategoria> categorie, bool unaCategoriaPerPagina = false, bool stampaPodio = false)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));

                PdfSharp.Drawing.XGraphics gfx = null;
                PdfSharp.Pdf.PdfPage page = null;

                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                this.CreatePage(document, this.GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;

                int idx = 0;
                foreach (ICategoria cat in categorie)
                {
                    idx++;
                    this.CreaPDFClassificaCategoriaTrail(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaPodio);

                    if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT && idx < categorie.Count)
                    {
                        this.CreatePage(document, this.GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                        y = START_Y_AREA_PRINT;
                    }

                }

                this.PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;

            }
            catch (Exception)
            {
                return false;
            }

        }

        /// <summary>
        /// Prints every category, or only categoria when tutte is false, with no filters.
        /// stampaPodio is forwarded, and Modificata is cleared on each category in the full run.
        /// </summary>
        public bool ExpPDFClassificaPursuit(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false, bool stampaPodio = false)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica"));

                PdfSharp.Drawing.XGraphics gfx = null;
                PdfSharp.Pdf.PdfPage page = null;

                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                this.CreatePage(document, this.GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;

                if (tutte)
                {
                    int idx = 0;
                    foreach (DatiCategoria cat in this.Gara.Categorie.Values)
                    {
                        idx++;
                        this.CreaPDFClassificaCategoriaPursuit(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaPodio);

                        if (unaCategoriaPerPagina && y != START_Y_AREA_PRINT && idx < this.Gara.Categorie.Count)
                        {
                            this.CreatePage(document, this.GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                            y = START_Y_AREA_PRINT;
                        }

                        cat.Modificata = false;
                    }
                }
                else
                {
                    if (categoria != null)
                    {
                        this.CreaPDFClassificaCategoriaPursuit(document, categoria, ref y, ref cambioPagina, ref gfx, ref page, dataStampa, stampaPodio);
                    }
                }

                this.PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;

            }
            catch (Exception)
            {
                return false;
            }

        }

        /// <summary>
        /// Club standings per category. Each category printer receives and returns the shared y,
        /// page and graphics, so categories follow each other on the same pages without any forced
        /// page break.
        /// </summary>
        public bool ExpPDFClassificaSocietaGSS(string strPercorsoFilePdf)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica Società"));

                PdfSharp.Drawing.XGraphics gfx = null;
                PdfSharp.Pdf.PdfPage page = null;

                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                this.CreatePage(document, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;

                foreach (DatiCategoria cat in this.Gara.Categorie.Values)
                {
                    this.ExpPDFClassificaSocietaCategoriaGSS(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa);
                }

                this.PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;

            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Same flow as ExpPDFClassificaSocietaGSS but with the group printer per category. The
        /// document title is the same club standings text.
        /// </summary>
        public bool ExpPDFClassificaGruppiGSS(string strPercorsoFilePdf)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica Società"));

                PdfSharp.Drawing.XGraphics gfx = null;
                PdfSharp.Pdf.PdfPage page = null;

                double y = STOP_Y_AREA;
                bool cambioPagina = false;

                this.CreatePage(document, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;

                foreach (DatiCategoria cat in this.Gara.Categorie.Values)
                {
                    this.ExpPDFClassificaGruppiCategoriaGSS(document, cat, ref y, ref cambioPagina, ref gfx, ref page, dataStampa);
                }

                this.PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;

            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Club standings across races. It prints one row per club from
        /// GaraMain.GetClassificaGeneraleSocieta, with one points column per counted race of the
        /// project and the total at the right.
        /// </summary>
        public bool ExpPDFClassificaSocietaMD(string strPercorsoFilePdf)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                int idx = 0;
                // Races keep project order, and the points columns follow that same order in every
                // row.
                List<DatiGaraHeader> garecompleted = new List<DatiGaraHeader>();

                foreach (DatiGaraHeader gara in MyEngine.Instance.Progetto.Gare)
                {
                    // Only races at least GaraChiusa and flagged for this standing count. idx is
                    // their number and sets how many point columns the header draws.
                    if (gara.StatoGara >= TypeStatoGara.GaraChiusa && gara.ClassificaMD == true)
                    {
                        garecompleted.Add(gara);
                        idx++;
                    }
                }

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Classifica Società"));

                PdfSharp.Drawing.XGraphics gfx = null;
                PdfSharp.Pdf.PdfPage page = null;

                double y = STOP_Y_AREA;

                this.CreatePage(document, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;

                //Stampa intestazione
                this.IntestazioneClassificaSocietaMD(gfx, y, idx);
                // The column header takes one row and is redrawn at the top of each new page.
                y += ROW_HEIGHT;

                List<Obterex.Engine.Dati.DatiSocietaMD> societa = this.GaraMain.GetClassificaGeneraleSocieta();
                foreach (Obterex.Engine.Dati.DatiSocietaMD soc in societa)
                {
                    // A club row can take up to 0.70 when its race columns wrap, so 1.2 is
                    // reserved. Example: at y 26.9, 26.9 + 1.2 = 28.1 reaches 28.0, so the club
                    // moves to a new page under a repeated header.
                    if (y + 1.2 >= STOP_Y_AREA)
                    {
                        this.CreatePage(document, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                        y = START_Y_AREA_PRINT;

                        //Stampa intestazione
                        this.IntestazioneClassificaSocietaMD(gfx, y, idx);
                        y += ROW_HEIGHT;
                    }


                    this.DrawTextRight(gfx, this.Font, 1.5, y, soc.Posizione.ToString());

                    // The club name is cut to fit a width of 7.2 starting at x 2.0, in the smaller
                    // font.
                    string descsoc = this.TroncaStringa(gfx, this.FontSmall, soc.ToString(), 7.2);
                    gfx.DrawString(descsoc, this.FontSmall, XBrushes.Black, 2.0, y);

                    double x = 10.8;

                    int gardaP = 0;
                    foreach (DatiGaraHeader gara in garecompleted)
                    {
                        // This is always true here, because garecompleted holds only races with
                        // ClassificaMD set.
                        if (gara.ClassificaMD == true)
                        {
                            // After six race columns the row wraps: x goes back to 10.8 and y
                            // moves down 0.30. Columns sit at 10.8, 12.3, 13.8, 15.3, 16.8 and 18.3.
                            // With seven races the seventh value and the total are drawn 0.30
                            // lower, and the next row starts 0.70 below the original line.
                            if (gardaP >= 6)
                            {
                                x = 10.8;
                                y += 0.30f;
                                gardaP = 0;
                            }

                            // Each race's points are looked up by IdGara and printed with three
                            // decimals, so 12.5 appears as 12.500.
                            this.DrawTextRight(gfx, this.FontSmall, x, y, string.Format("{0:F3}", soc.Punti[gara.IdGara]));
                            x += 1.5;
                            gardaP++;
                        }
                    }

                    // The total uses the current y, so after a wrap it lands on the wrapped line
                    // next to the seventh race value.
                    this.DrawTextRight(gfx, this.Font, 20.5, y, string.Format("{0:F3}", soc.PuntiTotali));

                    y += ROW_HEIGHT;
                }

                this.PrintPagesNo(Gfxs);
                document.Save(strPercorsoFilePdf);
                return true;

            }
            catch
            {
                return false;
            }

        }

        /// <summary>
        /// The only exporter here that checks for a null document from InizializzaPdf, returning
        /// false in that case.
        /// </summary>
        public bool EsportaClassificaScoreTeam(string strPercorsoFilePdf, bool tutte = true, DatiCategoria categoria = null, bool unaCategoriaPerPagina = false)
        {
            try
            {
                DateTime dataStampa = DateTime.Now;

                bool firstPage = false;

                double posY = START_Y_AREA_PRINT;
                string strTitolo = LMP.T("SCORE TEAM");

                PdfDocument document = this.InizializzaPdf(strPercorsoFilePdf, LMP.T("Score Team"));
                if (document == null)
                    return false;

                PdfPage page = null;
                XGraphics gfx = null;

                this.CreatePage(document, strTitolo, dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                posY = START_Y_AREA_PRINT;

                // One row of space is left below the page title, here and after every forced page
                // break.
                posY += ROW_HEIGHT;

                firstPage = false;

                if (tutte)
                {
                    int count = 0;
                    foreach (DatiCategoria cat in this.Gara.Categorie.Values)
                    {
                        this.ClassificaScoreTeamCategoria(document, cat, ref posY, ref firstPage, ref gfx, ref page, dataStampa, strTitolo);

                        // count != Count - 1 is the same last-category test the other exporters
                        // write as idx < Count.
                        if (unaCategoriaPerPagina && (posY != START_Y_AREA_PRINT) && (count != (this.Gara.Categorie.Values.Count - 1)))
                        {
                            this.CreatePage(document, strTitolo, dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                            posY = START_Y_AREA_PRINT;
                            posY += ROW_HEIGHT;
                        }
                        count++;
                    }
                }
                else
                {
                    if (categoria != null)
                    {
                        this.ClassificaScoreTeamCategoria(document, categoria, ref posY, ref firstPage, ref gfx, ref page, dataStampa, strTitolo);
                    }
                }

                this.PrintPagesNo(Gfxs);

                document.Save(strPercorsoFilePdf);
                return true;

            }
            catch (Exception)
            {
                return false;

            }
        }
        #endregion //Stampa PDF

        #region Utilita di stampa comuni ad altre funzioni
        /// <summary>
        /// The podium title takes precedence over the race state.
        /// </summary>
        public string GetTestoClassifica(bool podio = false)
        {
            if (podio)
                return LMP.T("PODIO");

            // Every state up to and including Partenza prints as provisional. Only later states
            // print as definitive.
            if (this.Gara.StatoGara <= TypeStatoGara.Partenza)
                return LMP.T("CLASSIFICA PROVVISORIA");

            return LMP.T("CLASSIFICA DEFINITIVA");
        }

        /// <summary>
        /// Uses the StampaClassificheSingole flag of the first merged group whose Categorie list
        /// contains cat.Nome. With no groups, or when no group lists the name, the category prints.
        /// Matching is by name, so two groups listing the same name are resolved by list order.
        /// </summary>
        public bool IsEnableStampaClassifica(DatiCategoria cat)
        {
            if (this.Gara.Accorpate.Count <= 0)
                return true;

            foreach (DatiCategoriaAccorpata accorpata in this.Gara.Accorpate)
            {
                if (accorpata.Categorie.Contains(cat.Nome))
                    return accorpata.StampaClassificheSingole;
            }
            return true;//Non è stata trovata alcuna strana accorpazione, stampa anche la singola categoria
        }

        /// <summary>
        /// Returns the arrived count shown in the category header. It is empty for podium prints
        /// and once the race is closed.
        /// </summary>
        public string GetStatisticheClassifica(DatiCategoria categoria, bool podio)
        {
            if (podio)
                return ""; //Niente statistiche sul podio

            // From GaraChiusa on, no finish count is printed.
            if (this.Gara.StatoGara >= TypeStatoGara.GaraChiusa)
                return ""; //Ufficializzata

            List<DatiAtleta> atleti = this.Gara.GetAtletiCategoria(categoria);

            return this.GetStatisticheClassifica(atleti);
        }

        /// <summary>
        /// Same rules for a merged group, counting the athletes of all its categories together.
        /// </summary>
        public string GetStatisticheClassifica(DatiCategoriaAccorpata accorpata, bool podio)
        {
            if (podio)
                return ""; //Niente statistiche sul podio

            if (this.Gara.StatoGara >= TypeStatoGara.GaraChiusa)
                return ""; //Ufficializzata

            List<DatiAtleta> atleti = this.Gara.GetAtletiCategoria(accorpata);
            return this.GetStatisticheClassifica(atleti);
        }

        /// <summary>
        /// Counts arrived athletes against athletes taking part. Example: 10 non-vacant athletes
        /// with 6 CLA, 2 RIT, 1 NPA and 1 in an unlisted situation give 8 arrived out of 9.
        /// </summary>
        private string GetStatisticheClassifica(List<DatiAtleta> atleti)
        {
            int atleati_arrivati = 0;
            int atleti_categoria = 0;
            bool aggiungi_sj = false;

            foreach (DatiAtleta atl in atleti)
            {
                // Vacant entries are ignored entirely: they are neither counted nor able to set
                // the sub judice mark.
                if (!atl.Vacante)
                {
                    // The mark is raised for any non-vacant athlete, even one whose situation
                    // falls into neither count.
                    if (atl.SubJudice)
                        aggiungi_sj = true;

                    // Situations not listed in this switch add to neither number.
                    switch (atl.Situazione)
                    {
                        case TypeSituazione.CLA:
                        case TypeSituazione.SQU:
                        case TypeSituazione.FTM:
                        case TypeSituazione.RIT:
                        case TypeSituazione.ERR:
                        case TypeSituazione.MAN:
                            atleati_arrivati++;
                            atleti_categoria++;
                            break;

                        case TypeSituazione.NPA:
                        case TypeSituazione.DIS:
                            //No current point
                            atleti_categoria++;
                            break;
                    }
                }
            }
            // The translated word comes first, then arrived/total, then the optional suffix, for
            // example ARRIVATI 8/9   *SJ.
            return string.Format("{3} {0}/{1}{2}", atleati_arrivati, atleti_categoria, aggiungi_sj ? "   *SJ" : "", LMP.T("ARRIVATI"));

        }

        /// <summary>
        /// Prints one category: its header, the column header, then one row per athlete in the
        /// given order. When a row fills the page it starts a new one and repeats both headers
        /// before the next athlete. y, page, gfx and cambioPagina are shared with the caller
        /// through ref.
        /// </summary>
        private void CreaPDFClassificaCategoria(PdfDocument document, List<DatiAtleta> atleti, ICategoria categoria, string statistiche, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, bool stampaPercorso, bool mostraPunti)
        {
            // Needs 1.2 free for the category header, the column header and a first row. gfx is
            // null when no page exists yet.
            if (y + 1.2 >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                cambioPagina = false;
                y += ROW_HEIGHT;
            }

            // The cancellation texts are empty for categories that are not annulled.
            string testo_annullata = categoria.Annullata ? categoria.TestoAnnullata : "";
            string motivo_annullata = categoria.Annullata ? categoria.MotivoAnnullata : "";

            this.AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", testo_annullata, motivo_annullata, true, statistiche);

            // AggiungiIntestazioneCategoria already moves y by ref. The extra 0.8 is the gap
            // before the column header.
            y += .8;

            this.IntestazioneClassificaNew(gfx, ref y, stampaPercorso);

            y += ROW_HEIGHT;

            foreach (DatiAtleta atleta in atleti)
            {
                // cambioPagina was set by the previous row's page break, so the headers are
                // redrawn at the top of the new page before this athlete.
                if (cambioPagina == true)
                {
                    AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", testo_annullata, motivo_annullata, true, statistiche);
                    y += .8;
                    IntestazioneClassificaNew(gfx, ref y, stampaPercorso);
                    y += ROW_HEIGHT;
                    cambioPagina = false;
                }

                this.StampaAtletaClassifica(gfx, ref y, atleta, stampaPercorso, mostraPunti);

                // The break is checked after each row. Example: a row ending at y 27.7 gives 27.7
                // + 0.4 = 28.1, which reaches 28.0, so a new page starts with y at 3.1 + 0.4 =
                // 3.5.
                if (y + ROW_HEIGHT >= STOP_Y_AREA)
                {
                    cambioPagina = true;
                    CreatePage(document, GetTestoClassifica(), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                    y = START_Y_AREA_PRINT;
                    y += ROW_HEIGHT;
                }
            }

            // A blank row separates this category from the next one.
            y += ROW_HEIGHT;
        }

        /// <summary>
        /// These x positions must match those used in StampaAtletaClassifica. The points header is
        /// drawn even when points are not shown.
        /// </summary>
        private void IntestazioneClassificaNew(XGraphics gfx, ref double y, bool stampaPercorso)
        {
            XFont header = this.FontHeader10B;

            gfx.DrawString(this.LMP.T("Pos."), header, XBrushes.Black, 1.4, y);
            gfx.DrawString(this.LMP.T("Nome"), header, XBrushes.Black, 2.4, y);
            this.StampaDataHeader(gfx, 7.4, y, true, header);
            gfx.DrawString(this.LMP.T("Società"), header, XBrushes.Black, 8.9, y);

            if (stampaPercorso)
            {
                gfx.DrawString(this.LMP.T("Percorso"), header, XBrushes.Black, 12.7, y);
                gfx.DrawString(this.LMP.T("Naz"), header, XBrushes.Black, 14.5, y);
                gfx.DrawString(this.LMP.T("Tempo"), header, XBrushes.Black, 15.4, y);
                gfx.DrawString(this.LMP.T("Punti"), header, XBrushes.Black, 18.1, y);
            }
            else
            {
                gfx.DrawString(this.LMP.T("Naz"), header, XBrushes.Black, 14.5, y);
                gfx.DrawString(this.LMP.T("Tempo"), header, XBrushes.Black, 15.4, y);
                gfx.DrawString(this.LMP.T("Punti"), header, XBrushes.Black, 18.1, y);
            }
        }

        /// <summary>
        /// Draws one standings row and advances y by exactly ROW_HEIGHT, which the callers'
        /// page-break checks rely on.
        /// </summary>
        private void StampaAtletaClassifica(XGraphics gfx, ref double y, DatiAtleta atleta, bool stampaPercorso, bool mostraPunti)
        {
            string posizione = "";
            // A rank shows only for CLA with a non-zero position. Everyone else gets "-". A
            // trailing "*" marks sub judice either way.
            if (atleta.Situazione == TypeSituazione.CLA && atleta.Posizione != 0)
            {
                posizione = string.Format("{0}{1}", atleta.Posizione, atleta.SubJudice ? "*" : "");
            }
            else
            {
                posizione = string.Format("-{0}", atleta.SubJudice ? "*" : "");
            }

            gfx.DrawString(posizione, this.Font, XBrushes.Black, 1.4, y);
            // The name is cut to 4.9, ending at 7.3, just left of the date column at 7.4.
            gfx.DrawString(this.TroncaStringa(gfx, this.Font, atleta.GetNome(), 4.9), this.Font, XBrushes.Black, 2.4, y);
            this.StampaData(gfx, atleta, 7.4, y, true, null);

            // With the course column the club ends at 8.9 + 3.7 = 12.6, before 12.7. Without it
            // the club ends at 8.9 + 5.5 = 14.4, before the nation column at 14.5.
            double width_societa = stampaPercorso ? 3.7 : 5.5;
            gfx.DrawString(this.TroncaStringa(gfx, this.Font, atleta.Societa, width_societa), this.Font, XBrushes.Black, 8.9, y);

            if (stampaPercorso)
            {
                // The course is cut to 1.7, ending at 14.4.
                gfx.DrawString(this.TroncaStringa(gfx, this.Font, atleta.Percorso, 1.7), this.Font, XBrushes.Black, 12.7, y);
            }

            double x_naz = stampaPercorso ? 14.5 : 14.5;
            this.StampaNazione(gfx, atleta, x_naz, y);

            // Classified athletes show their total time. Others with position 0 show their time
            // when it is above zero, otherwise dashes. Others with a position show the status
            // description in the small font.
            if (atleta.Situazione == TypeSituazione.CLA)
            {
                gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), this.Font, XBrushes.Black, 15.6, y);
            }
            else
            {
                if (atleta.Posizione == 0)
                {
                    if (atleta.TempoTotale.TotalSeconds > 0)
                    {
                        gfx.DrawString(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), this.Font, XBrushes.Black, 15.6, y);
                    }
                    else
                    {
                        gfx.DrawString("--:--:--", this.Font, XBrushes.Black, 15.6, y);
                    }
                }
                else
                {
                    gfx.DrawString(Utils.Instance.GetDescrizioneStato(atleta.Situazione), this.FontSmall, XBrushes.Black, 15.6, y);
                }
            }

            if (mostraPunti)
            {
                double x_punti = stampaPercorso ? 18.1 : 18.1;
                // Zero or negative points leave the cell blank.
                string strPunti = (atleta.Punti > 0d) ? atleta.Punti.ToString() : "";
                gfx.DrawString(strPunti, this.Font, XBrushes.Black, x_punti, y);
            }

            y += ROW_HEIGHT;
        }

        /// <summary>
        /// Score standings for one category. The ranking is fetched here instead of being passed
        /// in, and stampaPodio limits the rows to the podium.
        /// </summary>
        private void CreaPDFClassificaCategoriaScore(PdfDocument document, DatiCategoria categoria, ref double y, ref bool cambioPagina, ref XGraphics gfx, ref PdfPage page, DateTime dataStampa, bool stampaPodio)
        {
            bool atleti_score = false;

            if (y + 1.2 >= STOP_Y_AREA || gfx == null)
            {
                CreatePage(document, GetTestoClassifica(stampaPodio), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                y = START_Y_AREA_PRINT;
                cambioPagina = false;
                y += ROW_HEIGHT;
            }

            string testo_annullata = categoria.Annullata ? categoria.TestoAnnullata : "";
            string motivo_annullata = categoria.Annullata ? categoria.MotivoAnnullata : "";

            this.AggiungiIntestazioneCategoria(gfx, ref y, categoria.Nome, "", testo_annullata, motivo_annullata, true, "");

            y += .8;

            IntestazioneClassificaScore(gfx, ref y);

            y += ROW_HEIGHT;

            List<DatiAtleta> atleti = this.Gara.GetPosizioni(categoria, this.MostraPunti());

            // Annulled non-classified and ludic categories are listed alphabetically with position
            // 0. Because the podium filter needs a position above 0, a podium print lists none of
            // their athletes.
            if ((categoria.Annullata && categoria.AnnullataNC) || categoria.Ludico)
            {
                atleti_score = true;
                atleti.Sort(new OrdinaPerNome());
                foreach (DatiAtleta atleta in atleti)
                {
                    atleta.Posizione = 0;
                }
            }

            foreach (DatiAtleta atleta in atleti)
            {
                // With stampaPodio set, only positions from 1 to PosizioniPodio print; with
                // PosizioniPodio 3 that is positions 1, 2 and 3.
                if (stampaPodio == false || (atleta.Posizione <= MyEngine.Instance.Opzioni.PosizioniPodio && atleta.Posizione > 0))
                {
                    if (cambioPagina == true)
                    {
                        // After a page break a shorter continuation line is drawn instead of the
                        // full category header, followed by the column header.
                        gfx.DrawString(this.LMP.T("...Categoria:") + " " + categoria.Nome, this.FontIntestazioneUnicode, XBrushes.Black, 2.0, y);
                        y += .8;

                        IntestazioneClassificaScore(gfx, ref y);
                        y += ROW_HEIGHT;

                        cambioPagina = false;
                    }

                    StampaAtletaClassificaScore(gfx, ref y, atleta, atleti_score);

                    if (y + ROW_HEIGHT >= STOP_Y_AREA)
                    {
                        cambioPagina = true;
                        CreatePage(document, GetTestoClassifica(stampaPodio), dataStampa, out page, out gfx, PdfSharp.PageOrientation.Portrait);
                        y = START_Y_AREA_PRINT;
                        y += ROW_HEIGHT;
                    }
                }
            }

            y += ROW_HEIGHT;
        }

        /// <summary>
        /// Uses column positions that differ from IntestazioneClassificaNew. The points header
        /// appears only when MostraPunti is true.
        /// </summary>
        private void IntestazioneClassificaScore(XGraphics gfx, ref double y)
        {
            XFont header = this.FontHeader10B;

            gfx.DrawString(this.LMP.T("Pos."), header, XBrushes.Black, 1.5, y);
            gfx.DrawString(this.LMP.T("Nome"), header, XBrushes.Black, 2.4, y);
            this.StampaDataHeader(gfx, 8.0, y, true, header);
            gfx.DrawString(this.LMP.T("Società"), header, XBrushes.Black, 9.5, y);

            gfx.DrawString(this.LMP.T("Naz"), header, XBrushes.Black, 13.9, y);

            gfx.DrawString(this.LMP.T("Score"), header, XBrushes.Black, 14.8, y);
            gfx.DrawString(this.LMP.T("Tempo"), header, XBrushes.Black, 15.8, y);

            if (this.MostraPunti() == true)
                gfx.DrawString(this.LMP.T("Punti"), header, XBrushes.Black, 18.2, y);
        }
        #endregion //Utilita di stampa comuni ad altre funzioni
    }
}
