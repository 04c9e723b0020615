/*
 * Renders entry and start lists, start-order sheets, photo and signature sheets, and individual,
 * pursuit, knockout and relay results as A4 PDF files with PdfSharp. The print methods create a
 * document, walk athletes or teams (usually category by category), and open a page when flagged or
 * when the running y passes a bottom limit. Each new page gets CreateCommon, CreateHeader, a
 * column header where the layout has one, and DrawPrintDate. Every page's XGraphics is kept in a
 * list so PrintPagesNo and PrintFileName can stamp all pages before saving. The shared Instance
 * holds the fonts, cached logos and Config, which LoadFromProject and SaveInProject exchange with
 * the project's Oris.xml.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PdfSharp;
using PdfSharp.Pdf;
using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;
using Evnovo.Windows;
using Obterex.Engine.Dati;
using Evnovo.Image;
using Evnovo;
using System.Globalization;
using System.Windows.Forms;
using Obterex.Engine.Enums;
using Obterex.Engine.Compare;
using System.IO;
using System.Drawing.Text;
using Obterex.Engine;
using System.Xml;

namespace Obterex.Prints
{
    /// <summary>
    /// The constructor is private, so callers reach the printer only through the static Instance.
    /// The state kept between calls is the fonts built once in the constructor, the logo XImages
    /// converted lazily from Config, the placeholder photo, and the active IOCPrintConfig. Every
    /// print call reuses these.
    /// </summary>
    public class IOC
    {
        #region Contant

        /// <summary>
        /// Page margins in centimetres, the unit every XGraphics in this class is created with. An
        /// A4 page is 21 × 29.7 cm, so the usable width between LEFT_MARGIN and RIGHT_MARGIN is
        /// 19.4 cm. LEFT_MARGIN is also added to most column x positions. DrawTitleText uses it as
        /// the top offset of the title lines.
        /// </summary>
        private const double LEFT_MARGIN = 0.8;
        private const double TOP_MARGIN = 0.8;
        private const double RIGHT_MARGIN = 0.8;
        private const double BOTTOM_MARGIN = 0.8;

        /// <summary>
        /// Vertical anchors in centimetres. H2_Y is the top of the date/title header band; the rule
        /// drawn by CreateCommon sits at 4 cm, just above it. H3_Y_HEADER is the top of the 1 cm
        /// column-header box. H4_Y is the y at or past which body rows flag a new page. F2_Y is the
        /// footer text line. LEGEND_Y is the top of the 1 cm legend box.
        /// </summary>
        private const double H2_Y = 4.2;
        private const double H3_Y_HEADER = 5.2;
        private const double H3_Y_TEXT = 5.2 + 0.8;
        private const double H4_Y = 26;
        private const double F2_Y = 27;
        private const double LEGEND_Y = 24.8;

        // intestazione categoria griglia
        private const double GRIGLIA_NOC = 0.2;         // NOC
        /// <summary>
        /// Column x offsets for the by-country grid, added to LEFT_MARGIN when drawn. The *2
        /// variants replace the plain ones when a second card column is shown, moving the date and
        /// start-time columns 2 cm right: 13.4 becomes 15.4, and 15.4 becomes 17.4.
        /// </summary>
        private const double GRIGLIA_NAME = 1 + 0.5 + 3.2;         // NAME
        private const double GRIGLIA_CAT = 8.7;  // CAT
        private const double GRIGLIA_BIB = 8.7 + 2.0;  // BIB
        private const double GRIGLIA_CARD = 11.9;   // CARD
        private const double GRIGLIA_CARD2 = 13.4;   // CARD2
        private const double GRIGLIA_DATE = 13.4;   // DATE
        private const double GRIGLIA_DATE2 = 15.4;   // DATE
        private const double GRIGLIA_START = 15.4;    // START
        private const double GRIGLIA_START2 = 17.4;    // START

        /// <summary>
        /// Event columns of the multi-day grid. Column i starts at GRIGLIA_EVENT_START + i × 0.8,
        /// so five columns end exactly at GRIGLIA_EVENT_STOP (16.2 + 5 × 0.8 = 20.2). Other layouts
        /// reuse GRIGLIA_EVENT_START and GRIGLIA_EVENT_X as absolute x positions for the
        /// date-of-birth and time columns.
        /// </summary>
        private const double GRIGLIA_EVENT_START = 16.2;
        private const double GRIGLIA_EVENT_X = 18.2;
        private const double GRIGLIA_EVENT_STOP = 20.2;

        /// <summary>
        /// Height of one body row. Rows start at GRIGLIA_CAT_NAZ2 + ROW_HEIGHT = 6.6 cm, and a
        /// break is flagged once y reaches H4_Y = 26 cm. A page therefore holds about 49
        /// single-line rows: at 6.6, 7.0, up to 25.8.
        /// </summary>
        private const double ROW_HEIGHT = 0.4;

        // categoria griglia categoria
        private const double GRIGLIA_CAT_NAME = 1.0;
        /// <summary>
        /// Column offsets for the by-category grid, used by the class start lists, the start-order
        /// list and the relay start-list bibs. The *2 variants move the country, bib and card
        /// columns 2 cm left. This makes room for the second card column at GRIGLIA_CAT_CARD2 = 6.2
        /// + 5.7 + 2 = 13.9.
        /// </summary>
        private const double GRIGLIA_CAT_NAZ = 8.2;
        private const double GRIGLIA_CAT_BIB = 8.2 + 4.5;
        private const double GRIGLIA_CAT_CARD = 8.2 + 5.7;
        private const double GRIGLIA_CAT_DATE = 15.4;
        private const double GRIGLIA_CAT_START = 17.4;

        /// <summary>
        /// GRIGLIA_CAT_NAZ2 also serves as a vertical value. Most layouts start their first body
        /// row at GRIGLIA_CAT_NAZ2 + ROW_HEIGHT = 6.6 cm, which is 0.4 cm below the bottom of the
        /// column-header box (5.2 + 1 = 6.2).
        /// </summary>
        private const double GRIGLIA_CAT_NAZ2 = 6.2;
        private const double GRIGLIA_CAT_BIB2 = 6.2 + 4.5;
        private const double GRIGLIA_CAT_CARD_2 = 6.2 + 5.7;
        private const double GRIGLIA_CAT_CARD2 = 6.2 + 5.7 + 2;

        // categoria griglia relay
        private const double GRIGLIA_REL_NAME = 0.2;
        /// <summary>
        /// Relay start-list header columns. GRIGLIA_REL_NAME + LEFT_MARGIN (1.0) is the same x
        /// where StampaGrigliaRelay draws member names, using GRIGLIA_CAT_NAME directly. The *2
        /// variants apply when the backup card column is printed.
        /// </summary>
        private const double GRIGLIA_REL_NAZ = 7.2;
        private const double GRIGLIA_REL_NAZ2 = 5.2;
        private const double GRIGLIA_REL_BIB = 7.2 + 5.5;
        private const double GRIGLIA_REL_BIB2 = 5.2 + 5.5;
        private const double GRIGLIA_REL_CARD = 13.9;
        private const double GRIGLIA_REL_CARD_2 = 11.9;
        private const double GRIGLIA_REL_CARD2 = 13.9;
        private const double GRIGLIA_REL_DATE = 15.4;
        private const double GRIGLIA_REL_START = 17.4;

        // categoria result
        private const double CLA_POS = 0.2;
        /// <summary>
        /// Result-list columns. CLA_POS is where the rank label starts, and ranks are drawn
        /// right-aligned ending 0.5 cm further. CLA_DATE and CLA_TIME are combined with
        /// OFFSET_TIME_CLA_R to give right edges for time values, for example 17.4 + 0.8 + 0.7 =
        /// 18.9 cm.
        /// </summary>
        private const double CLA_NAME = 1 + 0.2;
        private const double CLA_NAZ = 8.2;
        private const double CLA_BIB = 8.2 + 5.5;
        private const double CLA_DATE = 15.4;
        private const double CLA_TIME = 17.4;

        /// <summary>
        /// Pursuit result columns. These replace the bib, date and time columns when
        /// CreateResultClassHeader is called with pursuit set.
        /// </summary>
        private const double CLA_PURSUIT_BIB = 8.2 + 3.5;
        private const double CLA_PURSUIT_QUAL = 13.4;
        private const double CLA_PURSUIT_TIME = 15.4;
        private const double CLA_PURSUIT_TOTAL = 17.4;

        /// <summary>
        /// Split-grid geometry. SPLIT_X is the offset of the first cell after LEFT_MARGIN, and
        /// SPLIT_SPACE is the 1.7 cm cell pitch. PrintSplit writes the pitch as the literal 1.7.
        /// PrintStaffettaSplit uses SPLIT_SPACE only for its cell separator bars.
        /// </summary>
        private const double SPLIT_X = 2.5;
        private const double SPLIT_SPACE = 1.7;

        // categoria result relay
        private const double CLA_REL_POS = 0.2;
        /// <summary>
        /// Relay result columns shared by the header (CreateResultRelayHeader) and the rows of
        /// StampaClassificaRelayEx and StampaClassificaRelayFrazioni. CLA_REL_PROG carries the
        /// cumulative time and CLA_REL_TIME the leg time.
        /// </summary>
        private const double CLA_REL_NAME = 1 + 0.2;
        private const double CLA_REL_NAZ = 8.2;
        private const double CLA_REL_BIB = 8.2 + 5.5;
        private const double CLA_REL_PROG = 15.4;
        private const double CLA_REL_TIME = 17.4;

        // categoria result relay simple
        private const double CLA_REL_S_POS = 0.2;
        /// <summary>
        /// Columns of the one-line-per-team relay results. The gaps between them also set
        /// truncation widths: team names get 7.2 − 3.2 − 0.1 = 3.9 cm and clubs get 13.4 − 7.2 −
        /// 0.1 = 6.1 cm. DrawPrintDate reuses CLA_REL_S_NAME (3.2) as the footer rule's distance
        /// from the page bottom.
        /// </summary>
        private const double CLA_REL_S_NAME = 3.2;
        private const double CLA_REL_S_NAZ = 7.2;
        private const double CLA_REL_S_TIME = 13.4;

        /// <summary>
        /// OFFSET_TIME_R and OFFSET_TIME_CLA_R push the right edge of time values past their column
        /// start. OFFSET_TIME_CLA_R (0.7) is also the height of every DrawTextRight and
        /// DrawTitleText box, and the line step inside the extended photo cards.
        /// </summary>
        private const double OFFSET_TIME_R = 0.8;
        private const double OFFSET_TIME_CLA_R = 0.7;

        private const double OFFSET_SPLINT_R = 1;



        #endregion

        #region Foto

        // Dimensioni quadrato foto 4x4cm
        private const double SIDE_FOTO = 4;
        /// <summary>
        /// ROW_HEIGHT_FOTO is the 4.5 cm band a photo row occupies: the 4 cm photo plus caption
        /// room. ROW_HEIGHT_FIRMA is the 4.4 cm height of a signature-sheet box. Several calls also
        /// pass these two values as text widths to GetNomeSocieta.
        /// </summary>
        private const double ROW_HEIGHT_FOTO = 4.5;
        private const double ROW_HEIGHT_FIRMA = 4.4;

        #endregion

        /// <summary>
        /// Name of the print configuration file inside the project's Oris folder. Load reads it and
        /// Save writes it, both resolving the path through GetOrisPath.
        /// </summary>
        private const string ORIS_CONFIG = "Oris.xml";

        /// <summary>
        /// Receives the four embedded font files in the constructor. Only its first family is used
        /// afterwards, by name, for the column, split, legend and photo-caption fonts.
        /// </summary>
        PrivateFontCollection FontCollection;


        /// <summary>
        /// Fonts created once in the constructor. Sizes are given in the centimetre units of the
        /// page graphics, so 0.35 is about 10 pt, 0.28 about 8 pt, 0.24 about 7 pt and 0.42 about
        /// 12 pt. These match the numeric suffixes in several field names.
        /// </summary>
        XFont FontMain;
        XFont FontHeader08;
        XFont FontHeader10;
        XFont FontHeader10Bold;
        XFont FontHeader12;
        XFont FontHCol08;
        XFont FontCol07;
        XFont FontCol08;
        XFont FontCol08B;
        XFont FontPageNo08;
        XFont FontFooter08;
        XFont FontFooter07;
        XFont FontSplit;
        XFont FontSplitMin;
        XFont FontSplitBarrato;
        XFont FontSplitGrassetto;
        XFont FontSplitItalic;
        XFont FontLegendTitle;
        XFont FontLegendText;
        XFont FontLegendTextGrassetto;
        XFont FontTestoFoto;

        /// <summary>
        /// ImgVuota is the placeholder photo, decoded on the first DrawFoto call and reused
        /// afterwards. PhotoDir and PhotoCustomDir are the two folders DrawFoto searches for
        /// athlete photos, the custom one first.
        /// </summary>
        XImage ImgVuota;
        string PhotoDir;
        string PhotoCustomDir;

        /// <summary>
        /// Logo images converted from Config the first time CreateCommon needs them, then reused
        /// for every page and every later document. ResetImages sets them back to null when Config
        /// is replaced, so the next page rebuilds them from the new configuration.
        /// </summary>
        XImage LogoImage = null;
        XImage LogoSport = null;
        XImage LogoSponsor = null;
        XImage LogoObterex = null;

        /// <summary>
        /// When true, LogoObterex is always drawn and the footer text is fixed, whatever Config
        /// says.
        /// </summary>
        private bool LogoObterexObbligatorio = true;


        #region Config

        /// <summary>
        /// Starts from the default configuration returned by IOCPrintConfig.GetConfig.
        /// LoadFromProject later replaces it through the Config setter, so the cached logos and
        /// config cache are reset along with it.
        /// </summary>
        private IOCPrintConfig _Config = IOCPrintConfig.GetConfig(IOCConfigs.Obterex);

        public IOCPrintConfig Config
        {
            get
            {
                return _Config;
            }

            // Replacing the configuration discards the logo XImages built from the old one and
            // clears the new configuration's cache. CreateCommon, DrawPrintDate and
            // FormatDescrizioneGara read Config directly, so it must be non-null before anything
            // is printed.
            set
            {
                this._Config = value;
                ResetImages();
                if (this._Config != null)
                {
                    this._Config.ResetCache();
                }
            }
        }

        #endregion

        #region Ctor

        /// <summary>
        /// Runs once, when the static Instance field is initialised, so MyEngine.Instance must
        /// already be usable at that moment. It supplies the data folder used for photos and the
        /// Extra option codes checked at the end of the constructor.
        /// </summary>
        private IOC()
        {


            // Each embedded font resource is written to a new temporary file and registered from
            // that path, because PrivateFontCollection.AddFontFile loads fonts from files rather
            // than streams. Four temporary files are created per constructor run.
            FontCollection = new PrivateFontCollection();
            List<string> resFont = new List<string>();
            resFont.Add("Obterex.Prints.IOC.Fonts.ARIALN.TTF");
            resFont.Add("Obterex.Prints.IOC.Fonts.ARIALNB.TTF");
            resFont.Add("Obterex.Prints.IOC.Fonts.ARIALNBI.TTF");
            resFont.Add("Obterex.Prints.IOC.Fonts.ARIALNI.TTF");
            foreach (string res in resFont)
            {
                string tempFileName = System.IO.Path.GetTempFileName();
                Evnovo.Utils.Instance.SaveResourceFile(this.GetType().Assembly, res, tempFileName);
                FontCollection.AddFontFile(tempFileName);
            }

            // One set of options is shared by every font: Unicode encoding, so names outside the
            // basic Latin range can be written, and the default embedding mode.
            XPdfFontOptions options = new XPdfFontOptions(PdfFontEncoding.Unicode, PdfFontEmbedding.Default);
            // Only Families[0] is used. The column, split, legend and photo-caption fonts take its
            // name, while the header, page-number and footer fonts below name Arial directly.
            System.Drawing.FontFamily fontFamily = FontCollection.Families[0];

            // Title, header, page-number and footer fonts. FontMain draws the right-aligned title
            // lines, FontHeader12 the centred page title and FontHeader10Bold the white text in
            // the REVISED or TEST REPORT box.
            FontMain = new XFont("Arial", 0.35, XFontStyleEx.Bold, options);
            FontHeader12 = new XFont("Arial", 0.42, XFontStyleEx.Bold, options);
            FontHeader10 = new XFont("Arial", 0.35, XFontStyleEx.Regular, options);
            FontHeader10Bold = new XFont("Arial", 0.35, XFontStyleEx.Bold, options);
            FontHeader08 = new XFont("Arial", 0.28, XFontStyleEx.Regular, options);
            FontHCol08 = new XFont(fontFamily.Name, 0.28, XFontStyleEx.Bold, options);

            FontCol07 = new XFont(fontFamily.Name, 0.24, XFontStyleEx.Regular, options);
            FontCol08 = new XFont(fontFamily.Name, 0.28, XFontStyleEx.Regular, options);
            FontCol08B = new XFont(fontFamily.Name, 0.28, XFontStyleEx.Bold, options);

            FontPageNo08 = new XFont("Arial", 0.28, XFontStyleEx.Regular, options);

            FontFooter08 = new XFont("Arial", 0.28, XFontStyleEx.Regular, options);
            FontFooter07 = new XFont("Arial", 0.24, XFontStyleEx.Regular, options);

            FontSplit = new XFont(fontFamily.Name, 0.24, XFontStyleEx.Regular, options);
            FontSplitMin = new XFont(fontFamily.Name, 0.20, XFontStyleEx.Regular, options);
            FontSplitGrassetto = new XFont(fontFamily.Name, 0.24, XFontStyleEx.Bold, options);
            // FontSplitBarrato is the strikeout variant PrintSplit and PrintStaffettaSplit use for
            // control codes whose punch is not Corretto. FontSplitGrassetto marks correct ones,
            // and FontSplitMin holds split times of six or more characters.
            FontSplitBarrato = new XFont(fontFamily.Name, 0.24, XFontStyleEx.Strikeout, options);
            FontSplitItalic = new XFont(fontFamily.Name, 0.24, XFontStyleEx.Italic, options);

            FontLegendTitle = new XFont(fontFamily.Name, 0.28, XFontStyleEx.Bold, options);
            FontLegendText = new XFont(fontFamily.Name, 0.24, XFontStyleEx.Regular, options);
            FontLegendTextGrassetto = new XFont(fontFamily.Name, 0.24, XFontStyleEx.Bold, options);

            // FontTestoFoto is the larger bold face used for the field values on extended photo
            // cards and signature-sheet boxes. The small labels above those values use FontCol07.
            FontTestoFoto = new XFont(fontFamily.Name, 0.35, XFontStyleEx.Bold, options);

            // Athlete photos are looked up under the data folder's Foto\IOF directory, and in its
            // Custom subfolder before that. The paths are fixed here, so a change of data folder
            // after construction is not seen.
            PhotoDir = Path.Combine(MyEngine.Instance.CartellaDati, @"Foto\IOF");
            PhotoCustomDir = Path.Combine(PhotoDir, "Custom");

            // Either of these two codes in the Extra options clears the mandatory flag. With the
            // flag cleared, Config.PrintLogoObterex decides whether the built-in logo is drawn,
            // and Config.Footer is printed instead of the fixed footer text.
            if (MyEngine.Instance.Opzioni.Extra.Contains(281979) || MyEngine.Instance.Opzioni.Extra.Contains(333555))
                LogoObterexObbligatorio = false;
        }

        #endregion







        #region Test

        /// <summary>
        /// Stampa un test sul file pdf
        /// </summary>
        /// <param name="filepdf">Percorso file pdf</param>
        /// <param name="gara">Dati Gara</param>
        public void StampaTest(string filepdf, DatiGara gara)
        {
            // Builds a single sample page with placeholder title texts and the by-country column
            // header, using the same page pipeline as the real prints. Any exception, for example
            // when the PDF cannot be written, is shown in an error message box instead of reaching
            // the caller.
            try
            {
                DateTime now = DateTime.Now;

                PdfDocument pdf = CreateDocument();
                PdfPage page = pdf.AddPage();
                page.Size = PdfSharp.PageSize.A4;
                // Pages are A4 and drawn in centimetres, like every page in this class. All the
                // constants above depend on that unit.
                XGraphics gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);

                CreateCommon(page, gfx, "City", "Middle");
                CreateHeader(page, gfx, "Entry list by Country", gara, now);
                // Passing true as entrylist and false for every other flag gives the basic header:
                // Country, Name, Card No and Date of Birth, without start time, bib or event
                // columns.
                CreateStartListNationHeader(page, gfx, true, false, false, false, false, false);

                List<XGraphics> pages = new List<XGraphics>() { gfx };

                PrintPagesNo(pages);
                PrintFileName(pages, filepdf);

                DrawPrintDate(page, gfx, now);

                pdf.Save(filepdf);
            }
            catch (Exception ex)
            {
                MsgBoxEx.ShowException(ex.Message, "Errore creazione file.", ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error);
            }
        }

        #endregion

        #region Griglia

        /// <summary>
        /// Prints the start or entry list grouped by club or country: for each club from
        /// GetSocietaIscritte, its athletes in the selected categories, in the configured order.
        /// The club label is drawn on the club's first row, and again with a "..." prefix on the
        /// first row of a page the club continues on. With multidays each row gets an X under every
        /// project race the athlete is entered in, and an event legend closes the document.
        /// </summary>
        public void StampaGriglia(string filepdf, DatiGara gara, bool entryList, bool multidays, List<string> categorie)
        {
            // events holds the ids of the project's races in project order. An id's index picks
            // the event column that receives the athlete's X, so the column headers and this order
            // must correspond.
            List<int> events = null;
            if (multidays)
            {
                events = new List<int>();
                foreach (DatiGaraHeader party in MyEngine.Instance.Progetto.Gare)
                {
                    events.Add(party.IdGara);
                }
            }

            // Start times print with seconds if any athlete in the race has a non-zero seconds
            // component. For example, one athlete starting at 10:02:30 makes every time print as
            // H:MM:SS, while a race of whole-minute starts prints H:MM. Vacant entries are
            // included in this scan.
            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            // pages collects the XGraphics of every page in creation order. The numbering and
            // file-name pass at the end needs every page and the total count.
            List<XGraphics> pages = new List<XGraphics>();

            // newPage starts true so that the first printed row creates the first page. Pages are
            // never created ahead of a row that needs them.
            bool newPage = true;
            XGraphics gfx = null;

            PdfPage page11 = null;

            double y = 0;

            // The category name enters the page title only when exactly one category is selected;
            // with several, an empty name is passed to CreatePageGriglia.
            String catStampaName = (categorie.Count == 1) ? categorie[0] : "";

            // A missing StampaOris is replaced by a default instance stored on the race. The
            // option reads below, in CreatePageGriglia and in CreateHeader therefore never meet
            // null.
            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }
            // The backup card column is suppressed whenever multidays is set. In that case the
            // grid keeps the single-card layout whatever StampaCardBackup says.
            bool card2 = gara.StampaOris.StampaCardBackup && !multidays;
            bool iofid = gara.StampaOris.StampaIofId;

            foreach (DatiSocieta societa in gara.GetSocietaIscritte())
            {
                List<DatiAtleta> atleti = gara.GetAtletiSocieta(societa);

                // Order within a club follows the global option: by time via OrdinaTempiGriglia,
                // by bib, or by name. Any other value keeps the order returned by
                // GetAtletiSocieta.
                switch (MyEngine.Instance.Opzioni.OrdineStampaGrigliaSocieta)
                {
                    case TypeOrdineStampaGriglia.Tempo:
                        gara.OrdinaTempiGriglia(atleti);
                        break;
                    case TypeOrdineStampaGriglia.Pettorale:
                        atleti.Sort(new OrdinaPettorale());
                        break;
                    case TypeOrdineStampaGriglia.Nome:
                        {
                            atleti.Sort(new OrdinaPerNome());
                        }
                        break;
                }

                // first means this club's label has not been drawn yet. flagLongName asks for the
                // label to be repeated, prefixed with "...", because the page broke while the club
                // was being printed.
                bool first = true;
                bool flagLongName = false;
                foreach (DatiAtleta atleta in atleti)
                {
                    if (atleta.Vacante)
                        continue;

                    // Athletes outside the selected categories are skipped. A club whose athletes
                    // are all filtered out, or all vacant, draws nothing and adds no gap row,
                    // since first stays true.
                    if (categorie.Contains(atleta.Categoria))
                    {
                        // The page is created lazily on the first row that needs it. A break
                        // flagged by the last printed row therefore does not by itself leave an
                        // empty trailing page.
                        if (newPage)
                        {
                            newPage = false;
                            CreatePageGriglia(pdf, gara, entryList, multidays, card2, now, catStampaName, out page11, out gfx);

                            pages.Add(gfx);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                            // If the club has already printed rows, this new page continues it, so
                            // the label is drawn again on its first row.
                            if (!first)
                            {
                                flagLongName = true;
                            }
                        }
                        if (first)
                        {
                            // GetNomeSocieta clips the "country - club" label to 4.5 cm
                            // (ROW_HEIGHT_FOTO passed as a width). Starting at x = 1, it then ends
                            // at 5.5 cm, exactly where the name column begins (1 + 0.8 + 3.7).
                            gfx.DrawString(GetNomeSocieta(gfx, atleta, ROW_HEIGHT_FOTO), FontCol08, XBrushes.Black, 1, y, XStringFormats.TopLeft);
                            first = false;
                        }
                        if (flagLongName)
                        {
                            gfx.DrawString(GetNomeSocieta(gfx, atleta, ROW_HEIGHT_FOTO, "..."), FontCol08, XBrushes.Black, 1, y, XStringFormats.TopLeft);
                            flagLongName = false;
                        }

                        gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, 1 + LEFT_MARGIN + 3.7, y, XStringFormats.TopLeft);
                        // The bib is right-aligned to end at 0.8 + 10.7 + 0.5 = 12.0 cm, whether
                        // or not the second card column is shown.
                        if (gara.StampaOris.StampaBibEntryList)
                        {
                            DrawTextRight(gfx, FontCol08, LEFT_MARGIN + GRIGLIA_CAT_BIB2 + 0.5, y, atleta.Pettorale.ToString());
                        }

                        // The class is printed only in entry lists with the option on, clipped to
                        // 2 cm by TroncaStringa and ending in "..." when cut.
                        if (gara.StampaOris.StampaCategoriaEntryList && entryList)
                        {
                            gfx.DrawString(TroncaStringa(gfx, atleta.Categoria, 2), FontCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CAT, y, XStringFormats.TopLeft);
                        }
                        gfx.DrawString(atleta.CalleRo.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CARD, y, XStringFormats.TopLeft);
                        if (card2)
                        {
                            gfx.DrawString(atleta.CalleRo2.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CARD2, y, XStringFormats.TopLeft);
                        }
                        // The birth date shifts to 15.4 + 0.8 cm when the second card takes its
                        // usual place. FormatBirthDate leaves dates in the current year blank.
                        gfx.DrawString(FormatBirthDate(atleta.Data), FontCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_DATE2 : GRIGLIA_DATE), y, XStringFormats.TopLeft);
                        if (!entryList)
                        {
                            // In Assoluto mode the race's base start time is added, turning
                            // offsets into clock times. An offset of 0:12:00 on a base of 10:00:00
                            // prints as 10:12, or 10:12:00 when seconds are shown. Otherwise the
                            // raw offset is printed.
                            if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                            {
                                DrawTextRight(gfx, FontCol08, LEFT_MARGIN + (card2 ? GRIGLIA_START2 : GRIGLIA_START) + OFFSET_TIME_R, y, FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst));
                            }
                            else
                            {
                                DrawTextRight(gfx, FontCol08, LEFT_MARGIN + (card2 ? GRIGLIA_START2 : GRIGLIA_START) + OFFSET_TIME_R, y, FormatStartTime(atleta.TempoPartenza, flagFirst));
                            }
                        }
                        else
                        {
                            // Entry lists have no start time, so the WRE value takes its column
                            // when StampaIofId is set. The header shows "IOF id" in the same
                            // place.
                            if (iofid)
                            {
                                DrawTextRight(gfx, FontCol08, LEFT_MARGIN + (card2 ? GRIGLIA_START2 : GRIGLIA_START) + OFFSET_TIME_R, y, atleta.WRE);
                            }
                        }


                        // Each X is drawn from x = 16.2 + 0.4 + id × 0.8, the same x the header
                        // centres that event's label on. For example, the third race (id 2) gets
                        // its mark at 18.2 cm.
                        if (multidays)
                        {
                            double eventSpace = 0.8;
                            for (int id = 0; id < events.Count; id++)
                            {
                                if (atleta.Iscrizioni.Contains(events[id]))
                                {
                                    gfx.DrawString("X", FontCol08, XBrushes.Black, GRIGLIA_EVENT_START + (eventSpace / 2) + (id * eventSpace), y, XStringFormats.TopLeft);
                                }
                            }
                        }

                        // a capo
                        y += ROW_HEIGHT;
                        // The break is only flagged here; the next printed row creates the page.
                        // The check uses the y after this row, so rows continue down to just under
                        // 26 cm.
                        if (y >= H4_Y)
                        {
                            newPage = true;
                        }
                    }
                }

                // A club that printed at least one row is followed by one blank row, and that gap
                // can itself flag a break.
                if (!first)
                {
                    y += ROW_HEIGHT;
                    if (y >= H4_Y)
                    {
                        newPage = true;
                    }
                }

                // With UnaCategoriaPerPagina every club starts on a fresh page, despite the
                // option's name.
                if (MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
                {
                    newPage = true;
                }
            }

            // In multi-day mode the event legend goes on the last page, at LEGEND_Y. A new page is
            // added first when the last row ended within 1 cm of H4_Y. page11 stays null only when
            // nothing was printed, and then no legend is drawn.
            if (multidays)
            {
                if ((y + 1) > H4_Y)
                {
                    CreatePageGriglia(pdf, gara, entryList, multidays, card2, now, catStampaName, out page11, out gfx);
                    pages.Add(gfx);
                }
                if (page11 != null)
                {
                    CreateLegendMD(page11, gfx);
                }

            }
            // Page numbers and the file name are stamped only now, because "Page i / n" needs the
            // final page count.
            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);

        }

        /// <summary>
        /// Stampa griglia ordinata per categoria
        /// </summary>
        /// <param name="filepdf">Nome file</param>
        /// <param name="gara">Dati gara</param>
        /// <param name="entryList">True Entry, false StartList</param>
        /// <param name="categorie">Categorie da stampare</param>
        public void StampaGrigliaCategorie(string filepdf, DatiGara gara, bool entryList, List<string> categorie)
        {
            // Each selected category starts on a new page, in gara.Categorie order. Each page gets
            // the class column header, and the category name goes into the title when
            // StampaCategoriaTitolo is set.
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }
            // Unlike the by-country grid, the backup card column here follows StampaCardBackup
            // alone. The WRE column is used in entry lists when StampaIofId is set.
            bool card2 = gara.StampaOris.StampaCardBackup;
            bool iofid = gara.StampaOris.StampaIofId;

            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    // Forcing a new page for every selected category means y is always reset to
                    // 6.6 before the category's first row. The trailing gap added after each
                    // category therefore never shows.
                    newPage = true;

                    List<DatiAtleta> atleti = gara.GetAtletiCategoria(cat);
                    // Entry lists follow the global ordering option, with Tempo treated like Nome.
                    // Start lists always use OrdinaTempiGrigliaPettorale, whatever that option
                    // says.
                    if (entryList)
                    {
                        switch (MyEngine.Instance.Opzioni.OrdineStampaGrigliaSocieta)
                        {
                            case TypeOrdineStampaGriglia.Pettorale:
                                atleti.Sort(new OrdinaPettorale());
                                break;
                            case TypeOrdineStampaGriglia.Nome:
                            case TypeOrdineStampaGriglia.Tempo:
                                atleti.Sort(new OrdinaPerNome());
                                break;
                        }
                    }
                    else
                    {
                        atleti.Sort(new OrdinaTempiGrigliaPettorale());
                    }

                    foreach (DatiAtleta atleta in atleti)
                    {

                        if (atleta.Vacante)
                            continue;

                        if (newPage)
                        {
                            newPage = false;

                            PdfPage page1 = pdf.AddPage();
                            page1.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page1, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page1, gfx, gara.Luogo, FormatDescrizioneGara(cat.Nome, gara.DescrizioneGara));
                            CreateHeader(page1, gfx, entryList ? "Entry List" : "Start List", gara, now);
                            // card2 and iofid must match the values used for the rows below,
                            // because the header labels and the row values share the same column
                            // constants.
                            CreateStartListClassHeader(page1, gfx, entryList, card2, iofid);
                            DrawPrintDate(page1, gfx, now);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, 1 + LEFT_MARGIN, y, XStringFormats.TopLeft);
                        // The club label is clipped to 4.4 cm (ROW_HEIGHT_FIRMA passed as a
                        // width). From 9.0 cm it ends at 13.4, before the bib's right edge at
                        // 14.0; with card2 it runs from 7.0 to 11.4, before the bib at 12.0.
                        gfx.DrawString(GetNomeSocieta(gfx, atleta, ROW_HEIGHT_FIRMA), FontCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_NAZ2 : GRIGLIA_CAT_NAZ), y, XStringFormats.TopLeft);
                        DrawTextRight(gfx, FontCol08, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_BIB2 : GRIGLIA_CAT_BIB) + 0.5, y, atleta.Pettorale.ToString());
                        gfx.DrawString(atleta.CalleRo.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_CARD_2 : GRIGLIA_CAT_CARD), y, XStringFormats.TopLeft);
                        if (card2)
                        {
                            gfx.DrawString(atleta.CalleRo2.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CAT_CARD2, y, XStringFormats.TopLeft);
                        }
                        gfx.DrawString(FormatBirthDate(atleta.Data), FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);


                        if (!entryList)
                        {
                            if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                            {
                                // Start times are right-aligned to end at 19 cm, under the "Start
                                // time" label at GRIGLIA_EVENT_X (18.2).
                                DrawTextRight(gfx, FontCol08, 19, y, FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst));
                            }
                            else
                            {
                                DrawTextRight(gfx, FontCol08, 19, y, FormatStartTime(atleta.TempoPartenza, flagFirst));
                            }
                        }
                        else
                        {
                            if (iofid)
                            {
                                DrawTextRight(gfx, FontCol08, 19, y, atleta.WRE);
                            }
                        }

                        // a capo
                        y += ROW_HEIGHT;
                        if (y >= H4_Y)
                        {
                            newPage = true;
                        }
                    }
                    y += ROW_HEIGHT;
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);

        }

        public void StampaGrigliaCategorieFoto(string filepdf, DatiGara gara, bool entryList, List<string> categorie)
        {
            // Prints a photo grid per category: four 4 cm photos per row at 5 cm steps (x = 0.8,
            // 5.8, 10.8, 15.8). Each photo has "bib-name" and the club label under it, and in
            // start lists the start time below that. No column header is drawn.
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }

            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            // j is the column of the next photo (0 to 3). It is reset at each category and each
            // page break, so a partly filled row never continues on a new page.
            int j = 0;
            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;
                    j = 0;

                    List<DatiAtleta> atleti = gara.GetAtletiCategoria(cat);
                    if (entryList)
                    {
                        switch (MyEngine.Instance.Opzioni.OrdineStampaGrigliaSocieta)
                        {
                            case TypeOrdineStampaGriglia.Pettorale:
                                atleti.Sort(new OrdinaPettorale());
                                break;
                            case TypeOrdineStampaGriglia.Nome:
                            case TypeOrdineStampaGriglia.Tempo:
                                atleti.Sort(new OrdinaPerNome());
                                break;
                        }
                    }
                    else
                    {
                        atleti.Sort(new OrdinaTempiGrigliaPettorale());
                    }

                    foreach (DatiAtleta atleta in atleti)
                    {

                        if (atleta.Vacante)
                            continue;

                        if (newPage)
                        {
                            newPage = false;

                            PdfPage page1 = pdf.AddPage();
                            page1.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page1, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page1, gfx, gara.Luogo, FormatDescrizioneGara(cat.Nome, gara.DescrizioneGara));
                            CreateHeader(page1, gfx, entryList ? "Entry List" : "Start List", gara, now);
                            DrawPrintDate(page1, gfx, now);

                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        // Column j puts the photo's left edge at 0.8 + 5j cm. The 4 cm photo
                        // leaves 1 cm between neighbours.
                        double x = (LEFT_MARGIN + (j * 5));
                        DrawFoto(gfx, atleta.WRE, x, y);

                        // The caption sits 4.1 cm below the row top (4.5 − 0.4), just under the
                        // photo. The club label follows at 4.5 cm, clipped to 4 cm.
                        gfx.DrawString(string.Format("{0}-{1}", atleta.Pettorale.ToString(), atleta.NomeCompletoOris), FontCol08, XBrushes.Black, x, ROW_HEIGHT_FOTO + y - ROW_HEIGHT, XStringFormats.TopLeft);
                        gfx.DrawString(GetNomeSocieta(gfx, atleta, 4), FontCol08, XBrushes.Black, x, ROW_HEIGHT_FOTO + y, XStringFormats.TopLeft);

                        // The absolute start time is placed OFFSET_TIME_R (0.8) below the club
                        // line, while the relative one uses ROW_HEIGHT (0.4). The two modes
                        // therefore put the time at different heights.
                        if (!entryList)
                        {
                            if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                            {
                                gfx.DrawString(FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst), FontCol08, XBrushes.Black, x, ROW_HEIGHT_FOTO + y + OFFSET_TIME_R, XStringFormats.TopLeft);
                            }
                            else
                            {
                                gfx.DrawString(FormatStartTime(atleta.TempoPartenza, flagFirst), FontCol08, XBrushes.Black, x, ROW_HEIGHT_FOTO + y + ROW_HEIGHT, XStringFormats.TopLeft);
                            }
                        }
                        // After the fourth photo the row advances by 5.7 cm: the 4.5 cm band plus
                        // 1.2 cm for the text lines.
                        j++;
                        if (j > 3)
                        {
                            j = 0;
                            y += ROW_HEIGHT_FOTO + 1.2;
                        }

                        // a capo
                        if ((y + ROW_HEIGHT_FOTO + 1.2) >= H4_Y)
                        {
                            // A row that would end past H4_Y goes to a new page. Rows start at
                            // 6.6, 12.3 and 18.0 cm; once y reaches 23.7, 23.7 + 5.7 ≥ 26. A page
                            // therefore holds three rows, or twelve athletes.
                            j = 0;
                            newPage = true;
                        }
                    }
                    y += ROW_HEIGHT;
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);

        }

        /// <summary>
        /// Prints photo cards two per row. Each card is a 4 cm photo with a text block 4.7 cm to
        /// its right listing bib, start time, class, name, club, cards, GPS and a line of empty
        /// bracket boxes. Unlike StampaGrigliaCategorieFoto, athletes of all selected categories
        /// are merged and sorted as one list, optionally limited to one leg number.
        /// </summary>
        public void StampaGrigliaCategorieFotoEstesa(string filepdf, DatiGara gara, bool entryList, int frazione, List<string> categorie)
        {
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }

            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            int j = 0;
            double y = 0;

            // A single list across categories means one sort and one continuous flow of cards.
            // Categories do not each start a new page here.
            List<DatiAtleta> atleti = new List<DatiAtleta>();
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;
                    // A frazione of 0 or below keeps every athlete of the category. A positive
                    // value keeps only athletes whose Frazione equals it, for example only the
                    // second-leg runners of a relay.
                    if (frazione <= 0)
                    {
                        atleti.AddRange(gara.GetAtletiCategoria(cat));
                    }
                    else
                    {
                        foreach (DatiAtleta atleta in gara.GetAtletiCategoria(cat))
                        {
                            if (atleta.Frazione == frazione)
                            {
                                atleti.Add(atleta);
                            }
                        }
                    }
                }
            }

            // The same ordering rules as the per-category grids, applied to the merged list: bib
            // or name for entry lists, OrdinaTempiGrigliaPettorale for start lists.
            if (entryList)
            {
                switch (MyEngine.Instance.Opzioni.OrdineStampaGrigliaSocieta)
                {
                    case TypeOrdineStampaGriglia.Pettorale:
                        atleti.Sort(new OrdinaPettorale());
                        break;
                    case TypeOrdineStampaGriglia.Nome:
                    case TypeOrdineStampaGriglia.Tempo:
                        atleti.Sort(new OrdinaPerNome());
                        break;
                }
            }
            else
            {
                atleti.Sort(new OrdinaTempiGrigliaPettorale());
            }

            foreach (DatiAtleta atleta in atleti)
            {
                if (atleta.Vacante)
                    continue;

                if (newPage)
                {
                    newPage = false;

                    PdfPage page1 = pdf.AddPage();
                    page1.Size = PdfSharp.PageSize.A4;
                    gfx = XGraphics.FromPdfPage(page1, XGraphicsUnit.Centimeter);

                    pages.Add(gfx);

                    String catStampaName = "";
                    if (categorie.Count == 1)
                    {
                        catStampaName = categorie[0];
                    }

                    CreateCommon(page1, gfx, gara.Luogo, FormatDescrizioneGara(catStampaName, gara.DescrizioneGara));
                    CreateHeader(page1, gfx, entryList ? "Entry List" : "Start List", gara, now);
                    DrawPrintDate(page1, gfx, now);

                    // Cards start at a fixed 6.0 cm because this layout has no column-header box
                    // to clear.
                    y = 6.0;
                }

                double x = (LEFT_MARGIN + (j * 5));
                DrawFoto(gfx, atleta.WRE, x, y);

                // The text block starts GRIGLIA_NAME (4.7 cm) to the right of the photo's left
                // edge, clear of the 4 cm photo.
                x += GRIGLIA_NAME;

                double myY = y;

                // BIB
                double yOffset = OFFSET_TIME_CLA_R;
                // Each field is a small label in FontCol07 with its value 0.2 cm below in the
                // larger FontTestoFoto. Fields stack at OFFSET_TIME_CLA_R (0.7 cm) steps, with
                // bib, time and class side by side on the first line at +0, +1 and +3 cm.
                double yOffsetFont = (0.2);

                gfx.DrawString("Bib:", FontCol07, XBrushes.Black, x, y, XStringFormats.TopLeft);
                gfx.DrawString(atleta.Pettorale.ToString(), FontTestoFoto, XBrushes.Black, x, y + yOffsetFont, XStringFormats.TopLeft);

                // START TIME
                if (!entryList)
                {
                    gfx.DrawString("Time:", FontCol07, XBrushes.Black, x + 1, y, XStringFormats.TopLeft);

                    if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                    {
                        gfx.DrawString(FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst), FontTestoFoto, XBrushes.Black, x + 1, y + yOffsetFont, XStringFormats.TopLeft);
                    }
                    else
                    {
                        gfx.DrawString(FormatStartTime(atleta.TempoPartenza, flagFirst), FontTestoFoto, XBrushes.Black, x + 1, y + yOffsetFont, XStringFormats.TopLeft);
                    }
                }





                // The class is printed on each card only when several categories are mixed; a
                // single category's name is passed to the page title instead.
                if (categorie.Count != 1)
                {
                    gfx.DrawString("Class:", FontCol07, XBrushes.Black, x + 3, y, XStringFormats.TopLeft);
                    gfx.DrawString(atleta.Categoria, FontTestoFoto, XBrushes.Black, x + 3, y + yOffsetFont, XStringFormats.TopLeft);
                }

                y += yOffset;

                // NAME
                gfx.DrawString("Name:", FontCol07, XBrushes.Black, x, y, XStringFormats.TopLeft);
                gfx.DrawString(atleta.NomeCompletoOris, FontTestoFoto, XBrushes.Black, x, y + yOffsetFont, XStringFormats.TopLeft);

                y += yOffset;

                // TEAM
                gfx.DrawString("Team:", FontCol07, XBrushes.Black, x, y, XStringFormats.TopLeft);
                // The club label limit is 9 cm, measured in FontCol08 by GetNomeSocieta, while the
                // text is drawn in FontTestoFoto.
                gfx.DrawString(GetNomeSocieta(gfx, atleta, 9), FontTestoFoto, XBrushes.Black, x, y + yOffsetFont, XStringFormats.TopLeft);

                y += yOffset;

                // Chip
                gfx.DrawString("Card:", FontCol07, XBrushes.Black, x, y, XStringFormats.TopLeft);
                // The backup card number is shown next to the main one only when it is positive.
                if (atleta.CalleRo2 > 0)
                {
                    gfx.DrawString(string.Format("{0}  {1}", atleta.CalleRo, atleta.CalleRo2), FontTestoFoto, XBrushes.Black, x, y + yOffsetFont, XStringFormats.TopLeft);
                }
                else
                {
                    gfx.DrawString(string.Format("{0}", atleta.CalleRo), FontTestoFoto, XBrushes.Black, x, y + yOffsetFont, XStringFormats.TopLeft);
                }


                // GPS
                gfx.DrawString("GPS:", FontCol07, XBrushes.Black, x + 3, y, XStringFormats.TopLeft);
                gfx.DrawString(string.Format("{0}", atleta.GPS), FontTestoFoto, XBrushes.Black, x + 3, y + yOffsetFont, XStringFormats.TopLeft);

                y += yOffset;

                // A fixed line of empty bracket boxes closes the card's text block, 2.8 cm below
                // its top (four 0.7 cm steps).
                gfx.DrawString("PA [  ]  NP [  ]  NOTE [  ]", FontTestoFoto, XBrushes.Black, x, y, XStringFormats.TopLeft);

                // y returns to the card's top so the second card of the row lines up. j advances
                // by 2, so cards sit at j = 0 and 2, which puts their photos at x = 0.8 and 10.8
                // cm.
                y = myY;
                j += 2;
                // After two cards the row advances 4.9 cm (4.5 + 0.4).
                if (j > 3)
                {
                    j = 0;
                    y += ROW_HEIGHT_FOTO + ROW_HEIGHT;
                }

                // a capo
                if ((y + ROW_HEIGHT_FOTO + ROW_HEIGHT) >= H4_Y)
                {
                    // Rows start at 6.0, 10.9, 15.8 and 20.7 cm. Once y reaches 25.6, 25.6 + 4.9 ≥
                    // 26 forces a new page, so a page holds four rows, or eight cards.
                    j = 0;
                    newPage = true;
                }
            }

            y += ROW_HEIGHT;

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);

        }

        /// <summary>
        /// Stampa la griglia dei partenti in modo particolare per Universiadi
        /// </summary>
        /// <param name="filepdf"></param>
        /// <param name="gara"></param>
        /// <param name="categorie"></param>
        public void StampaGrigliaCategorieUniversiadi(string filepdf, DatiGara gara, List<string> categorie)
        {
            // Always a start list, sorted by OrdinaTempiGrigliaPettorale. It differs from
            // StampaGrigliaCategorie by printing the nation code and the Telefono value in
            // separate columns instead of the combined club label.
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;
            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }
            // Only the backup card option matters here. Bib and category options of StampaOris are
            // not read by this layout.
            bool card2 = gara.StampaOris.StampaCardBackup;

            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;

                    List<DatiAtleta> atleti = gara.GetAtletiCategoria(cat);
                    atleti.Sort(new OrdinaTempiGrigliaPettorale());

                    foreach (DatiAtleta atleta in atleti)
                    {
                        if (atleta.Vacante)
                            continue;

                        if (newPage)
                        {
                            newPage = false;

                            PdfPage page1 = pdf.AddPage();
                            page1.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page1, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page1, gfx, gara.Luogo, FormatDescrizioneGara(cat.Nome, gara.DescrizioneGara));
                            CreateHeader(page1, gfx, "Start List", gara, now);
                            CreateStartListClassHeaderUniversiadi(page1, gfx, false, card2);
                            DrawPrintDate(page1, gfx, now);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, LEFT_MARGIN + 1, y, XStringFormats.TopLeft);
                        // The nation code goes under the "Ctry" label. The following column starts
                        // 1.2 cm to its right, so longer values run into it.
                        gfx.DrawString(atleta.NazioneSocieta, FontCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_NAZ2 : GRIGLIA_CAT_NAZ), y, XStringFormats.TopLeft);
                        int maxSocieta = 4;
                        // The Telefono field fills the column headed "University", clipped to 4 cm
                        // by TroncaStringa and ending in "..." when cut.
                        gfx.DrawString(TroncaStringa(gfx, atleta.Telefono, maxSocieta), FontCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_NAZ2 : GRIGLIA_CAT_NAZ) + 1.2, y, XStringFormats.TopLeft);
                        // Bib and card positions carry one more LEFT_MARGIN (0.8) than in the
                        // plain class grid. This matches the OFFSET_TIME_R (0.8) shift of their
                        // labels in CreateStartListClassHeaderUniversiadi.
                        DrawTextRight(gfx, FontCol08, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_BIB2 : GRIGLIA_CAT_BIB) + 0.5 + LEFT_MARGIN, y, atleta.Pettorale.ToString());
                        gfx.DrawString(atleta.CalleRo.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_CARD_2 : GRIGLIA_CAT_CARD) + LEFT_MARGIN, y, XStringFormats.TopLeft);
                        if (card2)
                        {
                            gfx.DrawString(atleta.CalleRo2.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CAT_CARD2, y, XStringFormats.TopLeft);
                        }
                        gfx.DrawString(FormatBirthDate(atleta.Data), FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);

                        // The start-time rule is the same as in the other start lists: base start
                        // time added in Assoluto mode, right edge at 19 cm.
                        if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                        {
                            DrawTextRight(gfx, FontCol08, 19, y, FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst));
                        }
                        else
                        {
                            DrawTextRight(gfx, FontCol08, 19, y, FormatStartTime(atleta.TempoPartenza, flagFirst));
                        }

                        // a capo
                        y += ROW_HEIGHT;
                        if (y >= H4_Y)
                        {
                            newPage = true;
                        }
                    }
                    y += ROW_HEIGHT;
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);

        }

        /// <summary>
        /// Stampa della griglia facoltativamente con la lista dei fogli firma
        /// </summary>
        /// <param name="filepdf">Percorso del file pdf</param>
        /// <param name="gara">Gara da stampare</param>
        /// <param name="categorie">Categorie da stampare</param>
        public void StampaGrigliaCategorieFoglioFirma(string filepdf, DatiGara gara, bool entryList, int frazione, bool perNazione, List<string> categorie)
        {
            // ROW_SMALL is the vertical gap between two rows of signature boxes. Each row advances
            // by ROW_HEIGHT_FIRMA + ROW_SMALL = 4.6 cm.
            double ROW_SMALL = 0.2;
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }

            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            int j = 0;
            double y = 0;

            // Athletes of all selected categories go into one list, optionally limited to one leg,
            // and are sorted once. With one category selected, its name is used in the page title.
            List<DatiAtleta> atleti = new List<DatiAtleta>();

            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;
                    if (frazione <= 0)
                    {
                        atleti.AddRange(gara.GetAtletiCategoria(cat));
                    }
                    else
                    {
                        foreach (DatiAtleta atleta in gara.GetAtletiCategoria(cat))
                        {
                            if (atleta.Frazione == frazione)
                            {
                                atleti.Add(atleta);
                            }
                        }
                    }

                }
            }

            // Entry lists follow the global bib or name option and ignore perNazione for sorting.
            // The nation page breaks in the loop below still apply to them.
            if (entryList)
            {
                switch (MyEngine.Instance.Opzioni.OrdineStampaGrigliaSocieta)
                {
                    case TypeOrdineStampaGriglia.Pettorale:
                        atleti.Sort(new OrdinaPettorale());
                        break;
                    case TypeOrdineStampaGriglia.Nome:
                    case TypeOrdineStampaGriglia.Tempo:
                        atleti.Sort(new OrdinaPerNome());
                        break;
                }
            }
            else
            {
                // With perNazione, start lists use the OrdinaNazioneSocGrigliaPettorale comparer.
                // The loop starts a new page every time NazioneSocieta differs from that of the
                // previous printed athlete.
                if (perNazione)
                    atleti.Sort(new OrdinaNazioneSocGrigliaPettorale());
                else
                    atleti.Sort(new OrdinaTempiGrigliaPettorale());
            }

            // A black 0.05 cm pen outlines every signature box.
            XPen rectPen = new XPen(XColors.Black, 0.05);

            // Nation of the previously printed athlete. It is null until the first athlete, so the
            // first one never triggers a nation break. Vacant entries do not update it.
            String currNation = null;

            foreach (DatiAtleta atleta in atleti)
            {

                if (atleta.Vacante)
                    continue;

                // A nation change resets the column to the left and forces a new page. With
                // perNazione set, no page therefore holds two nations, whatever the remaining
                // space.
                if (perNazione && currNation != null && currNation != atleta.NazioneSocieta)
                {
                    //riparte dalla colonna sinistra
                    j = 0;
                    newPage = true;
                }



                if (newPage)
                {
                    newPage = false;

                    PdfPage page1 = pdf.AddPage();
                    page1.Size = PdfSharp.PageSize.A4;
                    gfx = XGraphics.FromPdfPage(page1, XGraphicsUnit.Centimeter);

                    pages.Add(gfx);

                    String catStampaName = "";
                    if (categorie.Count == 1)
                    {
                        catStampaName = categorie[0];
                    }

                    CreateCommon(page1, gfx, gara.Luogo, FormatDescrizioneGara(catStampaName, gara.DescrizioneGara));
                    CreateHeader(page1, gfx, entryList ? "Entry List" : "Start List", gara, now);
                    DrawPrintDate(page1, gfx, now);

                    // The declaration starts 0.8 cm above H3_Y_TEXT, at 5.2 cm, in four 0.4 cm
                    // lines (5.2 to 6.4). Two more steps leave the first box row at 7.2 cm.
                    y = H3_Y_TEXT;
                    y -= ROW_HEIGHT;
                    y -= ROW_HEIGHT;

                    // The declaration is split into four lines by hand because
                    // XGraphics.DrawString does not wrap. New wording has to be re-split so each
                    // line fits the 19.4 cm width in FontCol07.
                    gfx.DrawString("We hereby declare to abstain from all forms of doping. By doping is meant, among other things, the use of substances from prohibited groups of active agents and the use of prohibited " +
                    "methods according to the current", FontCol07, XBrushes.Black, LEFT_MARGIN, y, XStringFormats.TopLeft);

                    y += ROW_HEIGHT;

                    gfx.DrawString("doping lists issued by the World Anti-Doping Agency(see, in addition, clause 1 and 12 of the Anti - Doping Statutes). The athlete declares that he consents to controls carried out by the competent doping control",
                      FontCol07, XBrushes.Black, LEFT_MARGIN, y, XStringFormats.TopLeft);

                    y += ROW_HEIGHT;

                    gfx.DrawString("authorities at competitions and out of competition. An athlete who deliberately refuses to comply with or withdraws from a doping control or frustrates the purpose thereof will be punished as he would in the event of a",
                   FontCol07, XBrushes.Black, LEFT_MARGIN, y, XStringFormats.TopLeft);

                    y += ROW_HEIGHT;

                    gfx.DrawString("positive test result. Attempts at such frustration may be punished even if a negative result is returned",
                       FontCol07, XBrushes.Black, LEFT_MARGIN, y, XStringFormats.TopLeft);

                    y += ROW_HEIGHT;

                    y += ROW_HEIGHT;

                }

                // Boxes sit at j = 0 or 2, so x = 0.8 or 10.8 cm, and the text is nudged 0.2 cm
                // right of that.
                double x = (LEFT_MARGIN + (j * 5));

                x += 0.2;
                double initialY = y;
                double spaceCol = 0.55;
                double spaceOffset = 0.2;

                // The box is drawn from 0.2 cm above and left of the text origin, 9 cm wide and
                // 4.4 cm tall. On the first row it spans 7.0 to 11.4 cm.
                gfx.DrawRectangle(rectPen, null, x - 0.2, y - 0.2, 9, ROW_HEIGHT_FIRMA);

                gfx.DrawString("Bib:", FontCol07, XBrushes.Black, x, y, XStringFormats.TopLeft);
                gfx.DrawString(atleta.Pettorale.ToString(), FontTestoFoto, XBrushes.Black, x, y + spaceOffset, XStringFormats.TopLeft);


                // START TIME
                if (!entryList)
                {
                    gfx.DrawString("Time:", FontCol07, XBrushes.Black, x + 1, y, XStringFormats.TopLeft);

                    if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                    {
                        gfx.DrawString(FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst), FontTestoFoto, XBrushes.Black, x + 1, y + spaceOffset, XStringFormats.TopLeft);
                    }
                    else
                    {
                        gfx.DrawString(FormatStartTime(atleta.TempoPartenza, flagFirst), FontTestoFoto, XBrushes.Black, x + 1, y + spaceOffset, XStringFormats.TopLeft);
                    }
                }

                double splitX = SPLIT_X;

                gfx.DrawString("Card:", FontCol07, XBrushes.Black, x + splitX, y, XStringFormats.TopLeft);
                if (atleta.CalleRo2 > 0)
                {
                    gfx.DrawString(string.Format("{0}  {1}", atleta.CalleRo, atleta.CalleRo2), FontTestoFoto, XBrushes.Black, x + splitX, y + spaceOffset, XStringFormats.TopLeft);
                }
                else
                {
                    gfx.DrawString(string.Format("{0}", atleta.CalleRo), FontTestoFoto, XBrushes.Black, x + splitX, y + spaceOffset, XStringFormats.TopLeft);
                }



                // The class appears only when several categories are mixed, at 5.5 cm into the
                // box, on the first line with bib, time and card.
                if (categorie.Count != 1)
                {
                    gfx.DrawString("Class:", FontCol07, XBrushes.Black, x + 5.5, y, XStringFormats.TopLeft);
                    gfx.DrawString(atleta.Categoria, FontTestoFoto, XBrushes.Black, x + 5.5, y + spaceOffset, XStringFormats.TopLeft);
                }

                // Name and Team follow at 0.55 cm steps, with values 0.2 cm below their labels. y
                // is then restored to the box top so the second box in the row starts at the same
                // height.
                initialY = y;
                y += spaceCol;

                // NAME
                gfx.DrawString("Name:", FontCol07, XBrushes.Black, x, y, XStringFormats.TopLeft);
                gfx.DrawString(atleta.NomeCompletoOris, FontTestoFoto, XBrushes.Black, x, y + spaceOffset, XStringFormats.TopLeft);

                y += spaceCol;

                // TEAM
                gfx.DrawString("Team:", FontCol07, XBrushes.Black, x, y, XStringFormats.TopLeft);
                gfx.DrawString(GetNomeSocieta(gfx, atleta, 10), FontTestoFoto, XBrushes.Black, x, y + spaceOffset, XStringFormats.TopLeft);

                y += spaceCol;

                y = initialY;

                // Two boxes per row; after the second one y moves down by 4.4 + 0.2 = 4.6 cm.
                j += 2;
                if (j > 3)
                {
                    j = 0;
                    y += ROW_HEIGHT_FIRMA + ROW_SMALL;
                }


                // a capo
                if ((y + ROW_HEIGHT_FIRMA + ROW_SMALL) >= H4_Y)
                {
                    // Rows start at 7.2, 11.8, 16.4 and 21.0 cm. Once y reaches 25.6, 25.6 + 4.6 ≥
                    // 26 breaks the page, so a page holds eight boxes.
                    j = 0;
                    newPage = true;
                }

                // Recorded after drawing, so that the check at the top of the loop compares the
                // next athlete with this one.
                currNation = atleta.NazioneSocieta;
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }


        #endregion

        #region Ordine Griglia

        /// <summary>
        /// Stampa l'ordine di griglia per ogni categoria
        /// </summary>
        /// <param name="filepdf">Nome file</param>
        /// <param name="gara">Dati gara</param>
        /// <param name="categorie">Categorie da stampare</param>
        public void StampaOrdineGrigliaCategorie(string filepdf, DatiGara gara, List<string> categorie, StartListOrder ordine, bool ordineInverso, bool all)
        {
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            double y = 0;
            // Each selected category normally gets its own pages. The all flag turns this into a
            // single pass over the whole race.
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                // With all set, the first category in gara.Categorie triggers one pass over every
                // athlete of the race, and the break at the end stops the loop. That category's
                // name is the one shown in the page title. A race without categories prints
                // nothing.
                if (categorie.Contains(cat.Nome) || all)
                {
                    newPage = true;

                    List<DatiAtleta> atleti;
                    if (all)
                    {
                        atleti = new List<DatiAtleta>();
                        atleti.AddRange(gara.Atleti.Values);
                    }
                    else
                    {
                        atleti = gara.GetAtletiCategoria(cat);
                    }

                    // Sorting follows the requested StartListOrder. Any other value keeps the list
                    // in the order it came from GetAtletiCategoria or gara.Atleti.
                    switch (ordine)
                    {
                        case StartListOrder.Pettorale:
                            atleti.Sort(new OrdinaPettorale());
                            break;
                        case StartListOrder.Ordine:
                            atleti.Sort(new OrdinaOrdineGriglia());
                            break;
                        case StartListOrder.TempoPartenza:
                            atleti.Sort(new OrdinaTempiGriglia());
                            break;
                        case StartListOrder.TempoQualificazione:
                            atleti.Sort(new OrdinaTempiQualificazione());
                            break;
                    }

                    // Reversal copies the sorted list from its end into a new list, so bibs 1, 2,
                    // 3 become 3, 2, 1. Vacant entries are reversed with the rest and skipped
                    // later.
                    if (ordineInverso)
                    {
                        List<DatiAtleta> invert = new List<DatiAtleta>();
                        for (int i = atleti.Count - 1; i >= 0; i--)
                        {
                            invert.Add(atleti[i]);
                        }
                        atleti = invert;
                    }

                    // i2 counts only printed, non-vacant athletes. It restarts at each category,
                    // so the number before each name is the athlete's place in this printed order.
                    int i2 = 0;
                    foreach (DatiAtleta atleta in atleti)
                    {
                        if (atleta.Vacante)
                            continue;

                        i2++;

                        if (newPage)
                        {
                            newPage = false;

                            PdfPage page1 = pdf.AddPage();
                            page1.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page1, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page1, gfx, gara.Luogo, FormatDescrizioneGara(cat.Nome, gara.DescrizioneGara));
                            CreateHeader(page1, gfx, "Start List Order", gara, now);
                            // The plain class header is used, with no backup card and no WRE
                            // column, matching the single-card rows drawn below.
                            CreateStartListClassHeader(page1, gfx, false, false, false);
                            DrawPrintDate(page1, gfx, now);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        // The order number and name share the name column as "n- name", and the
                        // club label is clipped to 4.4 cm.
                        gfx.DrawString(string.Format("{0}- {1}", i2.ToString(), atleta.NomeCompletoOris), FontCol08, XBrushes.Black, LEFT_MARGIN + 1, y, XStringFormats.TopLeft);
                        gfx.DrawString(GetNomeSocieta(gfx, atleta, ROW_HEIGHT_FIRMA), FontCol08, XBrushes.Black, GRIGLIA_CAT_NAZ + LEFT_MARGIN, y, XStringFormats.TopLeft);
                        DrawTextRight(gfx, FontCol08, LEFT_MARGIN + GRIGLIA_CAT_BIB + 0.5, y, atleta.Pettorale.ToString());
                        gfx.DrawString(atleta.CalleRo.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CAT_CARD, y, XStringFormats.TopLeft);
                        gfx.DrawString(FormatBirthDate(atleta.Data), FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);


                        if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                        {
                            DrawTextRight(gfx, FontCol08, 19, y, FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst));
                        }
                        else
                        {
                            DrawTextRight(gfx, FontCol08, 19, y, FormatStartTime(atleta.TempoPartenza, flagFirst));
                        }


                        // a capo
                        y += ROW_HEIGHT;
                        if (y >= H4_Y)
                        {
                            newPage = true;
                        }
                    }
                    y += ROW_HEIGHT;

                    if (all)
                    {
                        break;
                    }
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);

        }

        /// <summary>
        /// Prints start order as cells laid across the page, atletiPerRiga per row. Each cell holds
        /// "n- NAME" in capitals, the club (or the nation with five or more per row), and
        /// optionally the start time and course. sinistra fills each row from the right, and with
        /// five or more per row the text is rotated 25° and drawn in FontCol07.
        /// </summary>
        public void StampaOrdineGrigliaCategorieF1(string filepdf, DatiGara gara, List<string> categorie, StartListOrder ordine, int atletiPerRiga, bool ordineInverso, bool sinistra, bool all, bool time, bool course)
        {
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            // Set at the first StaffettaLancio athlete of the whole document and never reset. The
            // separator block below is therefore drawn at most once, even across categories.
            bool staffetteTraRighe = false;
            XGraphics gfx = null;

            // Non-positive counts fall back to one per row. Each cell is 18 cm / atletiPerRiga
            // wide, so three per row gives 6 cm cells whose text starts at x = 2.5, 8.5 and 14.5
            // cm.
            if (atletiPerRiga <= 0)
            {
                atletiPerRiga = 1;
            }
            double wSpace = 18d / atletiPerRiga;
            XPen p = new XPen(XColors.Black, 0.05);


            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome) || all)
                {
                    newPage = true;

                    List<DatiAtleta> atleti;
                    if (all)
                    {
                        atleti = new List<DatiAtleta>();
                        atleti.AddRange(gara.Atleti.Values);
                    }
                    else
                    {
                        atleti = gara.GetAtletiCategoria(cat);
                    }

                    switch (ordine)
                    {
                        case StartListOrder.Pettorale:
                            atleti.Sort(new OrdinaPettorale());
                            break;
                        case StartListOrder.Ordine:
                            atleti.Sort(new OrdinaOrdineGriglia());
                            break;
                        case StartListOrder.TempoPartenza:
                            atleti.Sort(new OrdinaTempiGriglia());
                            break;
                        case StartListOrder.TempoQualificazione:
                            atleti.Sort(new OrdinaTempiQualificazione());
                            break;
                    }

                    if (ordineInverso)
                    {
                        List<DatiAtleta> invert = new List<DatiAtleta>();
                        for (int i = atleti.Count - 1; i >= 0; i--)
                        {
                            invert.Add(atleti[i]);
                        }
                        atleti = invert;
                    }

                    int i1 = 1;
                    int i2 = 0;
                    foreach (DatiAtleta atleta in atleti)
                    {
                        if (atleta.Vacante)
                            continue;

                        // Before the first athlete flagged StaffettaLancio, the current row is
                        // closed, with 0.8 cm extra if it was partly filled, and another 0.8 cm
                        // gap is added. If the page continues, two rules from 2 to 19 cm mark the
                        // boundary, and y moves 0.4 cm below the lower one.
                        if (atleta.StaffettaLancio)
                        {
                            if (!staffetteTraRighe)
                            {
                                staffetteTraRighe = true;

                                if (i2 != 0)
                                    y += 0.2 * 4;

                                i2 = 0;
                                y += 0.2 * 4;

                                if (y >= H4_Y)
                                {
                                    newPage = true;
                                }

                                // With rotated text (five or more per row) the page breaks
                                // earlier, at 24 cm instead of H4_Y.
                                if (atletiPerRiga >= 5 && y >= 24)
                                {
                                    newPage = true;
                                }

                                if (!newPage)
                                {
                                    gfx.DrawLine(p, 2, y - ROW_HEIGHT, 19, y - ROW_HEIGHT);
                                    gfx.DrawLine(p, 2, y - 0.2, 19, y - 0.2);
                                }

                                y += ROW_HEIGHT;
                            }
                        }

                        if (newPage)
                        {
                            newPage = false;

                            PdfPage page1 = pdf.AddPage();
                            page1.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page1, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page1, gfx, gara.Luogo, FormatDescrizioneGara(cat.Nome, gara.DescrizioneGara));
                            CreateHeader(page1, gfx, "Start List Order", gara, now);
                            CreateStartListOrderClassHeader(page1, gfx, atletiPerRiga, sinistra);
                            DrawPrintDate(page1, gfx, now);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        // sinistra mirrors the column index. With four per row, the first athlete
                        // of each row (i2 = 0) goes to column 3, the rightmost, and the fourth
                        // goes to column 0.
                        int j = i2;
                        if (sinistra)
                        {
                            j = (atletiPerRiga - i2 - 1);
                        }

                        // Five or more per row switch to the rotated, smaller layout. The club
                        // label is replaced by the nation code, and lines sit 0.3 cm apart.
                        if (atletiPerRiga >= 5)
                        {
                            // The rotation turns around the cell's text anchor and is undone by
                            // Restore, so the lines and later cells are drawn unrotated.
                            XGraphicsState x = gfx.Save();


                            gfx.RotateAtTransform(25, new XPoint((SPLIT_X) + (j * wSpace), y));

                            gfx.DrawString(string.Format("{0}- {1}", i1.ToString(), atleta.NomeCompleto.ToUpperInvariant()), FontCol07, XBrushes.Black, (SPLIT_X) + (j * wSpace), y, XStringFormats.TopLeft);
                            gfx.DrawString(atleta.NazioneSocieta, FontCol07, XBrushes.Black, (SPLIT_X) + (j * wSpace), y + 0.3, XStringFormats.TopLeft);

                            if (time)
                            {
                                if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                                {
                                    gfx.DrawString(FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst), FontCol07, XBrushes.Black, (SPLIT_X) + (j * wSpace), y + 0.6, XStringFormats.TopLeft);
                                }
                                else
                                {
                                    gfx.DrawString(FormatStartTime(atleta.TempoPartenza, flagFirst), FontCol07, XBrushes.Black, (SPLIT_X) + (j * wSpace), y + 0.6, XStringFormats.TopLeft);
                                }
                            }

                            // The course text starts ROW_HEIGHT_FOTO (4.5 cm) plus the cell offset
                            // from the left, on the same line as the start time, which starts at
                            // 2.5 cm.
                            if (course)
                            {
                                gfx.DrawString(atleta.Percorso, FontCol07, XBrushes.Black, (ROW_HEIGHT_FOTO) + (j * wSpace), y + 0.6, XStringFormats.TopLeft);
                            }


                            gfx.Restore(x);
                        }
                        else
                        {
                            // Unrotated cells use FontCol08 and the club label clipped to 4.4 cm,
                            // with the same 0.3 cm line spacing.
                            gfx.DrawString(string.Format("{0}- {1}", i1.ToString(), atleta.NomeCompleto.ToUpperInvariant()), FontCol08, XBrushes.Black, (SPLIT_X) + (j * wSpace), y, XStringFormats.TopLeft);
                            gfx.DrawString(GetNomeSocieta(gfx, atleta, ROW_HEIGHT_FIRMA), FontCol08, XBrushes.Black, (SPLIT_X) + (j * wSpace), y + 0.3, XStringFormats.TopLeft);
                            if (time)
                            {
                                if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                                {
                                    gfx.DrawString(FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst), FontCol08, XBrushes.Black, (SPLIT_X) + (j * wSpace), y + 0.6, XStringFormats.TopLeft);
                                }
                                else
                                {
                                    gfx.DrawString(FormatStartTime(atleta.TempoPartenza, flagFirst), FontCol08, XBrushes.Black, (SPLIT_X) + (j * wSpace), y + 0.6, XStringFormats.TopLeft);
                                }
                            }

                            if (course)
                            {
                                gfx.DrawString(atleta.Percorso, FontCol08, XBrushes.Black, (ROW_HEIGHT_FOTO) + (j * wSpace), y + 0.6, XStringFormats.TopLeft);
                            }

                        }

                        // Each cell gets a top rule 1 cm shorter than the cell, starting 0.5 cm
                        // left of its text, and a left rule running 0.6 cm down from it.
                        double linex = 2 + (j * wSpace);
                        gfx.DrawLine(p, linex, y - 0.2, linex + wSpace - 1, y - 0.2);
                        gfx.DrawLine(p, linex, y - 0.2, linex, y + ROW_HEIGHT);

                        // a capo
                        y += ROW_HEIGHT;

                        // y also advances 0.4 cm after every athlete, so each cell sits 0.4 cm
                        // lower than the one before it in the same row. When the row is full, i2
                        // wraps to 0 and 0.8 cm more is added; a row of three therefore moves y by
                        // 3 × 0.4 + 0.8 = 2.0 cm.
                        i2++;
                        if (i2 >= atletiPerRiga)
                        {
                            i2 = 0;
                            y += 0.2 * 4;
                        }
                        if (y >= H4_Y)
                        {
                            newPage = true;
                        }

                        // The earlier 24 cm limit for rotated rows is applied again after each
                        // athlete, as it was in the relay separator block.
                        if (atletiPerRiga >= 5 && y >= 24)
                        {
                            newPage = true;
                        }

                        // i1 numbers athletes from 1 across pages within a category, counting only
                        // non-vacant ones.
                        i1++;
                    }
                    y += ROW_HEIGHT;

                    if (all)
                    {
                        break;
                    }
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);

        }

        #endregion







        #region Classifiche

        /// <summary>
        /// Preparta la pagina delle classifiche
        /// </summary>
        /// <param name="filepdf"></param>
        /// <param name="gara"></param>
        public void StampaClassifica(string filepdf, DatiGara gara, bool split, List<string> categorie)
        {

            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            // When weather or notes are enabled, rows stop at 24 cm instead of 26. This leaves
            // room for the legend box that starts at LEGEND_Y (24.8 cm).
            double maxNewPage = H4_Y; 
            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }
            if (gara.StampaOris.StampaMeteo || gara.StampaOris.StampaNote)
            {
                maxNewPage -= 2;
            }

            bool newPage = true;
            XGraphics gfx = null;
            PdfPage page = null;

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;

                    List<DatiAtleta> all = null;
                    /// CALCOLO SPLIT
                    if (split)
                    {
                        // For split output each athlete's error-time flag is computed first and
                        // stored in MyData["StampaErrore"]. PrintSplit casts that entry to bool,
                        // so it must be set for every athlete printed with splits. The ranking
                        // then comes from GetPosizioniSplit.
                        foreach (DatiAtleta atleta in gara.GetAtletiCategoria(cat))
                        {
                            atleta.MyData["StampaErrore"] = atleta.CalcolaTempiErrori(gara, 3);
                        }
                        all = gara.GetPosizioniSplit(cat);
                    }
                    else
                    {
                        // Plain results use GetPosizioni for the category, called with false as
                        // its second argument.
                        all = gara.GetPosizioni(cat, false);
                    }

                    // Athletes with status NPA are appended at the end of plain results when
                    // StampaNonPartiti is set. Split output does not add them.
                    if (Config.StampaNonPartiti && !split)
                    {
                        foreach (DatiAtleta atleta in gara.GetAtletiCategoria(cat))
                        {
                            if (atleta.Situazione == TypeSituazione.NPA)
                            {
                                all.Add(atleta);
                            }
                        }

                    }


                    foreach (DatiAtleta atleta in all)
                    {
                        
                        if (atleta.Vacante)
                            continue;

                        // In split mode a break is predicted before drawing. The athlete needs one
                        // 0.4 cm line plus 0.9 cm per split row; for example 14 controls give
                        // GetNumeroRighe(14) = 2 rows, so the block needs 2 × 0.9 + 0.4 = 2.2 cm
                        // below y.
                        if (split && !newPage)
                        {
                            int numeroRighe = GetNumeroRighe(atleta.NumeroPunti);
                            if (((y + (numeroRighe * 0.9)) + ROW_HEIGHT) > H4_Y)
                            {
                                newPage = true;
                            }
                        }

                        if (newPage)
                        {
                            newPage = false;
                            CreatePageClassifica(pdf, gara, now, split, cat.Nome, out page, out gfx, false);
                            pages.Add(gfx);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;

                            // The weather and notes legend is drawn on every new page of plain
                            // results. Split results get the split legend instead, at the end of
                            // the category.
                            if (!split)
                            {
                                if (gara.StampaOris.StampaMeteo || gara.StampaOris.StampaNote)
                                {
                                    CreateLegendWeather(page, gfx, gara.StampaOris);
                                }
                            }
                        }

                        // The rank is right-aligned to end at 1.5 cm, and athletes who are not
                        // ranked (status other than CLA) show "-".
                        DrawTextRight(gfx, FontCol08, CLA_POS + LEFT_MARGIN + 0.5, y, atleta.Situazione == TypeSituazione.CLA ? atleta.Posizione.ToString() : "-");
                        gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, 0.8 + 1 + 0.2, y, XStringFormats.TopLeft);
                        gfx.DrawString(GetNomeSocieta(gfx, atleta, 5.4), FontCol08, XBrushes.Black, CLA_NAZ + LEFT_MARGIN, y, XStringFormats.TopLeft);
                        DrawTextRight(gfx, FontCol08, CLA_BIB + LEFT_MARGIN + 0.5, y, atleta.Pettorale.ToString());


                        gfx.DrawString(FormatBirthDate(atleta.Data), FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);

                        // Ranked athletes get a time. Everyone else gets ResultTextTime's status
                        // wording in the same time column.
                        if (atleta.Situazione == TypeSituazione.CLA)
                        {
                            string tempoFinale = FormatFinalTime(atleta.TempoTotale);
                            // Score races show points and time together, so 7 points in 45:10
                            // prints as "07 Pt / 45:10", left-aligned at 18.2 cm. Other races
                            // right-align the time to end at 15.4 + 2 + 0.8 + 0.7 = 18.9 cm.
                            if (gara.TipoGara == TypeGara.Score)
                            {
                                tempoFinale = String.Format("{0:D2} Pt / {1}", atleta.PuntiTotali, tempoFinale);
                                gfx.DrawString(tempoFinale, FontCol08, XBrushes.Black, GRIGLIA_EVENT_X, y, XStringFormats.TopLeft);

                            }
                            else
                            {
                                DrawTextRight(gfx, FontCol08, CLA_DATE + 2 + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, tempoFinale);
                            }
                        }
                        else
                        {
                            // An unranked athlete shows a status text such as "Missing Punch" or
                            // "Did Not Start" instead of a time.
                            string situazione = ResultTextTime(atleta.Situazione, atleta.TempoTotale);
                            gfx.DrawString(situazione, FontCol08, XBrushes.Black, GRIGLIA_EVENT_X, y, XStringFormats.TopLeft);
                        }

                        // a capo
                        y += ROW_HEIGHT;

                        // STAMPA SPLIT
                        if (split)
                        {
                            // PrintSplit draws the split grid under the athlete line and returns
                            // the y to continue from, 1.1 cm below the top of its finish row.
                            y = PrintSplit(gfx, page, gara, atleta, cat, y);
                        }
                        // After a split block, the usual limit (H4_Y, or 24 cm with weather or
                        // notes enabled) still flags a break for the next athlete.
                        if (y >= maxNewPage)
                        {
                            newPage = true;
                        }
                    }
                    y += ROW_HEIGHT;

                    // After a split category the legend explaining the cell layout goes on the
                    // category's last page. A new page is added first if the last block ended
                    // within 1 cm of H4_Y.
                    if (split)
                    {
                        if ((y + 1) > H4_Y)
                        {
                            CreatePageClassifica(pdf, gara, now, split, cat.Nome, out page, out gfx, false);
                            pages.Add(gfx);
                        }
                        if (page != null)
                        {
                            CreateLegendSplit(page, gfx);
                        }

                    }

                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        /// <summary>
        /// Stampa la griglia di partenza delle staffette
        /// </summary>
        /// <param name="filepdf">Percorso file pdf</param>
        /// <param name="gara">Dati gara</param>
        public void StampaGrigliaRelay(string filepdf, DatiGara gara, List<string> categorie)
        {
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }
            bool card2 = gara.StampaOris.StampaCardBackup;

            bool flagFirst = false;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.TempoPartenza.Seconds != 0)
                {
                    flagFirst = true;
                    break;
                }
            }

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;

                    // Teams come from OrdinaGrigliaStaffette for the category and are then
                    // re-sorted by team bib, so the printed order is by bib.
                    List<DatiStaffetta> staffette = gara.OrdinaGrigliaStaffette(cat);
                    staffette.Sort(new OrdinaPettoraleStaffetta());

                    foreach (DatiStaffetta staffetta in staffette)
                    {
                        if (staffetta.StaffettaVacante)
                            continue;

                        // A team is kept whole: if its member rows would reach H4_Y, the page
                        // breaks before the team rather than inside it.
                        if ((y + staffetta.Atleti.Count * ROW_HEIGHT) >= H4_Y)
                        {
                            newPage = true;
                        }

                        if (newPage)
                        {
                            // inizio pagina
                            newPage = false;

                            PdfPage page = pdf.AddPage();
                            page.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page, gfx, gara.Luogo, FormatDescrizioneGara(cat.Nome, gara.DescrizioneGara));
                            CreateHeader(page, gfx, "Relay Start List", gara, now);
                            CreateStartListRelayClassHeader(page, gfx, false, card2);
                            DrawPrintDate(page, gfx, now);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        int count = 0;
                        foreach (DatiAtleta atleta in staffetta.GetAtleti(gara))
                        {
                            count++;
                            // Member names start at GRIGLIA_CAT_NAME (1.0 cm, no margin added),
                            // the same x where the header's GRIGLIA_REL_NAME + LEFT_MARGIN label
                            // stands.
                            gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, GRIGLIA_CAT_NAME, y, XStringFormats.TopLeft);
                            gfx.DrawString(GetNomeSocieta(gfx, atleta, 5.4), FontCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_REL_NAZ2 : GRIGLIA_REL_NAZ), y, XStringFormats.TopLeft);
                            // With StampaBibRelay the team bib is printed once, on the first
                            // member's row. Otherwise each member's own bib is printed on their
                            // row.
                            if (gara.StampaOris.StampaBibRelay)
                            {
                                if (count == 1) // solo il primo atleta stampa il numero della staffetta
                                {
                                    DrawTextRight(gfx, FontCol08, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_BIB2 : GRIGLIA_CAT_BIB) + 0.5, y, staffetta.Pettorale.ToString());
                                }
                            }
                            else
                            {
                                DrawTextRight(gfx, FontCol08, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_BIB2 : GRIGLIA_CAT_BIB) + 0.5, y, atleta.Pettorale.ToString());
                            }
                            gfx.DrawString(atleta.CalleRo.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_CARD_2 : GRIGLIA_CAT_CARD), y, XStringFormats.TopLeft);
                            if (card2)
                            {
                                gfx.DrawString(atleta.CalleRo2.ToString(), FontCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CAT_CARD2, y, XStringFormats.TopLeft);
                            }
                            gfx.DrawString(FormatBirthDate(atleta.Data), FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);

                            // Only members with Frazione 1 get a start time, using the same
                            // Assoluto rule as individual lists. Members with any other leg number
                            // print "--:--".
                            if (atleta.Frazione == 1)
                            {
                                if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                                {
                                    DrawTextRight(gfx, FontCol08, 19, y, FormatStartTime(atleta.TempoPartenza + gara.TempoPartenzaSportIdent, flagFirst));
                                }
                                else
                                {
                                    DrawTextRight(gfx, FontCol08, 19, y, FormatStartTime(atleta.TempoPartenza, flagFirst));
                                }
                            }
                            else
                            {
                                DrawTextRight(gfx, FontCol08, 19, y, "--:--");
                            }

                            // a capo
                            y += ROW_HEIGHT;
                        }
                        // One blank row separates consecutive teams.
                        y += ROW_HEIGHT;
                    }
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        /// <summary>
        /// Relay start list with photos. Each team gets a bold "bib - TEAM NAME" line, then its
        /// members' photos side by side at 5 cm steps with "bib-name" captions. A team takes 0.4 +
        /// 4.5 + 0.8 = 5.7 cm of height.
        /// </summary>
        public void StampaGrigliaRelayFoto(string filepdf, DatiGara gara, List<string> categorie)
        {
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }
            bool card2 = gara.StampaOris.StampaCardBackup;

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;

                    List<DatiStaffetta> staffette = gara.OrdinaGrigliaStaffette(cat);
                    staffette.Sort(new OrdinaPettoraleStaffetta());

                    foreach (DatiStaffetta staffetta in staffette)
                    {
                        if (staffetta.StaffettaVacante)
                            continue;

                        // A team starts a new page when its photo band (4.5 + 0.8 cm) would reach
                        // H4_Y. The 0.4 cm title line is not part of this check.
                        if ((y + ROW_HEIGHT_FOTO + OFFSET_TIME_R) >= H4_Y)
                        {
                            newPage = true;
                        }

                        if (newPage)
                        {
                            // inizio pagina
                            newPage = false;

                            PdfPage page = pdf.AddPage();
                            page.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page, gfx, gara.Luogo, FormatDescrizioneGara(cat.Nome, gara.DescrizioneGara));
                            CreateHeader(page, gfx, "Relay Start List", gara, now);
                            CreateStartListRelayClassHeader(page, gfx, false, card2);
                            DrawPrintDate(page, gfx, now);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        int count = 0;
                        // The team title is upper-cased with the invariant culture and drawn bold
                        // at the left margin.
                        gfx.DrawString(string.Format("{0} - {1}", staffetta.Pettorale, staffetta.Nome.ToUpperInvariant()), FontCol08B, XBrushes.Black, LEFT_MARGIN, y, XStringFormats.TopLeft);
                        y += ROW_HEIGHT;
                        foreach (DatiAtleta atleta in staffetta.GetAtleti(gara))
                        {
                            // x is taken before count is incremented, so the first member's photo
                            // starts at 0.8 cm and each next one 5 cm further right.
                            double x = ((LEFT_MARGIN + (count * 5)));
                            count++;

                            DrawFoto(gfx, atleta.WRE, x, y);

                            // The caption is drawn 4.1 cm below the photo row's top, just under
                            // the 4 cm photo, as in the individual photo grid.
                            gfx.DrawString(string.Format("{0}-{1}", atleta.Pettorale.ToString(), atleta.NomeCompletoOris), FontCol08, XBrushes.Black, x, ROW_HEIGHT_FOTO + y - ROW_HEIGHT, XStringFormats.TopLeft);
                        }
                        // The next team starts 5.3 cm lower, leaving 0.8 cm below the photo band
                        // for the caption.
                        y += ROW_HEIGHT_FOTO + OFFSET_TIME_R;
                    }
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        /// <summary>
        /// Full relay results: leg 0 means results after the last leg.
        /// </summary>
        public void StampaClassificaRelay(string filepdf, DatiGara gara, List<string> categorie)
        {
            StampaClassificaRelay(filepdf, 0, gara, categorie);
        }

        /// <summary>
        /// frazione limits the results to the first frazione legs, clamped per category to its
        /// number of legs. 0 prints complete results.
        /// </summary>
        public void StampaClassificaRelay(string filepdf, int frazione, DatiGara gara, List<string> categorie)
        {
            StampaClassificaRelayEx(filepdf, frazione, gara, categorie);
        }

        /// <summary>
        /// Uses the team list from GetStaffetteCategoria (called with the PAR, DIS and GAR
        /// statuses) passed through GetClassificaStaffetteSoloPrime. soloPrime also reaches
        /// GetSituazioneNC for teams and members.
        /// </summary>
        public void StampaClassificaRelayOnlyFirst(string filepdf, DatiGara gara, List<string> categorie)
        {
            StampaClassificaRelayEx(filepdf, 0, gara, categorie, true);
        }

        /// <summary>
        /// Shared body of the relay result prints. Each team gets a bold line with rank, name and
        /// optionally team bib, then one line per member with cumulative (Prog.) and leg times,
        /// then a total line. Races with AbilitaFrazioni go to StampaClassificaRelayFrazioni, which
        /// does not receive soloPrime.
        /// </summary>
        private void StampaClassificaRelayEx(string filepdf, int frazione, DatiGara gara, List<string> categorie, bool soloPrime = false)
        {

            if (gara.AbilitaFrazioni)
            {
                StampaClassificaRelayFrazioni(filepdf, frazione, gara, categorie);
                return;
            }

            // As in StampaClassifica, rows stop at 24 cm when the weather or notes legend is
            // printed on each page.
            double maxNewPage = H4_Y;
            if (gara.StampaOris == null)
            {
               gara.StampaOris = new DatiStampaOris();
            }
            if (gara.StampaOris.StampaMeteo || gara.StampaOris.StampaNote)
            {
                maxNewPage -= 2;
            }

            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            bool parziali = false;
            int frazioneRichiesta = frazione;
            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;

                    // frazione is reset from the requested value for every category, because it is
                    // clamped below to each category's number of legs. Asking for leg 4 prints a
                    // three-leg category after 3 legs, and the next category starts again from 4.
                    frazione = frazioneRichiesta;
                    // Bracketed partial positions are used only for full results (frazione 0) with
                    // the StampaParzialiStaffette option on. In that case leg positions and
                    // partials are computed for the category before printing.
                    if (frazione > 0)
                    {
                        parziali = false;
                    }
                    else
                    {
                        parziali = MyEngine.Instance.Opzioni.StampaParzialiStaffette;
                    }

                    if (parziali)
                    {
                        gara.CalcolaPosizioniFrazioni(cat);
                        gara.CalcolaParzialiStaffette(cat);
                    }

                    if (frazione > cat.Frazionisti)
                    {
                        frazione = cat.Frazionisti;
                    }

                    // classifica su frazione x
                    List<DatiStaffetta> staffette = null;

                    // soloPrime builds the ranking from a status-filtered team list. Otherwise
                    // GetClassificaStaffette ranks after frazione legs.
                    if (soloPrime)
                    {
                        staffette = gara.GetStaffetteCategoria(cat, frazione, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.GAR);
                        staffette = gara.GetClassificaStaffetteSoloPrime(cat, staffette);
                    }
                    else
                    {
                        staffette = gara.GetClassificaStaffette(cat, frazione);
                    }
                    

                    foreach (DatiStaffetta staffetta in staffette)
                    {

                        if (staffetta.StaffettaVacante)
                            continue;

                        // A team is kept whole on a page: its member lines plus its title line
                        // must stay below maxNewPage. The total line is not included in this
                        // check.
                        if ((y + staffetta.Atleti.Count * ROW_HEIGHT + ROW_HEIGHT) >= maxNewPage)
                        {
                            newPage = true;
                        }
                        if (newPage)
                        {
                            //inizio pagina
                            newPage = false;

                            PdfPage page = pdf.AddPage();
                            page.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            // Relay results pass the plain race description, without the category
                            // name, to the title block, even when StampaCategoriaTitolo is set.
                            CreateCommon(page, gfx, gara.Luogo, gara.DescrizioneGara);
                            CreateHeader(page, gfx, (frazione == 0 ? "Result Relay" : string.Format("Result Relay (After {0} legs)", frazione)), gara, now);
                            CreateResultRelayHeader(page, gfx);
                            DrawPrintDate(page, gfx, now);
                            if (gara.StampaOris.StampaMeteo || gara.StampaOris.StampaNote)
                            {
                                CreateLegendWeather(page, gfx, gara.StampaOris);
                            }
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        // For partial results the team's status is taken from its partial after
                        // frazione legs, when one exists. Otherwise GetSituazioneNC decides.
                        TypeSituazione situazione = staffetta.GetSituazioneNC(gara, soloPrime);
                        if (frazione > 0 && staffetta.Parziali.ContainsKey(frazione))
                        {
                            situazione = staffetta.Parziali[frazione].Situazione;
                        }

                        // A light grey rule above each team separates the blocks.
                        XPen p = new XPen(XColors.LightGray, 0.02);
                        gfx.DrawLine(p, LEFT_MARGIN + 0.2, y, GRIGLIA_EVENT_STOP, y);


                        string pos = staffetta.Posizione.ToString();
                        // A rank is shown only for a ranked team with at least one member per leg;
                        // otherwise "-" is shown.
                        if (situazione != TypeSituazione.CLA || staffetta.NumeroAtleti < cat.Frazionisti)
                        {
                            pos = "-";
                        }

                        DrawTextRight(gfx, FontCol08B, CLA_REL_POS + LEFT_MARGIN + 0.5, y, pos);

                        gfx.DrawString(staffetta.Nome, FontCol08B, XBrushes.Black, CLA_REL_NAME + LEFT_MARGIN, y, XStringFormats.TopLeft);


                        // With StampaBibRelay the team bib goes on the team line. Otherwise each
                        // member line shows its own bib.
                        if (gara.StampaOris.StampaBibRelay)
                        {
                            DrawTextRight(gfx, FontCol08, CLA_REL_BIB + LEFT_MARGIN + 0.5, y, staffetta.Pettorale.ToString());
                        }

                        y += ROW_HEIGHT;

                        bool first = true;
                        int i = 0;

                        TimeSpan relayTime = new TimeSpan(0, 0, 0);
                        // Members past frazione are counted but not drawn, so only the first
                        // frazione legs print.
                        foreach (DatiAtleta atleta in staffetta.GetAtleti(gara))
                        {
                            i++;
                            if (frazione > 0 && i > frazione)
                            {
                                continue;
                            }

                            if (first)
                            {
                                first = false;
                            }

                            gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, CLA_REL_NAME + LEFT_MARGIN, y, XStringFormats.TopLeft);
                            gfx.DrawString(GetNomeSocieta(gfx, atleta, 5.4), FontCol08, XBrushes.Black, CLA_REL_NAZ + LEFT_MARGIN, y, XStringFormats.TopLeft);
                            if (!gara.StampaOris.StampaBibRelay)
                            {
                                DrawTextRight(gfx, FontCol08, CLA_REL_BIB + LEFT_MARGIN + 0.5, y, atleta.Pettorale.ToString());
                            }

                            // relayTime is the running sum of the members' own times. Legs of
                            // 30:12 and 28:40 therefore give Prog. values 30:12 and 58:52.
                            relayTime = relayTime + atleta.TempoTotale;

                            // The cumulative column is filled only for a ranked team. In partial
                            // mode, the team's position after this member's leg follows in
                            // brackets, from Parziali.
                            if (situazione == TypeSituazione.CLA)
                            {
                                DrawTextRight(gfx, FontCol08, CLA_REL_PROG + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(relayTime));

                                if (parziali)
                                {
                                    if (staffetta.Parziali.ContainsKey(atleta.Frazione))
                                    {
                                        string po = string.Format("({0})", staffetta.Parziali[atleta.Frazione].Posizione);
                                        gfx.DrawString(po, FontCol08, XBrushes.Black, CLA_REL_PROG + LEFT_MARGIN + OFFSET_TIME_CLA_R + 0.1, y, XStringFormats.TopLeft);
                                    }
                                }
                            }
                            else
                            {
                                gfx.DrawString("--", FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);
                            }

                            // The leg time is shown when the member is ranked, with their leg
                            // position in brackets in partial mode. Otherwise the member's status
                            // text is shown.
                            TypeSituazione situazioneAtleta = atleta.GetSituazioneNC(gara, soloPrime);
                            if (situazioneAtleta == TypeSituazione.CLA)
                            {
                                DrawTextRight(gfx, FontCol08, CLA_REL_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(atleta.TempoTotale));

                                if (parziali)
                                {
                                    string po = string.Format("({0})", atleta.PosizioneFrazione);
                                    gfx.DrawString(po, FontCol08, XBrushes.Black, CLA_REL_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R + 0.1, y, XStringFormats.TopLeft);
                                }
                            }
                            else
                            {
                                string testoSituazione = ResultTextTime(situazioneAtleta, atleta.TempoTotale);
                                gfx.DrawString(testoSituazione, FontCol08, XBrushes.Black, GRIGLIA_EVENT_X, y, XStringFormats.TopLeft);
                            }

                            // a capo
                            y += ROW_HEIGHT;
                        }

                        // The total uses the whole-race time when frazione is 0, otherwise the
                        // partial after frazione legs. If that partial is missing, totText stays
                        // empty and totTime stays zero.
                        string totText = "";
                        TimeSpan totTime = new TimeSpan();
                        if (frazione == 0)
                        {
                            totText = ResultTextTime(situazione, staffetta.TempoTotale);
                            totTime = staffetta.TempoTotale;
                        }
                        else if (staffetta.Parziali.ContainsKey(frazione))
                        {
                            totText = ResultTextTime(situazione, staffetta.Parziali[frazione].Tempo);
                            totTime = staffetta.Parziali[frazione].Tempo;
                        }

                        // A team with fewer members than legs shows "Incomplete". Switching
                        // situazione to NPA makes the text branch below print it.
                        if (staffetta.NumeroAtleti < cat.Frazionisti)
                        {
                            totText = "Incomplete";
                            situazione = TypeSituazione.NPA;
                        }

                        // Ranked totals are right-aligned in the leg-time column. Other outcomes
                        // print as text starting at 18.2 cm, in the bold header font.
                        if (situazione == TypeSituazione.CLA)
                        {
                            DrawTextRight(gfx, FontHCol08, CLA_REL_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(totTime));
                        }
                        else
                        {
                            gfx.DrawString(totText, FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, y, XStringFormats.TopLeft);
                        }

                        y += ROW_HEIGHT;
                    }
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        /// <summary>
        /// One line per team: rank, team name clipped to 3.9 cm, the first member's club clipped to
        /// 6.1 cm, and the total or status. Races with AbilitaFrazioni use the leg-based ranking
        /// and TempoTotaleFM. soloPrime selects the same filtered ranking as
        /// StampaClassificaRelayOnlyFirst.
        /// </summary>
        public void StampaClassificaRelaySimple(string filepdf, DatiGara gara, List<string> categorie, bool soloPrime = false)
        {
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;

                    // classifica su frazione x
                    List<DatiStaffetta> staffette = null;

                    // Leg-based races take precedence, so soloPrime is ignored when
                    // AbilitaFrazioni is set.
                    if (gara.AbilitaFrazioni)
                    {
                       staffette = gara.GetClassificaStaffetteFrazioni(cat);
                    }
                    else if (soloPrime)
                    {
                        staffette = gara.GetStaffetteCategoria(cat, 0, TypeSituazione.PAR, TypeSituazione.DIS, TypeSituazione.GAR);
                        staffette = gara.GetClassificaStaffetteSoloPrime(cat, staffette);
                    }
                    else
                    {
                        staffette = gara.GetClassificaStaffette(cat, 0);
                    }

                    foreach (DatiStaffetta staffetta in staffette)
                    {
                        // Teams without members are skipped along with vacant ones. A printed team
                        // therefore always has a first member for the club column.
                        if (staffetta.StaffettaVacante || staffetta.NumeroAtleti == 0)
                            continue;
                        
                        if (y >= H4_Y)
                        {
                            newPage = true;
                        }

                        if (newPage)
                        {
                            //inizio pagina
                            newPage = false;

                            PdfPage page = pdf.AddPage();
                            page.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page, gfx, gara.Luogo, gara.DescrizioneGara);
                            CreateHeader(page, gfx, "Result Relay", gara, now);
                            CreateResultRelaySimpleHeader(page, gfx);
                            DrawPrintDate(page, gfx, now);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        TypeSituazione situazione = staffetta.GetSituazioneNC(gara, soloPrime);

                        string pos = staffetta.Posizione.ToString();
                        if (situazione != TypeSituazione.CLA || staffetta.NumeroAtleti < cat.Frazionisti)
                        {
                            pos = "-";
                        }

                        DrawTextRight(gfx, FontCol08, CLA_REL_S_POS + LEFT_MARGIN + 0.5, y, pos);

                        // The team name is clipped to the gap up to the Country column, 7.2 − 3.2
                        // − 0.1 = 3.9 cm, with "..." appended when cut.
                        gfx.DrawString(TroncaStringa(gfx, staffetta.Nome, CLA_REL_S_NAZ - CLA_REL_S_NAME - 0.1), FontCol08, XBrushes.Black, CLA_REL_S_NAME + LEFT_MARGIN, y, XStringFormats.TopLeft);

                        // Only the first member is read, and the loop exits after one pass. That
                        // member's "nation - club" label stands for the whole team.
                        foreach (DatiAtleta atleta in staffetta.GetAtleti(gara))
                        {
                            gfx.DrawString(GetNomeSocieta(gfx, atleta, CLA_REL_S_TIME - CLA_REL_S_NAZ - 0.1), FontCol08, XBrushes.Black, CLA_REL_S_NAZ + LEFT_MARGIN, y, XStringFormats.TopLeft);
                            break;
                        }

                        // ResultTextTime formats the time for ranked teams and gives the status
                        // text otherwise. "Incomplete" overrides both for teams short of members.
                        string totText = ResultTextTime(situazione, (gara.AbilitaFrazioni ? staffetta.TempoTotaleFM : staffetta.TempoTotale));
                        if (staffetta.NumeroAtleti < cat.Frazionisti)
                        {
                            totText = "Incomplete";
                        }

                        gfx.DrawString(totText, FontHCol08, XBrushes.Black, CLA_REL_S_TIME + LEFT_MARGIN, y, XStringFormats.TopLeft);

                        y += ROW_HEIGHT;
                    }
                    y += ROW_HEIGHT;
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        public void StampaClassificaRelayFrazioni(string filepdf, DatiGara gara, List<string> categorie)
        {
            StampaClassificaRelayFrazioni(filepdf, 0, gara, categorie);
        }

        /// <summary>
        /// Relay results for races where a member may run several legs. A category has Frazionisti
        /// × FrazioniAtleta legs, and leg i is run by member i % Frazionisti, so with 3 members
        /// running 2 legs each the six legs go to members 0, 1, 2, 0, 1, 2. Leg times are
        /// differences between consecutive cumulative times from GetTempoFrazioneFM.
        /// </summary>
        public void StampaClassificaRelayFrazioni(string filepdf, int frazione, DatiGara gara, List<string> categorie)
        {
            int frazioneRichiesta = frazione;
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;

                    frazione = frazioneRichiesta;
                    // The requested leg is clamped to the category's total number of legs, and
                    // reset from the request for each category.
                    if (frazione > (cat.Frazionisti * cat.FrazioniAtleta))
                    {
                        frazione = (cat.Frazionisti * cat.FrazioniAtleta);
                    }

                    // classifica su frazione x
                    foreach (DatiStaffetta staffetta in gara.GetClassificaStaffetteFrazioni(cat, frazione))
                    {
                        if (staffetta.StaffettaVacante)
                            continue;

                        // The page breaks before a team when y plus one row per member reaches
                        // H4_Y.
                        if ((y + staffetta.Atleti.Count * ROW_HEIGHT) >= H4_Y)
                        {
                            newPage = true;
                        }
                        if (newPage)
                        {
                            //inizio pagina
                            newPage = false;

                            PdfPage page = pdf.AddPage();
                            page.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page, gfx, gara.Luogo, gara.DescrizioneGara);
                            CreateHeader(page, gfx, (frazione == 0 ? "Result Relay" : string.Format("Result Relay (After {0} legs)", frazione)), gara, now);
                            CreateResultRelayHeader(page, gfx);
                            DrawPrintDate(page, gfx, now);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        // The team's own Situazione decides the rank and the cumulative column.
                        // Each member's Situazione decides their leg column.
                        TypeSituazione situazione = staffetta.Situazione;

                        // frazioneX is the number of legs to print: the requested leg, or all
                        // Frazionisti × FrazioniAtleta legs when 0 was requested.
                        int frazioneX = frazione;
                        if (frazioneX <= 0)
                        {
                            frazioneX = (cat.FrazioniAtleta * cat.Frazionisti);
                        }

                        XPen p = new XPen(XColors.LightGray, 0.02);
                        gfx.DrawLine(p, LEFT_MARGIN + 0.2, y, GRIGLIA_EVENT_STOP, y);

                        TimeSpan relayStartTime = new TimeSpan(0, 0, 0);
                        List<DatiAtleta> atleti = new List<DatiAtleta>();
                        // The members are copied into an indexable list so that i % Frazionisti
                        // can pick the runner of each leg.
                        atleti.AddRange(staffetta.GetAtleti());

                        bool first = true;
                        for (int i = 0; i < frazioneX; i++)
                        {
                            // The rank goes on the first leg's row. It is shown as "-" for a team
                            // that is not ranked or that has fewer members than Frazionisti.
                            if (first)
                            {
                                string pos = staffetta.Posizione.ToString();
                                if (situazione != TypeSituazione.CLA || staffetta.NumeroAtleti < cat.Frazionisti)
                                {
                                    pos = "-";
                                }
                                DrawTextRight(gfx, FontCol08, CLA_POS + LEFT_MARGIN + 0.5, y, pos);
                                first = false;
                            }

                            int frazionista = i % cat.Frazionisti;

                            // A leg whose member index has no athlete leaves a blank row and the
                            // cumulative time is not advanced.
                            if (frazionista >= atleti.Count)
                            {
                                y += ROW_HEIGHT;
                                continue;
                            }

                            DatiAtleta atleta = atleti[frazionista];

                            gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, CLA_NAME + LEFT_MARGIN, y, XStringFormats.TopLeft);
                            gfx.DrawString(GetNomeSocieta(gfx, atleta, 5.4), FontCol08, XBrushes.Black, CLA_NAZ + LEFT_MARGIN, y, XStringFormats.TopLeft);
                            DrawTextRight(gfx, FontCol08, CLA_BIB + LEFT_MARGIN + 0.5, y, atleta.Pettorale.ToString());

                            TimeSpan oldTime = relayStartTime;
                            TimeSpan tempoFrazione;

                            // GetTempoFrazioneFM gives the cumulative time after leg i.
                            // Subtracting the previous cumulative gives the leg time, so 41:00
                            // after leg 2 minus 20:30 after leg 1 is 20:30. When it returns false,
                            // the leg time is set to zero.
                            if (staffetta.GetTempoFrazioneFM(i, out relayStartTime))
                            {
                                tempoFrazione = relayStartTime - oldTime;
                            }
                            else
                            {
                                tempoFrazione = new TimeSpan(0, 0, 0);
                            }

                            // The cumulative time prints only for a ranked team with a positive
                            // value; otherwise "--:--:--".
                            if (situazione == TypeSituazione.CLA)
                            {
                                if (relayStartTime.TotalSeconds > 0)
                                {
                                    DrawTextRight(gfx, FontCol08, CLA_DATE + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(relayStartTime));
                                }
                                else
                                {
                                    gfx.DrawString("--:--:--", FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);
                                }
                            }
                            else
                            {
                                gfx.DrawString("--:--:--", FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);
                            }

                            // A ranked member with a zero leg time prints "--:--:--". An unranked
                            // member shows their status text instead.
                            if (atleta.Situazione == TypeSituazione.CLA)
                            {
                                if (tempoFrazione.TotalSeconds > 0)
                                {
                                    DrawTextRight(gfx, FontCol08, CLA_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(tempoFrazione));
                                }
                                else
                                {
                                    DrawTextRight(gfx, FontCol08, CLA_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, "--:--:--");
                                }
                            }
                            else
                            {
                                string situazione1 = ResultTextTime(atleta.Situazione, atleta.TempoTotale);
                                gfx.DrawString(situazione1, FontCol08, XBrushes.Black, GRIGLIA_EVENT_X, y, XStringFormats.TopLeft);
                            }


                            // a capo
                            y += ROW_HEIGHT;
                        }

                        // The total is the whole-race time, or the cumulative time after the last
                        // printed leg (index frazioneX − 1).
                        TimeSpan totTime = new TimeSpan();
                        if (frazione == 0)
                        {
                            totTime = staffetta.TempoTotaleFM;
                        }
                        else
                        {
                            staffetta.GetTempoFrazioneFM(frazioneX - 1, out totTime);
                        }
                        string totText = ResultTextTime(situazione, totTime);

                        if (situazione == TypeSituazione.CLA)
                        {
                            DrawTextRight(gfx, FontHCol08, CLA_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(totTime));
                        }
                        else
                        {
                            gfx.DrawString(totText, FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, y, XStringFormats.TopLeft);
                        }

                        y += ROW_HEIGHT;
                    }
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        /// <summary>
        /// Leg-based relay results with a split grid per team. Each team gets one summary line
        /// (rank, first member's club, total), then PrintStaffettaSplit's grid of the team's
        /// combined splits.
        /// </summary>
        public void StampaClassificaRelayFrazioniSplit(string filepdf, DatiGara gara, List<string> categorie)
        {
            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;

                    PdfPage page = null;

                    // classifica su frazione x
                    foreach (DatiStaffetta staffetta in gara.GetClassificaStaffetteFrazioni(cat, 0))
                    {
                        if (staffetta.StaffettaVacante)
                            continue;

                        // Splits are computed before the page check because their count sizes the
                        // block: 23 splits need ceil(23 / 10) + 1 = 4 lines of 0.4 cm.
                        staffetta.CalcolaSplitFM();

                        // This estimate counts 0.4 cm per line, while PrintStaffettaSplit advances
                        // 0.6 cm per row of splits plus 1.1 cm at the end.
                        double numeroRighe = Math.Ceiling(staffetta.SplitFM.Count / 10.0) + 1;

                        if ((y + (numeroRighe * ROW_HEIGHT)) >= H4_Y)
                        {
                            newPage = true;
                        }

                        if (newPage)
                        {
                            //inizio pagina
                            newPage = false;

                            page = pdf.AddPage();
                            page.Size = PdfSharp.PageSize.A4;
                            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);

                            pages.Add(gfx);

                            CreateCommon(page, gfx, gara.Luogo, gara.DescrizioneGara);
                            CreateHeader(page, gfx, "Result Relay", gara, now);
                            CreateResultRelaySimpleHeader(page, gfx);
                            DrawPrintDate(page, gfx, now);

                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        // Ranks follow the same rule as the other relay layouts: "-" for unranked
                        // teams or teams short of members.
                        TypeSituazione situazione = staffetta.Situazione;

                        string pos = staffetta.Posizione.ToString();
                        if (situazione != TypeSituazione.CLA || staffetta.NumeroAtleti < cat.Frazionisti)
                        {
                            pos = "-";
                        }
                        DrawTextRight(gfx, FontCol08, CLA_POS + LEFT_MARGIN + 0.5, y, pos);


                        // Only the first member's club label is printed, in the Country column.
                        // The team name itself does not appear in this layout.
                        foreach (DatiAtleta atleta in staffetta.GetAtleti(gara))
                        {
                            gfx.DrawString(GetNomeSocieta(gfx, atleta, CLA_REL_S_TIME - CLA_REL_S_NAZ - 0.1), FontCol08, XBrushes.Black, CLA_REL_S_NAZ + LEFT_MARGIN, y, XStringFormats.TopLeft);
                            break;
                        }

                        string totText = ResultTextTime(situazione, staffetta.TempoTotaleFM);
                        if (staffetta.NumeroAtleti < cat.Frazionisti)
                        {
                            totText = "Incomplete";
                        }

                        gfx.DrawString(totText, FontHCol08, XBrushes.Black, CLA_REL_S_TIME + LEFT_MARGIN, y, XStringFormats.TopLeft);

                        // A light rule through the summary line separates the team from the
                        // previous block.
                        XPen p = new XPen(XColors.LightGray, 0.02);
                        gfx.DrawLine(p, LEFT_MARGIN + 0.2, y + 0, GRIGLIA_EVENT_STOP, y + 0);

                        // The grid starts one row below the summary line. PrintStaffettaSplit
                        // returns the y after the grid, and one more blank row follows.
                        y += ROW_HEIGHT;

                        // stampa splits
                        y = PrintStaffettaSplit(gfx, page, gara, staffetta, y);
                        y += ROW_HEIGHT;
                    }
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        /// <summary>
        /// Pursuit results: rank, name, club, bib, qualification time, this race's time and the
        /// combined pursuit result. An athlete whose qualification time has an Hours component of
        /// 10 or more gets "--:--" for both the qualification and the total.
        /// </summary>
        public void StampaClassificaPursuit(string filepdf, DatiGara gara, List<string> categorie)
        {

            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;
            PdfPage page = null;

            double y = 0;
            foreach (DatiCategoria cat in gara.Categorie.Values)
            {
                if (categorie.Contains(cat.Nome))
                {
                    newPage = true;
                    // The ranking comes from GetPosizioniPursuit; vacant athletes in it are
                    // skipped.
                    List<DatiAtleta> classifica = gara.GetPosizioniPursuit(cat);
                    foreach (DatiAtleta atleta in classifica)
                    {
                        if (atleta.Vacante)
                            continue;

                        if (newPage)
                        {
                            newPage = false;
                            // The pursuit flag selects the Bib, Qual., Time and Total column
                            // labels on each new page.
                            CreatePageClassifica(pdf, gara, now, false, cat.Nome, out page, out gfx, true);
                            pages.Add(gfx);
                            y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                        }

                        DrawTextRight(gfx, FontCol08, CLA_POS + LEFT_MARGIN + 0.5, y, atleta.Situazione == TypeSituazione.CLA ? atleta.Posizione.ToString() : "-");
                        gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, CLA_NAME + LEFT_MARGIN, y, XStringFormats.TopLeft);
                        gfx.DrawString(GetNomeSocieta(gfx, atleta, 5.4), FontCol08, XBrushes.Black, CLA_NAZ + LEFT_MARGIN, y, XStringFormats.TopLeft);

                        DrawTextRight(gfx, FontCol08, CLA_PURSUIT_BIB + LEFT_MARGIN + 0.5, y, atleta.Pettorale.ToString());

                        bool flagQualif = true;

                        // se e` accettato il tempo
                        if (atleta.TempoQualificazione.Hours < 10)
                        {
                            // The qualification time is accepted only while its Hours component is
                            // below 10. Anything else prints "--:--" and blanks the total column.
                            DrawTextRight(gfx, FontCol08, CLA_PURSUIT_QUAL + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(atleta.TempoQualificazione));
                        }
                        else
                        {
                            DrawTextRight(gfx, FontCol08, CLA_PURSUIT_QUAL + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, "--:--");
                            flagQualif = false;
                        }

                        // This race's own time is shown only for ranked athletes.
                        if (atleta.Situazione == TypeSituazione.CLA)
                        {
                            DrawTextRight(gfx, FontCol08, CLA_PURSUIT_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(atleta.TempoTotale));
                        }
                        else
                        {
                            DrawTextRight(gfx, FontCol08, CLA_PURSUIT_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, "--:--");
                        }

                        // The total column shows ResultTextTime of TempoPursuit, so an unranked
                        // athlete gets their status text there, starting at 18.2 cm.
                        if (flagQualif)
                        {
                            gfx.DrawString(ResultTextTime(atleta.Situazione, atleta.TempoPursuit), FontCol08, XBrushes.Black, GRIGLIA_EVENT_X, y, XStringFormats.TopLeft);
                        }
                        else
                        {
                            DrawTextRight(gfx, FontCol08, CLA_PURSUIT_TOTAL + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, "--:--");
                        }

                        // a capo
                        y += ROW_HEIGHT;
                        if (y >= H4_Y)
                        {
                            newPage = true;
                        }
                    }
                    y += ROW_HEIGHT;
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        /// <summary>
        /// Knockout ranking from dati.GetClassifica, printed as one continuous list with
        /// PosizioneKO and TempoKO. The page title uses CatFinale's name when it is set. A time
        /// prints only for ranked athletes with a positive TempoKO, otherwise "-:--:--".
        /// </summary>
        public void StampaClassificaKnockout(string filepdf, DatiGara gara, DatiKhockoutStampa dati)
        {

            PdfDocument pdf = CreateDocument();

            DateTime now = DateTime.Now;

            List<XGraphics> pages = new List<XGraphics>();

            bool newPage = true;
            XGraphics gfx = null;
            PdfPage page = null;

            double y = 0;

            double maxNewPage = H4_Y;

            newPage = true;
            List<DatiAtleta> classifica = dati.GetClassifica();
            // Without a final category an empty name is passed, so the title shows only the race
            // description, with a leading space when StampaCategoriaTitolo is set.
            string defCat = dati.CatFinale != null ? dati.CatFinale.Nome : "";
            foreach (DatiAtleta atleta in classifica)
            {
                if (atleta.Vacante)
                    continue;

                if (newPage)
                {
                    newPage = false;
                    CreatePageClassifica(pdf, gara, now, false, defCat, out page, out gfx, false);
                    pages.Add(gfx);
                    y = GRIGLIA_CAT_NAZ2 + ROW_HEIGHT;
                }

                DrawTextRight(gfx, FontCol08, CLA_POS + LEFT_MARGIN + 0.5, y, atleta.PosizioneKO.ToString());
                gfx.DrawString(atleta.NomeCompletoOris, FontCol08, XBrushes.Black, CLA_NAME + LEFT_MARGIN, y, XStringFormats.TopLeft);
                gfx.DrawString(GetNomeSocieta(gfx, atleta, 5.4), FontCol08, XBrushes.Black, CLA_NAZ + LEFT_MARGIN, y, XStringFormats.TopLeft);
                DrawTextRight(gfx, FontCol08, CLA_BIB + LEFT_MARGIN + 0.5, y, atleta.Pettorale.ToString());

                gfx.DrawString(FormatBirthDate(atleta.Data), FontCol08, XBrushes.Black, GRIGLIA_EVENT_START, y, XStringFormats.TopLeft);

                // The rank column shows PosizioneKO for everyone, ranked or not; only the time
                // depends on the status.
                if (atleta.Situazione == TypeSituazione.CLA && atleta.TempoKO.TotalSeconds > 0)
                {
                    DrawTextRight(gfx, FontCol08, CLA_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, FormatFinalTime(atleta.TempoKO));
                }
                else
                {
                    DrawTextRight(gfx, FontCol08, CLA_TIME + LEFT_MARGIN + OFFSET_TIME_CLA_R, y, "-:--:--");
                }

                // a capo
                y += ROW_HEIGHT;
                if (y >= maxNewPage)
                {
                    newPage = true;
                }
            }

            PrintPagesNo(pages);
            PrintFileName(pages, filepdf);
            pdf.Save(filepdf);
        }

        /// <summary>
        /// Applies the project's Oris.xml when it exists. A missing file leaves the current Config
        /// untouched; a load or parse error is thrown to the caller.
        /// </summary>
        public void LoadFromProject(DatiProgetto progetto)
        {
            IOCPrintConfig config = Load(progetto);
            if (config == null)
                return;

            this.Config = config;
        }

        private IOCPrintConfig Load(DatiProgetto progetto)
        {            
            // The XML is applied to a fresh default configuration from GetConfig, read from its
            // "prints" node.
            IOCPrintConfig config = IOCPrintConfig.GetConfig(IOCConfigs.Obterex);

            string filename = progetto.GetOrisPath(ORIS_CONFIG);
            // A null return tells LoadFromProject to keep the configuration it already has.
            if (!File.Exists(filename))
                return null;

            XmlDocument xDoc = new XmlDocument();
            try
            {
                xDoc.Load(filename);
                config.FromXml(xDoc.SelectSingleNode("prints"));

                // Image names read from the XML are resolved against the project's Oris folder.
                // LoadImage swaps a name for its full path only when that file exists.
                LoadImage(progetto, config.Logo);
                LoadImage(progetto, config.LogoSport);
                LoadImage(progetto, config.LogoSponsor);
            }
            catch (Exception ex)
            {
                throw ex;
            }


            return config;
        }

        /// <summary>
        /// Order matters. Images are copied into the project first, so each ImageName becomes a
        /// bare file name, and Save writes those names to the XML. LoadImage then turns them back
        /// into full paths in memory. The instance's Config is not changed here.
        /// </summary>
        public void SaveInProject(DatiProgetto progetto, IOCPrintConfig config)
        {
            SaveImage(progetto, config, IOCImages.Logo);
            SaveImage(progetto, config, IOCImages.LogoSport);
            SaveImage(progetto, config, IOCImages.LogoSponsor);
            Save(progetto, config);

            LoadImage(progetto, config.Logo);
            LoadImage(progetto, config.LogoSport);
            LoadImage(progetto, config.LogoSponsor);
        }

        /// <summary>
        /// Writes the whole configuration to Oris.xml in the project's Oris folder, replacing any
        /// existing file. WriteStartDocument(true) marks the XML declaration standalone.
        /// </summary>
        private void Save(DatiProgetto progetto, IOCPrintConfig config)
        {
            string filename = progetto.GetOrisPath(ORIS_CONFIG);

            XmlWriter writer = XmlWriter.Create(filename);
            writer.WriteStartDocument(true);

            config.ToXml(writer);

            writer.WriteEndDocument();
            writer.Close();
        }

        /// <summary>
        /// Copies an external logo into the project's Oris folder under a fixed name and points the
        /// image at that name. Resource images, empty names and missing files are left as they are.
        /// </summary>
        private void SaveImage(DatiProgetto progetto, IOCPrintConfig config, IOCImages type)
        {
            string projectPath = progetto.GetOrisPath("");
            IOCImage img = config.GetImage(type);
            // Images embedded as resources have no file to copy.
            if (img == null || img.ResImage)
                return;

            if (String.IsNullOrEmpty(img.ImageName))
                return;

            if (!File.Exists(img.ImageName))
                return; // immagine non presente

            // The copy is named after the image type with the source's extension in lower case, so
            // a .PNG chosen for IOCImages.LogoSport becomes LogoSport.png.
            string ext = Path.GetExtension(img.ImageName).ToLowerInvariant();
            string imageNewName = string.Format("{0}{1}", type.ToString(), ext);
            string imageNewPath = Path.Combine(projectPath, imageNewName);

            // An image that already sits at its target path (compared case-insensitively) is left
            // as it is.
            if (String.Compare(imageNewPath, img.ImageName, true) == 0)
                return;

            // A failed copy is ignored, and the image keeps its original path.
            try
            {
                File.Copy(img.ImageName, imageNewPath, true);
                img.ImageName = imageNewName;
            }
            catch
            { }
        }

        #endregion





        #region Utils

        #region PDF Common

        /// <summary>
        /// Crea un documento PDF da utilizzare
        /// </summary>
        private PdfDocument CreateDocument()
        {
            // Every print starts from a new document with only the author metadata filled in.
            PdfDocument pdf;
            pdf = new PdfDocument();

            pdf.Info.Title = "";
            pdf.Info.Author = "Obterex (https://www.vendor.example)";
            pdf.Info.Subject = "";
            pdf.Info.Keywords = "";
            return pdf;
        }

        /// <summary>
        /// Stampa i testi comuni
        /// </summary>
        private void CreateCommon(PdfPage page, XGraphics gfx, String title, String eventName)
        {
            // Title block at the top right. Without a sport line the place name sits at offset
            // 0.6; with one, the place is at 0 and the sport at 0.6. The event line is always at
            // 1.2, and DrawTitleText skips empty texts.
            if (String.IsNullOrEmpty(Config.Sport))
            {
                DrawTitleText(page, gfx, (0.3 + 0.3), title);
            }
            else
            {
                DrawTitleText(page, gfx, 0, title);
                DrawTitleText(page, gfx, 0.6, Config.Sport);
            }

            DrawTitleText(page, gfx, 1.2, eventName);

            // logo comune in altro a sinistra
            if (LogoImage == null && Config.Logo.Image != null)
            {
                // Logos are converted from the config's images once and cached in the fields until
                // ResetImages. A logo whose Image is null in Config is not drawn.
                LogoImage = XImageGdi.FromGdiPlusImage(Config.Logo.Image);
            }

            // logo sport
            if (LogoSport == null && Config.LogoSport.Image != null)
            {
                LogoSport = XImageGdi.FromGdiPlusImage(Config.LogoSport.Image);
            }

            //logo sponsor
            if (LogoSponsor == null && Config.LogoSponsor.Image != null)
            {
                LogoSponsor = XImageGdi.FromGdiPlusImage(Config.LogoSponsor.Image);
            }

            if (LogoObterex == null && Config.LogoObterex.Image != null)
            {
                LogoObterex = XImageGdi.FromGdiPlusImage(Config.LogoObterex.Image);
            }

            if (LogoImage != null)
            {
                gfx.DrawImage(LogoImage, Config.Logo.X, Config.Logo.Y, Config.Logo.W, Config.Logo.H);
            }
            
            // logo sport sotto comune a sinistra
            if (LogoSport != null)
            {
                gfx.DrawImage(LogoSport, Config.LogoSport.X, Config.LogoSport.Y, Config.LogoSport.W, Config.LogoSport.H);
            }

            if (LogoSponsor != null)
            {
                gfx.DrawImage(LogoSponsor, Config.LogoSponsor.X, Config.LogoSponsor.Y, Config.LogoSponsor.W, Config.LogoSponsor.H);
            }

            if (LogoObterex != null)
            {
                // The built-in logo is drawn when the configuration asks for it or when it is
                // mandatory. Both its position and size come from Config.LogoObterex.
                if (Config.PrintLogoObterex || LogoObterexObbligatorio)
                {
                    IOCImage logoConf = Config.LogoObterex;
                    gfx.DrawImage(LogoObterex, logoConf.X, logoConf.Y, logoConf.W, logoConf.H);
                }
            }

            XPen p = new XPen(XColors.Black, 0.03);
            // A rule across the usable width at 4 cm closes the title block above the H2_Y header
            // band.
            gfx.DrawLine(p, LEFT_MARGIN, 4, page.Width.Centimeter - RIGHT_MARGIN, 4);
        }

        /// <summary>
        /// Stampa i titoli tra gli helper di stampa
        /// </summary>
        private void DrawTitleText(PdfPage page, XGraphics gfx, double y, String text)
        {
            // Null, empty and whitespace-only texts draw nothing, so optional lines such as the
            // sport leave no gap.
            if (String.IsNullOrEmpty(text))
            {
                return;
            }
            text = text.Trim().ToString();
            if (String.IsNullOrEmpty(text))
            {
                return;
            }

            XTextFormatter tf = new XTextFormatter(gfx);

            double centralX = page.Width.Centimeter / 2;
            // The box runs from the page centre (10.5 cm on A4) to 4.2 cm from the right edge, so
            // it is 6.3 cm wide, with its top at LEFT_MARGIN + y. XTextFormatter right-aligns the
            // text inside it.
            XRect rect = new XRect(centralX, LEFT_MARGIN + y, page.Width.Centimeter - centralX - H2_Y, OFFSET_TIME_CLA_R);
            tf.Alignment = XParagraphAlignment.Right;
            tf.DrawString(text, FontMain, XBrushes.Black, rect, XStringFormats.TopLeft);

        }

        /// <summary>
        /// Stampa l'ora di stampa 
        /// </summary>
        private void DrawPrintDate(PdfPage page, XGraphics gfx, DateTime now)
        {

            double centralX = page.Width.Centimeter / 2;
            XPen p = new XPen(XColors.Black, 0.03);
            // The footer rule sits 3.2 cm above the bottom edge (26.5 cm on A4), with
            // CLA_REL_S_NAME used as that distance.
            gfx.DrawLine(p, LEFT_MARGIN, page.Height.Centimeter - CLA_REL_S_NAME, page.Width.Centimeter - RIGHT_MARGIN, page.Height.Centimeter - CLA_REL_S_NAME);

            XRect rect = new XRect(centralX - 6, F2_Y - 0.4, 12, OFFSET_TIME_CLA_R);
            // The creation stamp uses the invariant culture with the pattern "ddd dd MMM yyyy
            // HH:mm", upper-cased, so day and month names stay English whatever the machine's
            // locale.
            gfx.DrawString("Report Created " + String.Format(CultureInfo.InvariantCulture, "{0:ddd dd MMM yyyy HH:mm}", now).ToUpperInvariant(), FontFooter07, XBrushes.Black, rect, XStringFormats.TopCenter);

            rect = new XRect(centralX - 6, F2_Y, 12, 0.8);

            string footer = Config.Footer;
            // When the built-in logo is mandatory, the configured Footer is replaced by a fixed
            // text.
            if (LogoObterexObbligatorio)
            {
                footer = "Data Processing by Obterex – www.vendor.example";
            }

            gfx.DrawString(footer, FontFooter08, XBrushes.Black, rect, XStringFormats.TopCenter);
        }

        /// <summary>
        /// Stampa il nome del file pdf nella pagina
        /// </summary>
        private void PrintFileName(List<XGraphics> list, string file)
        {
            // Drawn only when PrintNameFile is enabled.
            if (!Config.PrintNameFile)
                return;

            // The name loses its extension and everything from its last ".#", so "Results.#2.pdf"
            // prints as "Results". A name that starts with ".#" is kept whole, because idx must be
            // above 0.
            file = Path.GetFileNameWithoutExtension(file);
            int idx = file.LastIndexOf(".#");
            if (idx > 0)
            {
                file = file.Substring(0, idx);
            }

            // The name is left-aligned at the left margin, on the same footer line as the centred
            // creation stamp.
            XRect rect = new XRect(LEFT_MARGIN, F2_Y - 0.4, 12, OFFSET_TIME_CLA_R);
            foreach (XGraphics gfx in list)
            {
                gfx.DrawString(file, FontFooter08, XBrushes.Black, rect, XStringFormats.TopLeft);
            }
        }

        /// <summary>
        /// Stampa i numero pagine sul documento
        /// </summary>
        private void PrintPagesNo(List<XGraphics> list)
        {
            // Stamps "Page i / n" on every page through its still-open XGraphics, right-aligned to
            // end at 20 cm on y = 26.6. It must run after the last page is added, because n is
            // list.Count.
            int i = 1;
            foreach (XGraphics gfx in list)
            {
                DrawTextRight(gfx, FontPageNo08, 20, H4_Y + OFFSET_TIME_CLA_R - 0.1, string.Format("Page {0} / {1}", i, list.Count));
                i++;
            }
        }

        #endregion

        #region Griglia


        /// <summary>
        /// Crea una pagina per la stampa della griglia di partenza 
        /// </summary>
        /// <param name="pdf">Documento pdf</param>
        /// <param name="gara">Dati gara</param>
        /// <param name="now">Data stampa</param>
        /// <param name="multidays"></param>
        /// <param name="card2"></param>
        /// <param name="page"></param>
        /// <param name="gfx"></param>
        private void CreatePageGriglia(PdfDocument pdf, DatiGara gara, bool entryList, bool multidays, bool card2, DateTime now, String categoria, out PdfPage page, out XGraphics gfx)
        {

            // Creates one by-country page. It reads gara.StampaOris without a null check, so
            // callers must attach one first, as StampaGriglia does.
            page = pdf.AddPage();
            page.Size = PdfSharp.PageSize.A4;
            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);
            // The category name enters the title only with StampaCategoriaTitolo.
            // FormatDescrizioneGara applies the same test, so both branches give the same result
            // as calling it directly.
            string luogo = Config.StampaCategoriaTitolo ? FormatDescrizioneGara(categoria, gara.DescrizioneGara) : (gara.DescrizioneGara);

            CreateCommon(page, gfx, gara.Luogo, luogo);
            CreateHeader(page, gfx, entryList ? "Entry List by Country" : "Start List by Country", gara, now);
            CreateStartListNationHeader(page, gfx, entryList, multidays, card2, gara.StampaOris.StampaBibEntryList, gara.StampaOris.StampaIofId, gara.StampaOris.StampaCategoriaEntryList);
            DrawPrintDate(page, gfx, now);
        }

        /// <summary>
        /// Crea la pagina per le classifiche
        /// </summary>
        private void CreatePageClassifica(PdfDocument pdf, DatiGara gara, DateTime now, bool split, string categoria, out PdfPage page, out XGraphics gfx, bool pursuit)
        {
            // Result page: the title is "Split Time" or "Result". The column header is the pursuit
            // set or, for score races, the "Points/Time" one.
            page = pdf.AddPage();
            page.Size = PdfSharp.PageSize.A4;
            gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter);

            CreateCommon(page, gfx, gara.Luogo, FormatDescrizioneGara(categoria, gara.DescrizioneGara));
            CreateHeader(page, gfx, split ? "Split Time" : "Result", gara, now);
            CreateResultClassHeader(page, gfx, pursuit, gara.TipoGara == TypeGara.Score);
            DrawPrintDate(page, gfx, now);
        }

        /// <summary>
        /// Stampa un testo a filo destro
        /// </summary>
        private void DrawTextRight(XGraphics gfx, XFont font, double x, double y, string text)
        {
            // Right alignment uses a 10 cm box that ends at x. Text ending at 12.0 cm is laid out
            // in a box from 2.0 to 12.0 cm, 0.7 cm tall. Callers therefore pass a column's right
            // edge, not its start.
            XTextFormatter tf = new XTextFormatter(gfx);
            XRect rect = new XRect(x - 10, y, 10, OFFSET_TIME_CLA_R);
            tf.Alignment = XParagraphAlignment.Right;
            tf.DrawString(text, font, XBrushes.Black, rect, XStringFormats.TopLeft);
        }

        /// <summary>
        /// Crea l'intestazione della pagina
        /// </summary>
        private void CreateHeader(PdfPage page, XGraphics gfx, String title, DatiGara gara, DateTime dataStampa)
        {
            XRect rect;
            string txt;

            // Like the print methods, this attaches a default StampaOris when it is missing, so
            // the checks below never meet null.
            if (gara.StampaOris == null)
            {
                gara.StampaOris = new DatiStampaOris();
            }
            // The race date and its start time appear top-left only when StampaDataOra is set. The
            // start time is HH:MM from TempoPartenzaSportIdent, for example "Start time: 09:05".
            if (gara.StampaOris.StampaDataOra)
            {
                // data gara in alto a sinistra
                txt = String.Format(CultureInfo.InvariantCulture, "{0:ddd dd MMM yyyy}", gara.DataGara).ToUpperInvariant();
                rect = new XRect(LEFT_MARGIN + 0.5, H2_Y, 4, ROW_HEIGHT);
                gfx.DrawString(txt, FontHeader08, XBrushes.Black, rect, XStringFormats.TopLeft);

                // orario partenza
                rect = new XRect(LEFT_MARGIN + 0.5, H2_Y + 0.4, 4, ROW_HEIGHT);
                gfx.DrawString(String.Format("Start time: {0:D2}:{1:D2}",
                    gara.TempoPartenzaSportIdent.Hours, gara.TempoPartenzaSportIdent.Minutes), FontHeader08, XBrushes.Black, rect, XStringFormats.TopLeft);
            }

            // nome griglia al centro
            rect = new XRect((page.Width.Centimeter / 2) - 5, H2_Y, 10, 0.6);
            gfx.DrawString(title, FontHeader12, XBrushes.Black, rect, XStringFormats.TopCenter);

            // The subtitle gives the print moment as "As of <DAY DD MON YYYY> at HH:mm", built
            // from the same now that DrawPrintDate uses.
            rect = new XRect((page.Width.Centimeter / 2) - 5, H2_Y + 0.5, 10, 0.6);
            string data = String.Format(CultureInfo.InvariantCulture, "{0:ddd dd MMM yyyy}", dataStampa).ToUpperInvariant();
            txt = String.Format(CultureInfo.InvariantCulture, "As of {0} at {1:HH:mm}", data, dataStampa);
            gfx.DrawString(txt, FontHeader08, XBrushes.Black, rect, XStringFormats.TopCenter);


            // A grey status box at the right of the header band shows either "REVISED" with
            // HeaderSpecificationDate, or "TEST REPORT / DO NOT / DISTRIBUTE". Any other value
            // draws nothing.
            if (gara.StampaOris.HeaderSpecification == IOCHeaderSpecification.Revised)
            {
                double yStartSpecification = H2_Y - 0.1;

                // OFFICIAL
                rect = new XRect((page.Width.Centimeter - LEFT_MARGIN) - 3.7, yStartSpecification, 3.5, 1);
                XBrush brush = new XSolidBrush(XColor.FromArgb(128, 128, 128));
                gfx.DrawRectangle(brush, rect);

                // REVISED
                rect = new XRect((page.Width.Centimeter - LEFT_MARGIN) - 3.7, yStartSpecification + 0.1, 3.5, 0.3);
                gfx.DrawString("REVISED", FontHeader10Bold, XBrushes.White, rect, XStringFormats.TopCenter);

                rect = new XRect((page.Width.Centimeter - LEFT_MARGIN) - 3.7, yStartSpecification + 0.1 + 0.45, 3.5, 0.6);
                txt = String.Format(CultureInfo.InvariantCulture, "{0:ddd dd MMM hh:mm}", gara.StampaOris.HeaderSpecificationDate).ToUpperInvariant();
                gfx.DrawString(txt, FontHeader10Bold, XBrushes.White, rect, XStringFormats.TopCenter);
            }
            else if (gara.StampaOris.HeaderSpecification == IOCHeaderSpecification.TestReport)
            {
                double yStartSpecification = H2_Y - 0.1;

                // OFFICIAL
                rect = new XRect((page.Width.Centimeter - LEFT_MARGIN) - 3.7, yStartSpecification, 3.5, 1);
                XBrush brush = new XSolidBrush(XColor.FromArgb(128, 128, 128));
                gfx.DrawRectangle(brush, rect);

                // TEST REPORT
                rect = new XRect((page.Width.Centimeter - LEFT_MARGIN) - 3.7, yStartSpecification, 3.5, 0.3);
                gfx.DrawString("TEST REPORT", FontHeader10Bold, XBrushes.White, rect, XStringFormats.TopCenter);

                rect = new XRect((page.Width.Centimeter - LEFT_MARGIN) - 3.7, yStartSpecification + 0.3, 3.5, 0.6);
                txt = String.Format(CultureInfo.InvariantCulture, "{0}", "DO NOT").ToUpperInvariant();
                gfx.DrawString(txt, FontHeader10Bold, XBrushes.White, rect, XStringFormats.TopCenter);

                rect = new XRect((page.Width.Centimeter - LEFT_MARGIN) - 3.7, yStartSpecification + 0.6, 3.5, 0.9);
                txt = String.Format(CultureInfo.InvariantCulture, "{0}", "DISTRIBUTE").ToUpperInvariant();
                gfx.DrawString(txt, FontHeader10Bold, XBrushes.White, rect, XStringFormats.TopCenter);
            }
        }

        /// <summary>
        /// Stampa intestazioni colonne categoria E/G per nazione
        /// </summary>
        private void CreateStartListNationHeader(PdfPage page, XGraphics gfx, bool entrylist, bool multidays, bool card2, bool printBibEntryList, bool iofid, bool printClass)
        {
            // The 1 cm header box starts at x = 0.8 (the left margin written as a literal) and
            // spans the usable width. Labels sit 0.3 cm down inside it.
            XRect rectHeader = new XRect(0.8, H3_Y_HEADER, page.Width.Centimeter - LEFT_MARGIN - RIGHT_MARGIN, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            gfx.DrawString("Country", FontHCol08, XBrushes.Black, 1, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Name", FontHCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_NAME, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);

            if (printBibEntryList)
            {
                gfx.DrawString("Bib", FontHCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_BIB, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }

            // The single & on two bools evaluates both sides but gives the same result as &&.
            // Class appears only in entry lists with the option on, matching the rows.
            if (printClass & entrylist)
            {
                gfx.DrawString("Class", FontHCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CAT, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
            gfx.DrawString(card2 ? "Card1 No" : "Card No", FontHCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CARD, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            if (card2)
            {
                gfx.DrawString("Card2 No", FontHCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CARD2, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
            gfx.DrawString("Date of Birth", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_DATE2 : GRIGLIA_DATE), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            if (!entrylist)
            {
                gfx.DrawString("Start time", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_START2 : GRIGLIA_START), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
            else
            {
                if (iofid)
                {
                    gfx.DrawString("IOF id", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_START2 : GRIGLIA_START), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                }

            }
            // Multi-day block: "Event" centred over 18.2 cm, a rule at 5.7 cm across the event
            // area, and five 0.8 cm columns labelled S, SR, M, L and R. The labels are fixed,
            // while StampaGriglia places X marks by the index of each project race.
            if (multidays)
            {

                gfx.DrawString("Event", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, H3_Y_HEADER, XStringFormats.TopCenter);
                gfx.DrawLine(p, GRIGLIA_EVENT_START, 5.7, GRIGLIA_EVENT_STOP, 5.7);
                gfx.DrawLine(p, GRIGLIA_EVENT_START, H3_Y_HEADER, GRIGLIA_EVENT_START, H3_Y_HEADER + 1);

                double space = 0.8;
                List<string> eventi = new List<string> { "S", "SR", "M", "L", "R" };
                for (int i = 0; i < eventi.Count; i++)
                {
                    gfx.DrawString(eventi[i], FontHCol08, XBrushes.Black, GRIGLIA_EVENT_START + (space / 2) + (i * space), 5.8, XStringFormats.TopCenter);
                    gfx.DrawLine(p, GRIGLIA_EVENT_START + (space * i), 5.7, GRIGLIA_EVENT_START + (space * i), H3_Y_HEADER + 1);
                }
            }
        }

        /// <summary>
        /// Stampa intestazioni colonne categoria EO/G per classi
        /// </summary>
        private void CreateStartListClassHeader(PdfPage page, XGraphics gfx, bool entrylist, bool card2, bool iofid)
        {
            // Labels use the same x constants that StampaGrigliaCategorie and
            // StampaOrdineGrigliaCategorie use for values. Moving a column means changing both the
            // header and the rows.
            XRect rectHeader = new XRect(LEFT_MARGIN, H3_Y_HEADER, page.Width.Centimeter - LEFT_MARGIN - RIGHT_MARGIN, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            gfx.DrawString("Name", FontHCol08, XBrushes.Black, GRIGLIA_CAT_NAME + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Country", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_NAZ2 : GRIGLIA_CAT_NAZ), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Bib", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_BIB2 : GRIGLIA_CAT_BIB), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString(card2 ? "Card1 No" : "Card No", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_CARD_2 : GRIGLIA_CAT_CARD), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            if (card2)
            {
                gfx.DrawString("Card2 No", FontHCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CAT_CARD2, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
            gfx.DrawString("Date of Birth", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_START, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            if (!entrylist)
            {
                gfx.DrawString("Start time", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
            else
            {
                if (iofid)
                {
                    gfx.DrawString("IOF Id", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                }

            }
        }

        /// <summary>
        /// Stampa intestazioni colonne categoria EO/G per classi in griglia EO in stile Universiadi
        /// </summary>
        private void CreateStartListClassHeaderUniversiadi(PdfPage page, XGraphics gfx, bool entrylist, bool card2)
        {
            // Universiadi header: a separate "Ctry" and "University" pair, with the Bib and Card
            // labels shifted right by OFFSET_TIME_R to match the extra margin in
            // StampaGrigliaCategorieUniversiadi's rows.
            XRect rectHeader = new XRect(LEFT_MARGIN, H3_Y_HEADER, page.Width.Centimeter - LEFT_MARGIN - RIGHT_MARGIN, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            gfx.DrawString("Name", FontHCol08, XBrushes.Black, GRIGLIA_CAT_NAME + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Ctry", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_NAZ2 : GRIGLIA_CAT_NAZ), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("University", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_NAZ2 : GRIGLIA_CAT_NAZ) + 1.2, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Bib", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_BIB2 : GRIGLIA_CAT_BIB) + OFFSET_TIME_R, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString(card2 ? "Card1 No" : "Card No", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_CAT_CARD_2 : GRIGLIA_CAT_CARD) + OFFSET_TIME_R, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            if (card2)
            {
                gfx.DrawString("Card2 No", FontHCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_CAT_CARD2, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
            gfx.DrawString("Date of Birth", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_START, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            if (!entrylist)
            {
                gfx.DrawString("Start time", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
        }

        /// <summary>
        /// Stampa intestazioni colonne categoria EO/G per classi
        /// </summary>
        private void CreateStartListRelayClassHeader(PdfPage page, XGraphics gfx, bool entrylist, bool card2)
        {
            // Relay start-list header. Its Bib label uses GRIGLIA_REL_BIB (12.7 cm), while
            // StampaGrigliaRelay right-aligns bibs to GRIGLIA_CAT_BIB + 0.5 (13.2 cm) from the
            // margin.
            XRect rectHeader = new XRect(LEFT_MARGIN, H3_Y_HEADER, page.Width.Centimeter - LEFT_MARGIN - RIGHT_MARGIN, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            gfx.DrawString("Name", FontHCol08, XBrushes.Black, GRIGLIA_REL_NAME + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Country", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_REL_NAZ2 : GRIGLIA_REL_NAZ), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Bib", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_REL_BIB2 : GRIGLIA_REL_BIB), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString(card2 ? "Card1 No" : "Card No", FontHCol08, XBrushes.Black, LEFT_MARGIN + (card2 ? GRIGLIA_REL_CARD_2 : GRIGLIA_REL_CARD), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            if (card2)
            {
                gfx.DrawString("Card2 No", FontHCol08, XBrushes.Black, LEFT_MARGIN + GRIGLIA_REL_CARD2, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
            gfx.DrawString("Date of Birth", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_START, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            if (!entrylist)
            {
                gfx.DrawString("Start time", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
        }

        /// <summary>
        /// Stampa intestazioni colonne categoria Classifica per classi
        /// </summary>
        private void CreateResultClassHeader(PdfPage page, XGraphics gfx, bool pursuit, bool score)
        {
            // Result header. The pursuit flag swaps the bib, date and time labels for Bib, Qual.,
            // Time and Total. The score flag renames Time to Points/Time.
            XRect rectHeader = new XRect(LEFT_MARGIN, H3_Y_HEADER, page.Width.Centimeter - LEFT_MARGIN - RIGHT_MARGIN, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            gfx.DrawString("Rank", FontHCol08, XBrushes.Black, CLA_POS + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Name", FontHCol08, XBrushes.Black, CLA_NAME + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Country", FontHCol08, XBrushes.Black, CLA_NAZ + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);

            if (pursuit)
            {
                gfx.DrawString("Bib", FontHCol08, XBrushes.Black, CLA_PURSUIT_BIB + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                gfx.DrawString("Qual.", FontHCol08, XBrushes.Black, CLA_PURSUIT_QUAL + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                gfx.DrawString("Time", FontHCol08, XBrushes.Black, CLA_PURSUIT_TIME + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                gfx.DrawString("Total", FontHCol08, XBrushes.Black, CLA_PURSUIT_TOTAL + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
            else
            {
                gfx.DrawString("Bib", FontHCol08, XBrushes.Black, CLA_BIB + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                gfx.DrawString("Date of Birth", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_START, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                if (score)
                {
                    gfx.DrawString("Points/Time", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                }
                else
                {
                    gfx.DrawString("Time", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
                }
            }
        }

        /// <summary>
        /// Stampa intestazioni colonne categoria Classifica per classi
        /// </summary>
        private void CreateResultRelayHeader(PdfPage page, XGraphics gfx)
        {
            // Header for the detailed relay results: Prog. over the cumulative times and Time over
            // the leg and total times.
            XRect rectHeader = new XRect(LEFT_MARGIN, H3_Y_HEADER, page.Width.Centimeter - LEFT_MARGIN - RIGHT_MARGIN, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            gfx.DrawString("Rank", FontHCol08, XBrushes.Black, CLA_REL_POS + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Name", FontHCol08, XBrushes.Black, CLA_REL_NAME + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Country", FontHCol08, XBrushes.Black, CLA_REL_NAZ + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Bib", FontHCol08, XBrushes.Black, CLA_REL_BIB + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Prog.", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_START, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Time", FontHCol08, XBrushes.Black, GRIGLIA_EVENT_X, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
        }

        /// <summary>
        /// Stampa intestazioni colonne categoria Classifica per classi
        /// </summary>
        private void CreateResultRelaySimpleHeader(PdfPage page, XGraphics gfx)
        {
            // Header for the one-line relay layouts, also used above the relay split grids.
            XRect rectHeader = new XRect(LEFT_MARGIN, H3_Y_HEADER, page.Width.Centimeter - LEFT_MARGIN - RIGHT_MARGIN, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            gfx.DrawString("Pos.", FontHCol08, XBrushes.Black, CLA_REL_S_POS + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Name", FontHCol08, XBrushes.Black, CLA_REL_S_NAME + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Country", FontHCol08, XBrushes.Black, CLA_REL_S_NAZ + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            gfx.DrawString("Time", FontHCol08, XBrushes.Black, CLA_REL_S_TIME + LEFT_MARGIN, H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
        }

        /// <summary>
        /// Stampa la griglia di partenza per ordine
        /// </summary>
        private void CreateStartListOrderClassHeader(PdfPage page, XGraphics gfx, int atletiPerRiga, bool sinistra)
        {

            XRect rectHeader = new XRect(LEFT_MARGIN, H3_Y_HEADER, page.Width.Centimeter - LEFT_MARGIN - RIGHT_MARGIN, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            // Column labels are spaced at 21 / (atletiPerRiga + 1) cm, so three per row puts them
            // at 5.25, 10.5 and 15.75 cm. sinistra numbers them right to left, so the leftmost
            // label reads 3.
            double w = 21d / (atletiPerRiga + 1);

            for (int j = 1; j <= atletiPerRiga; j++)
            {
                string name = j.ToString();
                if (sinistra)
                {
                    name = (atletiPerRiga - j + 1).ToString();
                }
                gfx.DrawString(name, FontHCol08, XBrushes.Black, (w * j), H3_Y_HEADER + 0.3, XStringFormats.TopLeft);
            }
        }

        /// <summary>
        /// Stampa la legenda per la stampa degli split
        /// </summary>
        private void CreateLegendSplit(PdfPage page, XGraphics gfx)
        {
            // A 1 cm box at LEGEND_Y with a sample cell. The left part shows a right-aligned "X"
            // for the sequence number and "XX" for the control code; the right part explains each
            // time line in PrintSplit's cells.
            XRect rectHeader = new XRect(0.8, LEGEND_Y, page.Width.Centimeter - 0.8 - 0.8, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            double startY = LEGEND_Y;
            int offsetX = 5;

            gfx.DrawString("LEGEND", FontLegendTitle, XBrushes.Black, 1.0, 24.9, XStringFormats.TopLeft);

            DrawTextRight(gfx, FontSplit, LEFT_MARGIN + offsetX + 0.3, startY, "Sequence Prog.-> X");

            DrawTextRight(gfx, FontSplit, LEFT_MARGIN + offsetX + 0.3, startY + 0.3, "Point Code-> XX");

            gfx.DrawString("xx:xx (xx) <- Split time and partial position", FontSplit, XBrushes.Black, LEFT_MARGIN + offsetX + ROW_HEIGHT, startY, XStringFormats.TopLeft);


            gfx.DrawString("xx:xx (xx) <- Progressive time and temporary position", FontSplit, XBrushes.Black, LEFT_MARGIN + offsetX + ROW_HEIGHT, startY + 0.3, XStringFormats.TopLeft);

            gfx.DrawString("xx:xx      <- Estimated time error", FontSplit, XBrushes.Black, LEFT_MARGIN + offsetX + ROW_HEIGHT, startY + 0.6, XStringFormats.TopLeft);
        }

        /// <summary>
        /// Creazione legenda per condizioni meteo e note
        /// </summary>
        private void CreateLegendWeather(PdfPage page, XGraphics gfx, DatiStampaOris opt)
        {
            // Weather and notes legend, 1 cm tall at LEGEND_Y. The weather items share one line,
            // with x advancing by fixed amounts after each label and value.
            XRect rectHeader = new XRect(0.8, LEGEND_Y, page.Width.Centimeter - 0.8 - 0.8, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            double startY = LEGEND_Y;
            double offsetX = 0.2;

            // Conditions come first, then the optional snow condition and snow temperature, then
            // the air temperature. startY moves down 0.5 cm before this line and again after it.
            if (opt.StampaMeteo)
            {
                gfx.DrawString("Conditions on course:", FontLegendTitle, XBrushes.Black, 1.0, 24.9, XStringFormats.TopLeft);
                startY += 0.5;
                gfx.DrawString(opt.Condizioni, FontSplit, XBrushes.Black, LEFT_MARGIN + offsetX, startY + ROW_HEIGHT / 8, XStringFormats.TopLeft);
                offsetX += 1.5;

                if (opt.StampaMeteoNeve)
                {
                    gfx.DrawString("Snow condition:", FontLegendTitle, XBrushes.Black, LEFT_MARGIN + offsetX, startY, XStringFormats.TopLeft);
                    offsetX += 2;
                    gfx.DrawString(opt.CondizioniNeve, FontSplit, XBrushes.Black, LEFT_MARGIN + offsetX, startY + ROW_HEIGHT / 8, XStringFormats.TopLeft);
                    offsetX += 2;

                    gfx.DrawString("Snow Temperature:", FontLegendTitle, XBrushes.Black, LEFT_MARGIN + offsetX, startY, XStringFormats.TopLeft);
                    offsetX += 2.2;
                    gfx.DrawString(opt.GetTemperaturaNeve(), FontSplit, XBrushes.Black, LEFT_MARGIN + offsetX, startY + ROW_HEIGHT / 8, XStringFormats.TopLeft);
                    offsetX += 2;
                }
                gfx.DrawString("Air Temperature:", FontLegendTitle, XBrushes.Black, LEFT_MARGIN + offsetX, startY, XStringFormats.TopLeft);
                offsetX += 2;

                gfx.DrawString(opt.GetTemperaturaAria(), FontSplit, XBrushes.Black, LEFT_MARGIN + offsetX, startY + ROW_HEIGHT / 8, XStringFormats.TopLeft);
                startY += 0.5;
            }

            // Notes start at offset 0.2 again. They sit 1 cm below the box top when weather was
            // printed, otherwise at its top.
            if (opt.StampaNote)
            {
                offsetX = 0.2;
                gfx.DrawString(opt.Note, FontSplit, XBrushes.Black, LEFT_MARGIN + offsetX, startY + ROW_HEIGHT / 8, XStringFormats.TopLeft);
            }

        }

        /// <summary>
        /// Crea la legenda della griglia multigara
        /// </summary>
        private void CreateLegendMD(PdfPage page, XGraphics gfx)
        {
            // Fixed legend for the five event columns. It does not depend on which races the
            // project contains.
            XRect rectHeader = new XRect(0.8, LEGEND_Y, page.Width.Centimeter - 0.8 - 0.8, 1);
            XPen p = new XPen(XColors.Black, 0.03);
            gfx.DrawRectangle(p, rectHeader);

            gfx.DrawString("LEGEND", FontLegendTitle, XBrushes.Black, 1.0, 24.9, XStringFormats.TopLeft);

            gfx.DrawString("S", FontLegendTextGrassetto, XBrushes.Black, 0.8 + 3, 25.0, XStringFormats.TopLeft);
            gfx.DrawString("SR", FontLegendTextGrassetto, XBrushes.Black, 0.8 + 3, 25.4, XStringFormats.TopLeft);

            gfx.DrawString("M", FontLegendTextGrassetto, XBrushes.Black, 0.8 + 7, 25.0, XStringFormats.TopLeft);
            gfx.DrawString("L", FontLegendTextGrassetto, XBrushes.Black, 0.8 + 7, 25.4, XStringFormats.TopLeft);

            gfx.DrawString("R", FontLegendTextGrassetto, XBrushes.Black, 0.8 + 11, 25.0, XStringFormats.TopLeft);

            gfx.DrawString("Sprint", FontLegendText, XBrushes.Black, 0.8 + 3.5, 25.0, XStringFormats.TopLeft);
            gfx.DrawString("Sprint Relay", FontLegendText, XBrushes.Black, 0.8 + 3.5, 25.4, XStringFormats.TopLeft);

            gfx.DrawString("Middle", FontLegendText, XBrushes.Black, 0.8 + 7.5, 25.0, XStringFormats.TopLeft);
            gfx.DrawString("Long", FontLegendText, XBrushes.Black, 0.8 + 7.5, 25.4, XStringFormats.TopLeft);

            gfx.DrawString("Relay", FontLegendText, XBrushes.Black, 0.8 + 11.5, 25.0, XStringFormats.TopLeft);

        }

        #endregion

        #region Class

        /// <summary>
        /// Restituisce il numero di riche necessarie per stampare lo split
        /// </summary>
        /// <param name="numeroPunti"></param>
        /// <returns></returns>
        public int GetNumeroRighe(int numeroPunti)
        {
            // Counts rows of ten cells, including the finish cell: n controls need ceil((n + 1) /
            // 10) rows, at least one. So 9 controls give 1 row, 10 give 2, and 0 gives 1.
            int numeroRighe = 1;
            numeroPunti++;
            for (int i = 10; numeroPunti > i; i += 10)
            {
                numeroRighe++;
            }
            return numeroRighe;
        }

        /// <summary>
        /// Ritorna la y da cui continuare la stampa
        /// </summary>
        public double PrintSplit(XGraphics gfx, PdfPage page, DatiGara gara, DatiAtleta atleta, DatiCategoria cat, double startY)
        {
            // Positions are hidden when the category has more than one course. Without a category,
            // the race-level MultiPercorso decides.
            bool multiPercorso = gara.MultiPercorso;

            if (cat != null)
            {
                multiPercorso = cat.Percorsi.Count > 1;
            }

            // centro dei due righi di split
            double y = startY;

            int numPunti = atleta.NumeroPunti;

            XPen p = new XPen(XColors.LightGray, 0.02);

            // Split i goes to column i % 10 and row floor(i / 10), with rows 0.9 cm apart and
            // cells 1.7 cm apart. Split 13 therefore sits in row 1, column 3, with its times
            // ending at 0.8 + 3 × 1.7 + 2.5 + 1 = 9.4 cm. Each cell shows sequence and control
            // code on its left, split and progressive times with positions on its right, and an
            // optional error time on a third line.
            for (int i = 0; i < atleta.Splits.Count; i++)
            {
                DatiSplit split = atleta.Splits[i];

                int j = i % 10;

                y = startY + ((0.9) * Math.Floor(i / 10.0));

                // A light rule opens each row of ten.
                if (j == 0)
                {
                    gfx.DrawLine(p, 3.3, y, page.Width.Centimeter - LEFT_MARGIN, y);
                }

                XFont fontGrassetto;
                // Control codes are bold when the punch is Corretto and struck out when not. In
                // multi-course races, checked at race level here, every code uses the plain font.
                if (gara.MultiPercorso)
                {
                    fontGrassetto = FontSplit;
                }
                else
                {
                    if (split.Corretto)
                    {
                        fontGrassetto = FontSplitGrassetto;
                    }
                    else
                    {
                        fontGrassetto = FontSplitBarrato;
                    }
                }

                // sequenza
                DrawTextRight(gfx, FontSplitItalic, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 0.3, y, String.Format("{0}", i + 1));

                // punto
                DrawTextRight(gfx, fontGrassetto, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 0.3, y + 0.3, String.Format("{0}", split.Punto));

                // tempo e posizione attraversamento
                string pos;
                if (multiPercorso)
                {
                    pos = "";
                }
                else
                {
                    // The split position prints only when positive and the split is not flagged
                    // Attraversamento; otherwise "(-)". Multi-course categories print no position
                    // at all.
                    if (split.PosSplit > 0 && !split.Attraversamento)
                    {
                        pos = String.Format("({0})", split.PosSplit);
                    }
                    else
                    {
                        pos = "(-)";
                    }
                }

                if (split.TimeSplit.TotalSeconds > 0)
                {

                    string formatted = FormatSplitTime(split.TimeSplit);
                    // Times of six or more characters, meaning 100 minutes or more such as
                    // "100:05", use the smaller FontSplitMin.
                    XFont font = formatted.Length >= 6 ? FontSplitMin : FontSplit;

                    DrawTextRight(gfx, font, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1, y, formatted);
                    if (!String.IsNullOrEmpty(pos))
                    {
                        gfx.DrawString(pos, FontSplit, XBrushes.Black, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1 + 0.1, y, XStringFormats.TopLeft);
                    }

                }
                else
                {
                    DrawTextRight(gfx, FontSplit, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1, y, "-:--");
                }

                // tempo e posizione progressivo
                if (multiPercorso)
                {
                    pos = "";
                }
                else
                {
                    // The progressive position follows the same rule without the Attraversamento
                    // test: a positive PosProgress or "(-)".
                    if (split.PosProgress > 0)
                    {
                        pos = String.Format("({0})", split.PosProgress);
                    }
                    else
                    {
                        pos = "(-)";
                    }
                }

                if (split.TimeProgress.TotalSeconds > 0)
                {
                    string formatted = FormatSplitTime(split.TimeProgress);
                    XFont font = formatted.Length >= 6 ? FontSplitMin : FontSplit;

                    DrawTextRight(gfx, font, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1, y + 0.3, formatted);
                    if (!String.IsNullOrEmpty(pos))
                    {
                        gfx.DrawString(pos, FontSplit, XBrushes.Black, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1 + 0.1, y + 0.3, XStringFormats.TopLeft);
                    }
                }
                else
                {
                    DrawTextRight(gfx, FontSplit, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1, y + 0.3, "-:--");
                }

                // Requires MyData["StampaErrore"] to hold a bool, as StampaClassifica stores
                // before calling. An error time is shown only for splits with a positive entry in
                // TempiErrore.
                if ((bool)atleta.MyData["StampaErrore"])
                {
                    if (i < atleta.TempiErrore.Length && atleta.TempiErrore[i] > 0)
                    {

                        TimeSpan ts = TimeSpan.FromSeconds(atleta.TempiErrore[i]);
                        string formatted = FormatSplitTime(ts);

                        DrawTextRight(gfx, FontSplitItalic, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1, y + 0.6, formatted);

                    }
                }
            }

            // Closing rule 0.9 cm below the top of the last row of splits.
            gfx.DrawLine(p, 3.3, y + 0.9, page.Width.Centimeter - 0.8, y + 0.9);

            // FIN
            double x = (numPunti % 10) * 1.7;
            // The finish cell takes the slot after the last control, index NumeroPunti. With 12
            // controls it lands in row 1, column 2, showing ">>", "FIN", the final sprint time and
            // the total time.
            y = startY + ((0.9) * Math.Floor(atleta.NumeroPunti / 10.0));

            DrawTextRight(gfx, FontSplitItalic, LEFT_MARGIN + x + SPLIT_X + 0.3, y, ">>");

            DrawTextRight(gfx, multiPercorso ? FontSplit : FontSplitGrassetto, LEFT_MARGIN + x + SPLIT_X + 0.3, y + 0.3, "FIN");

            // tempo attraversamento
            if (atleta.TempoSprintFinale.TotalSeconds > 0)
            {

                string formatted = FormatSplitTime(atleta.TempoSprintFinale);
                XFont font = formatted.Length >= 6 ? FontSplitMin : FontSplit;
                DrawTextRight(gfx, font, LEFT_MARGIN + x + SPLIT_X + 1, y, formatted);
            }
            else
            {
                DrawTextRight(gfx, FontSplit, LEFT_MARGIN + x + SPLIT_X + 1, y, "-:--");
            }

            // progressivo
            if (atleta.TempoTotale.TotalSeconds > 0)
            {
                string formatted = FormatSplitTime(atleta.TempoTotale);
                XFont font = formatted.Length >= 6 ? FontSplitMin : FontSplit;
                DrawTextRight(gfx, font, LEFT_MARGIN + x + SPLIT_X + 1, y + 0.3, formatted);
            }
            else
            {
                DrawTextRight(gfx, FontSplit, LEFT_MARGIN + x + SPLIT_X + 1, y + 0.3, "-:--");
            }

            // Returns a y 1.1 cm below the top of the finish row, where the caller continues.
            return y + 1.1;
        }

        /// <summary>
        /// Ritorna la y da cui continuare la stampa
        /// </summary>
        public double PrintStaffettaSplit(XGraphics gfx, PdfPage page, DatiGara gara, DatiStaffetta staffetta, double startY)
        {
            // Recomputes the team's combined splits and draws them ten per row like PrintSplit.
            // The differences are 0.6 cm rows, no positions, no finish cell, and a black vertical
            // bar before each cell.
            staffetta.CalcolaSplitFM();
            int tot = staffetta.SplitFM.Count;

            // centro dei due righi di split
            double y = startY;

            XPen thinLine = new XPen(XColors.LightGray, 0.02);
            XPen thickLine = new XPen(XColors.Black, 0.02);

            for (int i = 0; i < tot; i++)
            {
                DatiSplit split = staffetta.SplitFM[i];

                int j = i % 10;

                // Row r starts 0.6 × r cm below startY; only two lines (split and progressive) are
                // used per cell.
                y = startY + ((0.6) * Math.Floor(i / 10.0));

                if (j == 0)
                {
                    gfx.DrawLine(thinLine, 3, y, page.Width.Centimeter - LEFT_MARGIN, y);
                }

                XFont fontGrassetto;
                if (gara.MultiPercorso)
                {
                    fontGrassetto = FontSplit;
                }
                else
                {
                    if (split.Corretto)
                    {
                        fontGrassetto = FontSplitGrassetto;
                    }
                    else
                    {
                        fontGrassetto = FontSplitBarrato;
                    }
                }

                // separatore tra i punti
                double altezza = 0.6;

                // The bar stands 0.3 cm left of the cell's sequence area and spans the row's 0.6
                // cm height.
                double xcambioAtleta = (LEFT_MARGIN + j * SPLIT_SPACE) + SPLIT_X - 0.3;
                gfx.DrawLine(thickLine, xcambioAtleta, y, xcambioAtleta, y + altezza);

                // sequenza
                DrawTextRight(gfx, FontSplitItalic, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 0.3, y, String.Format("{0}", i + 1));

                // punto
                DrawTextRight(gfx, fontGrassetto, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 0.3, y + 0.3, String.Format("{0}", split.Punto));

                // tempo attraversamento
                if (split.TimeSplit.TotalSeconds > 0)
                {

                    string formatted = FormatSplitTime(split.TimeSplit);
                    XFont font = formatted.Length >= 6 ? FontSplitMin : FontSplit;

                    DrawTextRight(gfx, font, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1, y, formatted);
                }
                else
                {
                    DrawTextRight(gfx, FontSplit, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1, y, "-:--");
                }

                if (split.TimeProgress.TotalSeconds > 0)
                {
                    string formatted = FormatSplitTime(split.TimeProgress);
                    XFont font = formatted.Length >= 6 ? FontSplitMin : FontSplit;

                    DrawTextRight(gfx, font, LEFT_MARGIN + (j * 1.7) + SPLIT_X + 1, y + 0.3, formatted);
                }
                else
                {
                    DrawTextRight(gfx, FontSplit, LEFT_MARGIN + j * 1.7 + SPLIT_X + 1, y + 0.3, "-:--");
                }
            }

            gfx.DrawLine(thinLine, 3, y + 0.6, page.Width.Centimeter - 0.8, y + 0.6);

            // fine barra nome staffetta
            y = startY + (0.6 * Math.Floor(tot / 10.0));

            // Returns startY + 0.6 × floor(tot / 10) + 1.1, so 25 splits give startY + 2.3.
            return y + 1.1;
        }

        #endregion

        /// <summary>
        /// Ritorna il nome della societa`
        /// </summary>
        public string GetNomeSocieta(XGraphics gfx, DatiAtleta atleta, double max)
        {
            // Same as the four-argument overload, with no prefix.
            return GetNomeSocieta(gfx, atleta, max, "");
        }

        public string GetNomeSocieta(XGraphics gfx, DatiAtleta atleta, double max, string prefix)
        {
            // Builds prefix + "NATION - club", then drops one character at a time from the end
            // until its width in FontCol08 is at most max cm. The width is measured in FontCol08
            // even where callers draw the label in another font.
            String soc = String.Format("{2}{0} - {1}", atleta.NazioneSocieta, atleta.Societa, prefix);
            while (gfx.MeasureString(soc, FontCol08, XStringFormats.TopLeft).Width > max)
            {
                soc = soc.Substring(0, soc.Length - 1);
            }
            return soc;
        }

        public string TroncaStringa(XGraphics gfx, string text, double max)
        {
            // Shortens the text until it fits max cm in FontCol08, then appends "..." if anything
            // was removed. The ellipsis is not part of the measurement, so a cut result is wider
            // than max by its width.
            bool troncata = false;
            while (gfx.MeasureString(text, FontCol08, XStringFormats.TopLeft).Width > max)
            {
                text = text.Substring(0, text.Length - 1);
                troncata = true;
            }

            return String.Format("{0}{1}", text, troncata ? "..." : "");
        }

        private String FormatBirthDate(DateTime dt)
        {
            // A date in the current UTC year prints blank. Any other date prints with the
            // invariant pattern "dd MMM yyyy", upper-cased.
            if (dt.Year == DateTime.UtcNow.Year)
                return "";
            return String.Format(CultureInfo.InvariantCulture, "{0:dd MMM yyyy}", dt).ToUpperInvariant();
        }

        private String FormatDescrizioneGara(String categoria, String descrizioneGara)
        {
            // With StampaCategoriaTitolo the category name is put in front, separated by a space,
            // so an empty category leaves a leading space.
            if (Config.StampaCategoriaTitolo)
                return String.Format("{0} {1}", categoria, descrizioneGara);

            return descrizioneGara;
        }

        private String ResultTextTime(TypeSituazione situazione, TimeSpan time)
        {
            // A ranked result (CLA) becomes a formatted time. Every other listed status maps to
            // fixed English text, and any unlisted value prints "Cancelled".
            switch (situazione)
            {
                case TypeSituazione.CLA:
                    return FormatFinalTime(time);
                case TypeSituazione.PAR:
                    return "Inactive";
                case TypeSituazione.FTM:
                    return "Over Time";
                case TypeSituazione.NPA:
                    return "Did Not Start";
                case TypeSituazione.ERR:
                    return "Wrong Punch";
                case TypeSituazione.MAN:
                    return "Missing Punch";
                case TypeSituazione.RIT:
                    return "Did Not Finish";
                case TypeSituazione.SQU:
                    return "Disqualified";
                case TypeSituazione.DIS:
                    return "NotCompeting";
                case TypeSituazione.GAR:
                    return "Active";
                default:
                    return "Cancelled";
            }
        }

        /// <summary>
        /// Formatta un tempo per la stampa della griglia di partenza
        /// </summary>
        private String FormatStartTime(TimeSpan ts, bool printSeconds)
        {
            // Uses the Hours component without padding, so 9:05:30 prints as "9:05:30" or "9:05".
            // The Days component is not shown.
            if (printSeconds)
                return String.Format("{0}:{1:D2}:{2:D2}", ts.Hours, ts.Minutes, ts.Seconds);
            else
                return String.Format("{0}:{1:D2}", ts.Hours, ts.Minutes);
        }

        /// <summary>
        /// Formatta un tempo per la stampa dello split
        /// </summary>
        private String FormatSplitTime(TimeSpan ts)
        {
            // Minutes are counted across hours, so 1:02:03 becomes "62:03". Days are not included.
            return String.Format("{0}:{1:D2}", ts.Hours * 60 + ts.Minutes, ts.Seconds);
        }

        private String FormatFinalTime(TimeSpan ts)
        {
            String decimi = "";
            // With StampaDecimi, tenths are appended after a dot, truncated from the milliseconds:
            // 450 ms gives ".4".
            if (MyEngine.Instance.Opzioni.StampaDecimi)
            {
                decimi = string.Format(".{0:D1}", (ts.Milliseconds / 100).ToString());
            }

            // Hours appear only when non-zero: 1:02:03 prints as "1:02:03", and 45:07 as "45:07",
            // each followed by the tenths when enabled.
            if (ts.Hours > 0)
            {
                return String.Format("{0}:{1:D2}:{2:D2}{3:D1}", ts.Hours, ts.Minutes, ts.Seconds, decimi);
            }
            else
            {
                return String.Format("{0}:{1:D2}{2:D1}", ts.Minutes, ts.Seconds, decimi);
            }
        }

        #region Foto

        /// <summary>
        /// Stampa la foto 
        /// </summary>
        /// <param name="gfx"></param>
        /// <param name="wre">Numero di WRE</param>
        /// <param name="x"></param>
        /// <param name="y"></param>
        public void DrawFoto(XGraphics gfx, string wre, double x, double y)
        {

            // Se non ho la foto carico foto vuota
            if (ImgVuota == null)
            {
                // The placeholder photo is decoded from the assembly's resources on the first call
                // and reused afterwards.
                ImgVuota = XImageGdi.FromGdiPlusImage(ImgLib.GetResImage(GetType().Assembly, "Obterex.Prints.IOC.Images.FotoVuota.png"));
            }
            XImage img = ImgVuota;

            // The photo file is "<wre>.jpg" with the WRE value trimmed, looked up in the Custom
            // folder first and then in the main photo folder. An empty WRE or a missing file keeps
            // the placeholder.
            if (!String.IsNullOrEmpty(wre))
            {
                wre = wre.Trim();
                string filename = String.Format("{0}.jpg", wre);
                string fotoFile = Path.Combine(PhotoCustomDir, filename);
                if (!File.Exists(fotoFile))
                {
                    fotoFile = Path.Combine(PhotoDir, filename);
                }

                if (File.Exists(fotoFile))
                {
                    img = XImage.FromFile(fotoFile);
                }
            }


            // The image is fitted into a 4 × 4 cm square keeping its aspect ratio, centred along
            // the shorter side. An 800 × 600 px landscape image gets height 4 / 800 × 600 = 3 cm
            // and offsetY 0.5 cm; a 600 × 800 portrait one gets width 3 cm and offsetX 0.5 cm.
            // Square images fill the box.
            double newWidth = SIDE_FOTO;
            double newHeight = SIDE_FOTO;
            double offsetX = 0;
            double offsetY = 0;

            // se la foto è landscape
            if (img.PixelWidth > img.PixelHeight)
            {
                newHeight = newWidth / img.PixelWidth * img.PixelHeight;
                offsetY = (SIDE_FOTO - newHeight) / 2;
            }
            else if (img.PixelWidth != img.PixelHeight)
            {
                newWidth = newHeight / img.PixelHeight * img.PixelWidth;
                offsetX = (SIDE_FOTO - newWidth) / 2;
            }


            gfx.DrawImage(img, offsetX + x, offsetY + y, newWidth, newHeight);
        }

        #endregion


        /// <summary>
        /// Forgets the cached logo XImages so that CreateCommon rebuilds them from the current
        /// Config on the next page.
        /// </summary>
        private void ResetImages()
        {
            LogoImage = null;
            LogoSport = null;
            LogoSponsor = null;
            LogoObterex = null;
        }

        /// <summary>
        /// Resource images keep their name. File images are resolved against the project's Oris
        /// folder, and ImageName is replaced by the full path only if that file exists, so a
        /// missing file leaves the stored name unchanged.
        /// </summary>
        private void LoadImage(DatiProgetto progetto, IOCImage image)
        {
            if (image.ResImage)
                return;

            string fileName = progetto.GetOrisPath(image.ImageName);
            if (File.Exists(fileName))
            {
                image.ImageName = fileName;
            }
        }

        #endregion

        /// <summary>
        /// The single instance, created when the class is first used. Its constructor extracts the
        /// fonts and reads MyEngine.Instance at that moment.
        /// </summary>
        public static IOC Instance = new IOC();
    }
}
