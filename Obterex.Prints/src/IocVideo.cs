/*
 * Renders 1920x1080 PNG frames for on-screen display of a race: paged start lists and result lists
 * for athletes and relay teams, plus several podium layouts built from the ranking. Each
 * Bitmap-returning Export method creates a fresh canvas and first calls PrintBackground, which
 * draws the background, the title bar and the upper title lines. A podium layout then paints its
 * own background over the list area before drawing rows, flags and times. Brushes, fonts, the
 * nation list and a flag cache are built in the constructor and reused by every frame. List pages
 * hold ten rows starting at startid, and the matching GetMax method returns the total so callers
 * can advance startid by ten. Text containing ideographs switches to a smaller font variant
 * through GetFont.
 */
namespace Obterex.Prints
{
    using Evnovo;
    using Evnovo.Nations;
    using Obterex.Engine;
    using Obterex.Engine.Dati;
    using Obterex.Engine.Enums;
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.Drawing.Text;
    using System.IO;

    /// <summary>
    /// One instance holds the drawing resources for one IOCPrintConfig. Colors are copied into
    /// brushes once, so changing Config colors later has no effect on an existing instance, while
    /// Config flags and images are read again on every draw.
    /// </summary>
    public class IocVideo
    {
        #region Const

        /// <summary>
        /// Canvas size used by every export; all x coordinates below assume this 1920-pixel width.
        /// </summary>
        private const int WIDTH = 1920;
        private const int HEIGHT = 1080;
        /// <summary>
        /// Size of the flags in list rows; GetFlagImage builds and caches flags at exactly this
        /// size.
        /// </summary>
        private const int FLAG_WIDTH = 90;
        private const int FLAG_HEIGHT = 60;
        private const int FONT_SIZE_TITLE = 54;
        private const int FONT_SIZE_TITLE_1 = 70;
        private const int FONT_SIZE_TITLE_2 = 60;
        private const int FONT_SIZE_TEXT = 56;
        private const int FONT_SIZE_TEXT_PODIUM = 66;
        private const int FONT_SIZE_TEXT_PODIUM_D = 56;
        /// <summary>
        /// List rows are ROW_HEIGHT apart, so row i of a page starts at 390 + i*66 and the tenth
        /// row (i=9) starts at 984 and ends at 1050, inside the 1080 canvas. The alternating
        /// stripes use twice this step, giving 390, 522, 654, 786 and 918 for the five stripes.
        /// </summary>
        private const int ROW_HEIGHT = 66;
        private const int ROWS_START = 390;
        private const int FLAG_X = 188;
        private const int X_NAME = 320;
        private const int X_NAZ = 1260;
        /// <summary>
        /// Right edge of the time column: times are drawn at X_TIME minus their measured width, so
        /// they end flush at x=1860.
        /// </summary>
        private const int X_TIME = 1860;
        /// <summary>
        /// A 60-pixel flag in a 66-pixel row moved down 3 pixels leaves 3 pixels above and below
        /// it.
        /// </summary>
        private const int FLAG_Y_OFFSET = 3;

        /// <summary>
        /// Centre of the position column: position text is drawn at X_CLA_POS minus half its width,
        /// so "12" and "3" share the same centre.
        /// </summary>
        private const int X_CLA_POS = 90;
        private const int X_CLA_FLAG = 188;
        private const int X_CLA_NAME = 320;
        private const int X_CLA_NAZ = 1260;
        private const int X_CLA_TIME = 1860;

        /// <summary>
        /// Podium rows start at ROW_START_PODIUM and are 160 pixels apart, giving rows at 460, 620
        /// and 780 for first, second and third place.
        /// </summary>
        private const int ROW_HEIGHT_PODIUM = 160;
        /// <summary>
        /// Row step for the double and six-place podiums; ExportPodiumDouble moves the second
        /// category down four of these steps (320 pixels).
        /// </summary>
        private const int ROW_HEIGHT_PODIUM_D = 80;
        private const int X_POD_FLAG = 1068;
        private const int X_POD_NAME = 244;
        private const int X_POD_NAZ = 1244;
        private const int X_POD_TIME = 1726;
        /// <summary>
        /// Podium flags are 131x87 and are drawn 3+33 pixels below the row top, which leaves 36
        /// pixels above and 37 below in a 160-pixel row.
        /// </summary>
        private const int FLAG_WIDTH_POD = 131;
        private const int FLAG_HEIGHT_POD = 87;
        private const int ROW_START_PODIUM = 460;

        /// <summary>
        /// Size of the single big flag per place in the Podium2 layouts, passed to
        /// GetFlagImagePodium so the flag is rendered at its final size.
        /// </summary>
        private const int FLAG_BIG_W = 590;
        private const int FLAG_BIG_H = 396;

        #endregion

        #region Variables

        private Color BackgroundColor;

        private Brush BackgroundBrush;

        private Color TitleColor;

        private Brush TitleBrush;

        private Color TextColor;

        private Brush TextBrush;

        private Color TitleTextColor;

        private Brush TitleTextBrush;

        /// <summary>
        /// Horizontal gradient shared by every list stripe and podium stripe; built once in the
        /// constructor.
        /// </summary>
        private Brush RowBrush;

        /// <summary>
        /// Holds the font loaded from the embedded resource; only Families[0] is used to build the
        /// fonts below.
        /// </summary>
        private PrivateFontCollection FontCollection;

        /// <summary>
        /// Each font has a plain variant and a _CH variant; GetFont picks the _CH one when the text
        /// contains ideographs. Most _CH variants are 0.6 of the base size, for example TitleFont
        /// 54 gives TitleFont_CH 32.4.
        /// </summary>
        private Font TitleFont;
        private Font TitleFont_CH;

        private Font TextFont;
        private Font TextFontCH;

        private Font TextFontPodium;

        private Font TextFontPodiumD;
        private Font TextFontPodiumD_CH;
        /// <summary>
        /// Smallest variant, 56 * 0.6 * 0.7 = 23.52, used only for category names of five or more
        /// characters that contain ideographs.
        /// </summary>
        private Font TextFontPodiumD_CH_R;

        private Font TitleFont1;
        private Font TitleFont2;

        private Font TitleFont1_CH;
        private Font TitleFont2_CH;

        private Brush TitleBrush1;
        private Brush TitleBrush2;

        /// <summary>
        /// Loaded once in the constructor; the flag lookups scan it for an entry whose IsoA3 or IOC
        /// code equals the nation code stored on the athlete.
        /// </summary>
        private List<DatiNazione> NazioniISO;

        /// <summary>
        /// Public so callers can read it; background, logo and medal images and the print switches
        /// are read from it at draw time.
        /// </summary>
        public IOCPrintConfig Config;

        /// <summary>
        /// Cache of list-size flags keyed by the nation code exactly as passed in; only
        /// successfully built flags are stored, so an unknown or failing code is searched again on
        /// every call.
        /// </summary>
        private Dictionary<string, Image> Flags = new Dictionary<string, Image>();

        /// <summary>
        /// When true the timing logo is drawn whenever LogoTiming has an image; when false it also
        /// needs Config.PrintObterex.
        /// </summary>
        private bool LogoObterexObbligatorio = true;

        #endregion

        #region Public methods

        /// <summary>
        /// Builds every brush and font up front so the export methods only draw. The font resource
        /// must load and the nation list must be available before any export runs.
        /// </summary>
        public IocVideo(IOCPrintConfig config)
        {
            Config = config;

            this.BackgroundColor = config.BackgroundColor;

            this.BackgroundBrush = new SolidBrush(BackgroundColor);

            this.TitleColor = config.TitleColor;

            this.TitleBrush = new SolidBrush(TitleColor);

            // The gradient runs from x=0 to x=WIDTH, so RowColor1 shows at the left edge and
            // RowColor2 at the right edge of every stripe.
            this.RowBrush = new System.Drawing.Drawing2D.LinearGradientBrush(new Point(0, 0), new Point(WIDTH, 0), config.RowColor1, config.RowColor2);

            this.TextColor = config.TextColor;

            this.TextBrush = new SolidBrush(TextColor);

            this.TitleTextColor = config.TextTitleColor;

            this.TitleTextBrush = new SolidBrush(TitleTextColor);

            // TitleBrush1 and TitleBrush2 color the two upper title lines drawn at y=30 and y=140.
            this.TitleBrush1 = new SolidBrush(config.TextTitleColor1);

            this.TitleBrush2 = new SolidBrush(config.TextTitleColor2);

            this.FontCollection = new PrivateFontCollection();

            var list = new List<string>
            {
                "Obterex.Prints.IOC.Fonts.Jaldi-Bold.ttf",
            };

            foreach (var item in list)
            {
                // AddFontFile needs a path on disk, so each embedded font is first written to a
                // new temporary file.
                var resFile = Path.GetTempFileName();

                Evnovo.Utils.Instance.SaveResourceFile(this.GetType().Assembly, item, resFile);

                this.FontCollection.AddFontFile(resFile);
            }

            // Scale applied to build the _CH font variants from the base sizes.
            var zoomJAP = .6f;

            // libgdiplus (Mono) draws a private font as empty boxes: where a family of the same
            // name is installed (the font that stands in for it), that one is drawn.
            var family = this.FontCollection.Families[0];
            // The match is by exact family name; FontFamily(name) then resolves the installed
            // family instead of the private one. Families[0] requires the loop above to have added
            // at least one font.
            if (Array.Exists(new InstalledFontCollection().Families, f => f.Name == family.Name))
                family = new FontFamily(family.Name);

            this.TitleFont = new Font(family, FONT_SIZE_TITLE, FontStyle.Bold);

            this.TextFont = new Font(family, FONT_SIZE_TEXT, FontStyle.Bold);
            // This variant is 20 points smaller than TextFont (56 to 36) rather than scaled by
            // zoomJAP.
            this.TextFontCH = new Font(family, FONT_SIZE_TEXT - 20, FontStyle.Bold);

            this.TextFontPodium = new Font(family, FONT_SIZE_TEXT_PODIUM, FontStyle.Bold);

            this.TextFontPodiumD = new Font(family, FONT_SIZE_TEXT_PODIUM_D, FontStyle.Bold);

            this.TitleFont1 = new Font(family, FONT_SIZE_TITLE_1, FontStyle.Bold);
            this.TitleFont2 = new Font(family, FONT_SIZE_TITLE_2, FontStyle.Bold);

            this.TextFontPodiumD_CH = new Font(family, FONT_SIZE_TEXT_PODIUM_D * zoomJAP, FontStyle.Bold);
            // 56 * 0.6 * 0.7 = 23.52 points.
            this.TextFontPodiumD_CH_R = new Font(family, (FONT_SIZE_TEXT_PODIUM_D * zoomJAP * 0.7f), FontStyle.Bold);

            this.TitleFont_CH = new Font(family, FONT_SIZE_TITLE * zoomJAP, FontStyle.Bold);

            this.TitleFont1_CH = new Font(family, FONT_SIZE_TITLE_1 * zoomJAP, FontStyle.Bold);
            this.TitleFont2_CH = new Font(family, FONT_SIZE_TITLE_2 * zoomJAP, FontStyle.Bold);

            // Read once; nations added to the manager after construction are not seen by this
            // instance.
            this.NazioniISO = NationsManager.Instance.GetAll();


            // When the engine's Extra options contain either of these two values, the timing logo
            // is drawn only if Config.PrintObterex is set. Otherwise it is always drawn when an
            // image exists.
            if (MyEngine.Instance.Opzioni.Extra.Contains(281979) || MyEngine.Instance.Opzioni.Extra.Contains( 333555))
            {
                this.LogoObterexObbligatorio = false;
            }

        }

        /// <summary>
        /// Draws a fixed check frame with a solid background, a START LIST bar, five stripes and
        /// two flags at fixed positions; race data and Config images are not used.
        /// </summary>
        public void ExportTest(string file, DatiGara gara)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                g.TextRenderingHint = TextRenderingHint.AntiAlias;

                g.FillRectangle(this.BackgroundBrush, 0, 0, WIDTH - 1, HEIGHT - 1);

                this.PrintTitle(g, "START LIST");

                for (int i = 0; i < 5; i++)
                {
                    g.FillRectangle(this.RowBrush, 0, ROWS_START + i * ROW_HEIGHT * 2, WIDTH, ROW_HEIGHT);
                }

                var img = this.GetFlagImage("ITA");
                g.DrawImage(img, 500, 500);

                img = this.GetFlagImage("MEX");
                g.DrawImage(img, 600, 600);
            }

            bmp.Save(file, ImageFormat.Png);
        }

        /// <summary>
        /// Renders a preview of the result-list layout with placeholder texts and the current
        /// Config, so colors, images and title options can be checked without race data. Its title
        /// logic mirrors GetTitle and PrintBackground.
        /// </summary>
        public void ExportSample(string file)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            string title = "RESULTS";
            string title2 = "";

            using (var g = Graphics.FromImage(bmp))
            {
                string title1 = Config.PrintTitle1 ? Config.Sport : "";

                // With CategoriaTitolo the category joins the bar title ("RESULTS - CATEGORIA")
                // and the second line holds only the description; otherwise the second line reads
                // "CATEGORIA DESCRIZIONE GARA".
                if (Config.CategoriaTitolo)
                {
                    title = string.Format("{0} - {1}", title, "CATEGORIA");
                    title2 = "DESCRIZIONE GARA";
                }
                else
                {
                    title2 = string.Format("{0} {1}", "CATEGORIA", "DESCRIZIONE GARA");
                }

                title2 = Config.PrintTitle2 ? title2 : "";

                g.TextRenderingHint = TextRenderingHint.AntiAlias;

                // StampaImmagine returns false when no usable background image is set; only then
                // is the solid fill drawn. The background must come first because everything after
                // it paints on top.
                if (!StampaImmagine(g, Config.BackgroundVideo))
                    g.FillRectangle(this.BackgroundBrush, 0, 0, WIDTH, HEIGHT);

                this.PrintTitle(g, title);

                // The video logo is drawn after the title bar so it can sit over it.
                StampaImmagine(g, Config.LogoVideo);

                if (Config.DrawRowsResult)
                    for (int i = 0; i < 5; i++)
                    {
                        g.FillRectangle(this.RowBrush, 0, ROWS_START + i * ROW_HEIGHT * 2, WIDTH, ROW_HEIGHT);
                    }



                if (string.IsNullOrEmpty(title1))
                    title1 = Config.Sport;


                if (Config.PrintTitle1)
                {
                    var font = GetFont(title1, this.TitleFont1, this.TitleFont1_CH);
                    var size = g.MeasureString(title1, font);
                    // Centred horizontally: with a measured width of 400 the text starts at 960 -
                    // 200 = 760.
                    g.DrawString(title1, font, TitleBrush1, (WIDTH / 2) - (size.Width / 2), 30);
                }

                if (Config.PrintTitle2)
                {
                    var font = GetFont(title2, this.TitleFont2, this.TitleFont2_CH);
                    var size = g.MeasureString(title2, font);
                    g.DrawString(title2, TitleFont2, this.TitleBrush2, (WIDTH / 2) - (size.Width / 2), 140);
                }


                var logo = Config.LogoTiming;

                // The timing logo sits at 801,330 with size 317x55, between the title bar (250 to
                // 326) and the first row at 390.
                if (logo.Image !=null)
                if( Config.PrintObterex || LogoObterexObbligatorio )
                    g.DrawImage(logo.Image, 961 - 160, 305+25, 317, 55);



                // Ten placeholder rows, the same number a real list page shows.
                for (int i = 0; i < 10; i++)
                {
                    var img = this.GetFlagImage("ITA");
                    var row_y = ROWS_START + i * ROW_HEIGHT;

                    if (img != null)
                        g.DrawImage(img, FLAG_X, FLAG_Y_OFFSET + row_y);

                    // Text is shifted 2 pixels down inside the row; the clip below subtracts the 2
                    // again so it starts at the row top.
                    row_y += 2;

                    string text = "COGNOME NOME";


                    var font = GetFontText(text);
                    var size = g.MeasureString(text, font);

                    // The clip limits the name to 930 pixels from x=320, that is up to x=1250, so
                    // a long name is cut before the nation column at 1260 instead of overlapping
                    // it.
                    g.SetClip(new Rectangle(X_NAME, row_y-2, 930, (int)size.Height));
                    // 33 is half of ROW_HEIGHT, so y = row_y + 33 - height/2 centres the text
                    // vertically in the row.
                    g.DrawString(text, font, TextBrush, X_NAME, row_y + (33) - size.Height / 2);
                    g.ResetClip();


                    text = "ITA";
                    size = g.MeasureString(text, TextFont);
                    g.DrawString(text, TextFont, TextBrush, X_NAZ, row_y + (33) - size.Height / 2);

                    text = "00:00";
                    size = g.MeasureString(text, TextFont);
                    // Right-aligned: the text starts at X_TIME minus its width so its right edge
                    // is at 1860.
                    g.DrawString(text, TextFont, TextBrush, X_TIME - size.Width, row_y + (33) - size.Height / 2);
                }
            }

            bmp.Save(file, ImageFormat.Png);
        }


        /// <summary>
        /// Total number of athletes in the category; callers page with startid 0, 10, 20 and so on.
        /// For example, 23 athletes give three pages, the last one showing 3 rows.
        /// </summary>
        public int GetMaxStartList(DatiGara gara, DatiCategoria categoria)
        {
            var list = gara.GetAtletiCategoria(categoria);
            return list.Count;
        }

        /// <summary>
        /// Renders one page and saves it as PNG to the given path.
        /// </summary>
        public void ExportStartList(string file, DatiGara gara, DatiCategoria categoria, int startid)
        {
            var bmp = ExportStartList(gara, categoria, startid);
            bmp.Save(file, ImageFormat.Png);
        }

        /// <summary>
        /// Draws one page of up to ten athletes of the category in grid order, each row with flag,
        /// uppercase name, nation code and start time.
        /// </summary>
        public Bitmap ExportStartList(DatiGara gara, DatiCategoria categoria, int startid)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                this.PrintBackground(g, gara, categoria, "START LIST");

                var logo = Config.LogoTiming;

                if (logo.Image != null)
                    if (Config.PrintObterex || LogoObterexObbligatorio)
                        g.DrawImage(logo.Image, 961 - 160, 305 + 25, 317, 55);

                var list = gara.GetAtletiCategoria(categoria);
                // The list is fetched and sorted again for every page, so pages stay consistent
                // with one another as long as the comparer gives the same order each time.
                list.Sort(new Obterex.Engine.Compare.OrdinaTempiGriglia());

                // Upper bound of the page, clamped to the list size: startid 20 with 23 athletes
                // gives rows 20 to 22. A startid at or past the end draws no rows, only the
                // background.
                var count = startid + 10;
                if (count >= list.Count)
                    count = list.Count;

                for (int i = startid; i < count; i++)
                {
                    var atl = list[i];

                    var img = this.GetFlagImage(atl.Nazione);
                    // Rows are placed relative to the page, so the athlete at index startid always
                    // lands in the first row at ROWS_START.
                    var row_y = ROWS_START + (i - startid) * ROW_HEIGHT;

                    if (img != null)
                        g.DrawImage(img, FLAG_X, FLAG_Y_OFFSET + row_y);

                    row_y += 2;

                    var text = atl.GetNome().ToUpperInvariant();


                    var font = GetFontText(text);
                    var size = g.MeasureString(text, font);

                    g.SetClip(new Rectangle(X_NAME, row_y - 2, 930, (int)size.Height));
                    g.DrawString(text, font, TextBrush, X_NAME, row_y + (33) - size.Height / 2);
                    g.ResetClip();

                    text = atl.Nazione;
                    size = g.MeasureString(text, TextFont);
                    g.DrawString(text, TextFont, TextBrush, X_NAZ, row_y + (33) - size.Height / 2);

                    // Shown as hours and minutes only, with the race offset added in Assoluto
                    // mode.
                    text = this.FormatStartTime(gara, atl.TempoPartenza);
                    size = g.MeasureString(text, TextFont);
                    g.DrawString(text, TextFont, TextBrush, X_TIME - size.Width, row_y + (33) - size.Height / 2);
                }
            }

            return bmp;
        }



        /// <summary>
        /// Counts every athlete returned by the ranking, including those not classified, so pages
        /// also show non-classified athletes.
        /// </summary>
        public int GetMaxResult(DatiGara gara, DatiCategoria categoria, bool multidays)
        {
            var list = this.CalcolaClassifica(gara, categoria, multidays);
            return list.Count;
        }

        public void ExportResultList(string file, DatiGara gara, DatiCategoria categoria, int startid, bool multidays)
        {
            var bmp = ExportResultList(gara, categoria, startid, multidays);
            bmp.Save(file, ImageFormat.Png);
        }

        /// <summary>
        /// Draws one page of the ranking: position, flag, name, nation and either the final time or
        /// a status code. Paging works as in ExportStartList.
        /// </summary>
        public Bitmap ExportResultList(DatiGara gara, DatiCategoria categoria, int startid, bool multidays)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                this.PrintBackground(g, gara, categoria, "RESULTS");

                var logo = Config.LogoTiming;

                if (logo.Image != null)
                    if (Config.PrintObterex || LogoObterexObbligatorio)
                        g.DrawImage(logo.Image, 961 - 160, 305 + 25, 317, 55);


                // Unlike the start list, this list keeps the order CalcolaClassifica returns and
                // is not sorted here.
                var list = this.CalcolaClassifica(gara, categoria, multidays);


                var count = startid + 10;
                if (count >= list.Count)
                    count = list.Count;



                for (int i = startid; i < count; i++)
                {
                    var atl = list[i];

                    var img = this.GetFlagImage(atl.Nazione);
                    var row_y = ROWS_START + (i - startid) * ROW_HEIGHT;

                    if (img != null)
                        g.DrawImage(img, FLAG_X, FLAG_Y_OFFSET + row_y);

                    row_y += 2;

                    //      posizione

                    var text = atl.Situazione == TypeSituazione.CLA ? atl.Posizione.ToString() : "-";
                    var size = g.MeasureString(text, this.TitleFont);
                    // Position is centred on x=90; athletes that are not CLA show "-" there
                    // instead of a number.
                    g.DrawString(text, this.TextFont, TextBrush, X_CLA_POS - size.Width / 2, row_y + (33) - size.Height / 2);


                    //      nome
                    text = atl.GetNome().ToUpperInvariant();

                    var font = GetFontText(text);
                    size = g.MeasureString(text, font);

                    g.SetClip(new Rectangle(X_NAME, row_y - 2, 930, (int)size.Height));
                    g.DrawString(text, font, TextBrush, X_NAME, row_y + (33) - size.Height / 2);
                    g.ResetClip();

                    //      nazione
                    text = atl.Nazione;
                    size = g.MeasureString(text, TextFont);
                    g.DrawString(text, TextFont, TextBrush, X_NAZ, row_y + (33) - size.Height / 2);

                    //      tempo finale
                    if (atl.Situazione == TypeSituazione.CLA)
                        text = this.FormatFinalTime(atl.TempoTotale);
                    else if (multidays)
                        text = "--";
                    else
                        text = this.GetSituazione(atl.Situazione);

                    // The text comes from the branch above: a classified athlete shows the
                    // formatted time, a non-classified one in a multi-day ranking shows "--", and
                    // otherwise the status code from GetSituazione, for example "DNF". Status text
                    // is also run through GetFontText.
                    font = GetFontText(text);

                    size = g.MeasureString(text, font);
                    g.DrawString(text, font, TextBrush, X_TIME - size.Width, row_y + (33) - size.Height / 2);
                }
            }

            return bmp;
        }


        /// <summary>
        /// Total number of relay teams in the category, used to page ExportStartRelay.
        /// </summary>
        public int GetMaxStartRelay(DatiGara gara, DatiCategoria categoria)
        {
            var list = gara.GetStaffetteCategoria(categoria);
            return list.Count;
        }

        /// <summary>
        /// Always renders with frazione 0.
        /// </summary>
        public void ExportStartRelay(string file, DatiGara gara, DatiCategoria categoria, int startid)
        {
            var bmp = this.ExportStartRelay(gara, 0, categoria, startid);
            bmp.Save(file, ImageFormat.Png);
        }

        /// <summary>
        /// Draws one page of relay teams: the team's first athlete from GetAtleti supplies flag,
        /// nation and start time, and the team name column shows that athlete's Societa.
        /// </summary>
        public Bitmap ExportStartRelay(DatiGara gara, int frazione, DatiCategoria categoria, int startid)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                this.PrintBackground(g, gara, categoria, "START LIST");

                List<DatiStaffetta> list = gara.GetStaffetteCategoria(categoria);


                var count = startid + 10;
                if (count >= list.Count)
                    count = list.Count;



                for (int i = startid; i < count; i++)
                {
                    var staff = list[i];
                    DatiAtleta atl = null;

                    // Only the first athlete is taken. A team with no athletes leaves atl null, so
                    // its row slot stays empty but still takes space, because row_y is computed
                    // from i.
                    foreach (var at in staff.GetAtleti(gara))
                    {
                        atl = at;
                        break;
                    }

                    if (atl != null)
                    {
                        var img = this.GetFlagImage(atl.Nazione);
                        var row_y = ROWS_START + (i - startid) * ROW_HEIGHT;

                        if (img != null)
                            g.DrawImage(img, FLAG_X, FLAG_Y_OFFSET + row_y);

                        row_y += 2;

                        var text = atl.Societa.ToUpperInvariant();


                        var font = GetFontText(text);
                        var size = g.MeasureString(text, font);

                        g.SetClip(new Rectangle(X_NAME, row_y - 2, 930, (int)size.Height));
                        g.DrawString(text, font, TextBrush, X_NAME, row_y + (33) - size.Height / 2);
                        g.ResetClip();

                        text = atl.Nazione;
                        size = g.MeasureString(text, TextFont);
                        g.DrawString(text, TextFont, TextBrush, X_NAZ, row_y + (33) - size.Height / 2);

                        text = this.FormatStartTime(gara, atl.TempoPartenza);
                        size = g.MeasureString(text, TextFont);
                        g.DrawString(text, TextFont, TextBrush, X_TIME - size.Width, row_y + (33) - size.Height / 2);
                    }
                }
            }

            return bmp;
        }



        /// <summary>
        /// Number of ranked teams for the given leg, with 0 meaning the overall ranking; used to
        /// page ExportResultRelay.
        /// </summary>
        public int GetMaxResultRelay(DatiGara gara, DatiCategoria categoria, int frazione)
        {
            var list = gara.GetClassificaStaffette(categoria, frazione);
            return list.Count;
        }

        public void ExportResultRelay(string file, DatiGara gara, int frazione, DatiCategoria categoria, int startid)
        {
            var bmp = ExportResultRelay(gara, frazione, categoria, startid);
            bmp.Save(file, ImageFormat.Png);
        }

        /// <summary>
        /// Draws one page of the relay ranking. With frazione 0 it shows each team's overall
        /// position and total time; with a leg number it shows that leg's entry in Parziali. Team
        /// name, flag and nation come from the team's first athlete.
        /// </summary>
        public Bitmap ExportResultRelay(DatiGara gara, int frazione, DatiCategoria categoria, int startid)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                this.PrintBackground(g, gara, categoria, "RESULTS");

                var list = gara.GetClassificaStaffette(categoria, frazione);


                var count = startid + 10;
                if (count >= list.Count)
                    count = list.Count;



                for (int i = startid; i < count; i++)
                {
                    var staff = list[i];

                    DatiAtleta atl = null;

                    foreach (var at in staff.GetAtleti(gara))
                    {
                        atl = at;
                        break;
                    }

                    if (atl != null)
                    {
                        var img = this.GetFlagImage(atl.Nazione);
                        var row_y = ROWS_START + (i - startid) * ROW_HEIGHT;

                        if (img != null)
                            g.DrawImage(img, FLAG_X, FLAG_Y_OFFSET + row_y);

                        row_y += 2;

                        // nome
                        var text = atl.Societa.ToUpperInvariant();

                        var font = GetFontText(text);
                        var size = g.MeasureString(text, font);

                        g.SetClip(new Rectangle(X_NAME, row_y - 2, 930, (int)size.Height));
                        g.DrawString(text, font, TextBrush, X_NAME, row_y + (33) - size.Height / 2);
                        g.ResetClip();

                        // nazione
                        text = atl.Nazione;
                        size = g.MeasureString(text, TextFont);
                        g.DrawString(text, TextFont, TextBrush, X_NAZ, row_y + (33) - size.Height / 2);

                        // tempo
                        var situaz = staff.Situazione;
                        // For a leg view the status comes from that leg's entry when it exists;
                        // otherwise the team's overall status is kept.
                        if (frazione > 0)
                            if (staff.Parziali.ContainsKey(frazione))
                                situaz = staff.Parziali[frazione].Situazione;


                        var tempotxt = "";
                        var postxt = "";
                        var postriptxt = "";

                        // postxt receives the formatted time and tempotxt the status text, and
                        // postriptxt holds the position. For example, a leg entry with Tempo
                        // 0:12:34 and Posizione 3 gives postxt "12:34" and postriptxt "3".
                        if (frazione == 0)
                        {
                            postriptxt = staff.Posizione.ToString();

                            tempotxt = this.GetSituazione(staff.Situazione);
                            postxt = this.FormatFinalTime(staff.TempoTotale);
                        }
                        else
                        {
                            // When the team has no entry for the leg, all three texts stay empty,
                            // so the row shows no position, time or status.
                            if (staff.Parziali.ContainsKey(frazione))
                            {
                                tempotxt = this.GetSituazione(staff.Parziali[frazione].Situazione);
                                postxt = this.FormatFinalTime(staff.Parziali[frazione].Tempo);
                                postriptxt = staff.Parziali[frazione].Posizione.ToString();
                            }
                        }


                        // A team with fewer athletes than the category's Frazionisti is shown as
                        // INC. Forcing NPA keeps it on the non-OK branch, so no position or
                        // time is drawn for it.
                        if (staff.NumeroAtleti < categoria.Frazionisti)
                        {
                            tempotxt = "INC";
                            situaz = TypeSituazione.NPA;
                        }


                        // A classified team shows position and time; any other status shows only
                        // the status text, right-aligned in the time column.
                        if (situaz == TypeSituazione.CLA)
                        {
                            //      posizione
                            size = g.MeasureString(postriptxt, TextFont);
                            g.DrawString(postriptxt, TextFont, TextBrush, X_CLA_POS - size.Width / 2, row_y + (33) - size.Height / 2);

                            //      tempo finale
                            size = g.MeasureString(postxt, TextFont);
                            g.DrawString(postxt, TextFont, TextBrush, X_TIME - size.Width, row_y + (33) - size.Height / 2);
                        }
                        else
                        {
                            var font2 = GetFontText(tempotxt);
                            size = g.MeasureString(tempotxt, font2);
                            g.DrawString(tempotxt, font2, TextBrush, X_TIME - size.Width, row_y + (33) - size.Height / 2);
                        }
                    }
                }
            }

            return bmp;
        }


        /// <summary>
        /// Renders the top-three podium frame and saves it as PNG; with stampaTempo false the times
        /// are omitted.
        /// </summary>
        public void ExportPodium(string file, DatiGara gara, DatiCategoria categoria, bool multidays, bool stampaTempo = true)
        {
            var bmp = this.ExportPodium(gara, categoria, multidays, stampaTempo);
            bmp.Save(file, ImageFormat.Png);
        }

        /// <summary>
        /// Draws up to three athletes in the medal layout with flag, name, nation and optionally
        /// the final time. The bar title is Config.VictoryCeremony.
        /// </summary>
        public Bitmap ExportPodium(DatiGara gara, DatiCategoria categoria, bool multidays, bool stampaTempo = true)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                PrintBackground(g, gara, categoria, this.Config.VictoryCeremony );
                // PrintBackgroundPodium repaints everything from y=336 down, covering the list
                // stripes that PrintBackground just drew and putting the podium stripes and medals
                // in their place; that is why it must come second.
                this.PrintBackgroundPodium(g);

                var list = this.CalcolaClassifica(gara, categoria, multidays);
                var max = 3;

                // With fewer than three ranked athletes only as many rows as exist are drawn.
                if (max >= list.Count)
                    max = list.Count;



                for (int i = 0; i < max; i++)
                {
                    var atl = list[i];

                    // A top-three entry that is not classified leaves its row empty, and the
                    // following athletes keep their own row positions.
                    if (atl.Situazione == TypeSituazione.CLA)
                    {
                        var img = this.GetFlagImagePodium(atl.Nazione);
                        // Rows at 460, 620 and 780 for i = 0, 1 and 2.
                        var row_y = ROW_START_PODIUM + (i) * ROW_HEIGHT_PODIUM;

                        if (img != null)
                            g.DrawImage(img, X_POD_FLAG, FLAG_Y_OFFSET + 33 + row_y, FLAG_WIDTH_POD, FLAG_HEIGHT_POD);
                        // nome

                        var text = atl.GetNome().ToUpperInvariant();

                        SizeF size = g.MeasureString(text, TextFontPodium);

                        // Names are clipped to 814 pixels from x=244, ending at 1058 just before
                        // the flag at 1068.
                        g.SetClip(new Rectangle(X_POD_NAME, row_y, 814, (int)size.Height));
                        g.DrawString(text, TextFontPodium, TextBrush, X_POD_NAME, row_y + (ROW_HEIGHT_PODIUM / 2) - size.Height / 2);
                        g.ResetClip();

                        // nazione

                        text = atl.Nazione;
                        size = g.MeasureString(text, TextFontPodium);
                        g.DrawString(text, TextFontPodium, TextBrush, X_POD_NAZ, row_y + (ROW_HEIGHT_PODIUM / 2) - size.Height / 2);

                        // tempo

                        if (stampaTempo)
                        {
                            var tempotxt = "";

                            tempotxt = this.FormatFinalTime(atl.TempoTotale);

                            size = g.MeasureString(tempotxt, TextFontPodium);
                            // Time right-aligned at x=1726.
                            g.DrawString(tempotxt, TextFontPodium, TextBrush, X_POD_TIME - size.Width, row_y + (ROW_HEIGHT_PODIUM / 2) - size.Height / 2);
                        }
                    }
                }
            }

            return bmp;
        }



        public void ExportPodiumRelay(string file, DatiGara gara, DatiCategoria categoria)
        {
            var bmp = this.ExportPodiumRelay(gara, categoria);
            bmp.Save(file, ImageFormat.Png);
        }

        /// <summary>
        /// Relay version of the medal podium using the overall ranking (leg 0). Each team is shown
        /// by its first athlete's flag and nation, with the Societa name unclipped and the team's
        /// total time.
        /// </summary>
        public Bitmap ExportPodiumRelay(DatiGara gara, DatiCategoria categoria)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                PrintBackground(g, gara, categoria, this.Config.VictoryCeremony);
                this.PrintBackgroundPodium(g);

                var list = gara.GetClassificaStaffette(categoria, 0);
                var max = 3;

                if (max >= list.Count)
                    max = list.Count;



                for (int i = 0; i < max; i++)
                {
                    var staff = list[i];
                    DatiAtleta atl = null;

                    foreach (var at in staff.GetAtleti(gara))
                    {
                        atl = at;
                        break;
                    }

                    // A team is drawn only when it has at least one athlete and is classified;
                    // otherwise its row slot stays empty.
                    if (atl != null && staff.Situazione == TypeSituazione.CLA )
                    {

                        var img = this.GetFlagImagePodium(atl.Nazione);
                        var row_y = ROW_START_PODIUM + (i) * ROW_HEIGHT_PODIUM;

                        if (img != null)
                            g.DrawImage(img, X_POD_FLAG, FLAG_Y_OFFSET + 33 + row_y, FLAG_WIDTH_POD, FLAG_HEIGHT_POD);
                        // nome

                        var text = atl.Societa.ToUpperInvariant();

                        SizeF size = g.MeasureString(text, TextFontPodium);

                        g.DrawString(text, TextFontPodium, TextBrush, X_POD_NAME, row_y + (ROW_HEIGHT_PODIUM / 2) - size.Height / 2);

                        // nazione

                        text = atl.Nazione;
                        size = g.MeasureString(text, TextFontPodium);
                        g.DrawString(text, TextFontPodium, TextBrush, X_POD_NAZ, row_y + (ROW_HEIGHT_PODIUM / 2) - size.Height / 2);

                        // tempo

                        var tempotxt = "";
                        var situaz = this.GetSituazione(staff.Situazione);


                        tempotxt = this.FormatFinalTime(staff.TempoTotale);

                        size = g.MeasureString(tempotxt, TextFontPodium);
                        g.DrawString(tempotxt, TextFontPodium, TextBrush, X_POD_TIME - size.Width, row_y + (ROW_HEIGHT_PODIUM / 2) - size.Height / 2);
                    }
                }
            }

            return bmp;
        }



        public void ExportPodium2(string file, DatiGara gara, DatiCategoria categoria, bool multidays)
        {
            var bmp = this.ExportPodium2(gara, categoria, multidays);
            bmp.Save(file, ImageFormat.Png);
        }


        /// <summary>
        /// Draws the big-flag podium: one large flag for each classified athlete in the first three
        /// places, with the timing logo at the right (x=1573) instead of the centre.
        /// </summary>
        public Bitmap ExportPodium2(DatiGara gara, DatiCategoria categoria, bool multidays)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                PrintBackground(g, gara, categoria, Config.VictoryCeremony);
                this.PrintBackgroundPodium2(g);

                var logo = Config.LogoTiming;
                if (logo.Image != null)
                    if (Config.PrintObterex || LogoObterexObbligatorio)
                        g.DrawImage(logo.Image, 1573, 305 + 25, 317, 55);



                var list = this.CalcolaClassifica(gara, categoria, multidays);
                var max = 3;

                if (max >= list.Count)
                    max = list.Count;


                for (int i = 0; i < max; i++)
                {
                    var atl = list[i];

                    if (atl.Situazione == TypeSituazione.CLA)
                    {
                        this.PrintPodiumFlagBig(g, atl.Nazione, i);
                    }
                }
            }

            return bmp;
        }

        /// <summary>
        /// Places a 590x396 flag for places 0, 1 and 2: first at 665,376 in the centre and highest,
        /// second at 40,436 on the left, third at 1290,506 on the right and lowest. Any other pos
        /// draws nothing, and nothing is drawn when the nation is not found.
        /// </summary>
        private void PrintPodiumFlagBig(Graphics g, string nation, int pos)
        {
            var img = this.GetFlagImagePodium(nation, FLAG_BIG_W, FLAG_BIG_H);

            var starty = 326;


            if (img != null)
            {

                if (pos == 0)
                {
                    g.DrawImage(img, 540 + 50 + 75, starty + 50, FLAG_BIG_W, FLAG_BIG_H);
                }
                else
                    if (pos == 1)
                {
                    g.DrawImage(img, 540 - 500, starty + 110, FLAG_BIG_W, FLAG_BIG_H);
                }
                else
                    if (pos == 2)
                {
                    g.DrawImage(img, 540 + 750, starty + 180, FLAG_BIG_W, FLAG_BIG_H);
                }

            }
        }


        public void ExportPodiumRelay2(string file, DatiGara gara, DatiCategoria categoria)
        {
            var bmp = this.ExportPodiumRelay2(gara, categoria);
            bmp.Save(file, ImageFormat.Png);
        }

        /// <summary>
        /// Relay version of the big-flag podium using the overall team ranking; each classified
        /// team is shown by its first athlete's nation flag.
        /// </summary>
        public Bitmap ExportPodiumRelay2(DatiGara gara, DatiCategoria categoria)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                PrintBackground(g, gara, categoria, Config.VictoryCeremony);
                this.PrintBackgroundPodium2(g);


                var list = gara.GetClassificaStaffette(categoria, 0);
                var max = 3;

                if (max >= list.Count)
                    max = list.Count;


                for (int i = 0; i < max; i++)
                {
                    var staff = list[i];
                    DatiAtleta atl = null;

                    foreach (var at in staff.GetAtleti(gara))
                    {
                        atl = at;
                        break;
                    }


                    if (atl != null && staff.Situazione == TypeSituazione.CLA)
                    {
                        this.PrintPodiumFlagBig(g, atl.Nazione, i);
                    }
                }
            }

            return bmp;
        }


        public void ExportPodiumDouble(string file, DatiGara gara, DatiCategoria categoria, DatiCategoria categoria2, bool multidays)
        {
            var bmp = this.ExportPodiumDouble(gara, categoria, categoria2, multidays);
            bmp.Save(file, ImageFormat.Png);
        }


        /// <summary>
        /// Stacks the top three of two categories on one frame. PrintBackground gets a null
        /// category, so the bar title carries no category name and the second title line is only
        /// the race description.
        /// </summary>
        public Bitmap ExportPodiumDouble(DatiGara gara, DatiCategoria categoria, DatiCategoria categoria2, bool multidays)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                PrintBackground(g, gara, null, this.Config.VictoryCeremony);
                this.PrintBackgroundPodiumDouble(g);

                // The first category's rows start at 380, 460 and 540; adding four 80-pixel steps
                // puts the second block at 700, 780 and 860. A null categoria2 leaves the lower
                // block empty.
                var starty = 380;

                this.PrintPodiumDoubleCat(g, gara, categoria, multidays, starty);

                starty += ROW_HEIGHT_PODIUM_D * 4;

                this.PrintPodiumDoubleCat(g, gara, categoria2, multidays, starty);
            }

            return bmp;
        }


        public void ExportPodium6(string file, DatiGara gara, DatiCategoria categoria, bool multidays, bool stampaTempo)
        {
            var bmp = this.ExportPodium6(gara, categoria, multidays, stampaTempo);
            bmp.Save(file, ImageFormat.Png);
        }
        /// <summary>
        /// Draws up to six places of one category in the compact 80-pixel rows, starting at y=380,
        /// so rows run from 380 to 780.
        /// </summary>
        public Bitmap ExportPodium6(DatiGara gara, DatiCategoria categoria, bool multidays, bool stampaTempo)
        {
            var bmp = new Bitmap(WIDTH, HEIGHT);

            using (var g = Graphics.FromImage(bmp))
            {
                PrintBackground(g, gara, categoria, Config.VictoryCeremony);
                this.PrintBackgroundPodium6(g);

                var starty = 380;

                this.PrintPodium6Cat(g, gara, categoria, multidays, starty, stampaTempo);
            }

            return bmp;
        }

        #endregion

        #region Support methods

        /// <summary>
        /// Fills the title bar from y=250 to 326 and centres the text on it; 288 is the bar's
        /// vertical midpoint (250 + 38).
        /// </summary>
        private void PrintTitle(Graphics g, string text)
        {
            g.FillRectangle(this.TitleBrush, 0, 250, WIDTH, 76);

            var font = GetFont(text, this.TitleFont, this.TitleFont_CH);

            var size = g.MeasureString(text, font);
            g.DrawString(text, font, TitleTextBrush, (WIDTH / 2) - (size.Width / 2), 288 - (size.Height / 2));
        }

        /// <summary>
        /// Returns the 90x60 list flag for a nation code, building it on first use. It matches the
        /// code against IsoA3 or IOC, loads the flag by the nation's IsoA2, scales it, draws a
        /// light grey border and caches the result. It returns null when no nation matches or
        /// building fails, and callers then skip the flag.
        /// </summary>
        private Image GetFlagImage(string nazione)
        {
            Image image;

            if (this.Flags.TryGetValue(nazione, out image))
            {
                return image;
            }

            foreach (var paese in this.NazioniISO)
            {
                if (paese.IsoA3 == nazione || paese.IOC == nazione)
                {
                    Image img0 = null;

                    try
                    {
                        img0 = DatiNazione.GetBandieraNazioneBig(paese.IsoA2, null);

                        Image img = new Bitmap(FLAG_WIDTH, FLAG_HEIGHT);

                        using (var g = Graphics.FromImage(img))
                        {
                            if (img0 == null)
                            {
                                // A matched nation without a flag image gets a white box, so the
                                // row still shows a bordered flag slot.
                                g.FillRectangle(System.Drawing.Brushes.White, 0, 0, FLAG_WIDTH, FLAG_HEIGHT);
                            }
                            else
                            {
                                g.DrawImage(img0, 0, 0, FLAG_WIDTH, FLAG_HEIGHT);
                            }

                            // The border is drawn at width-1 and height-1 so its right and bottom
                            // edges fall inside the bitmap.
                            g.DrawRectangle(new Pen(System.Drawing.Brushes.LightGray), 0, 0, FLAG_WIDTH - 1, FLAG_HEIGHT - 1);
                        }

                        this.Flags[nazione] = img;

                        return img;
                    }
                    catch
                    {
                        // On any exception the search stops at this first matching nation and null
                        // is returned; nothing is cached, so the next call tries again.
                        break;
                    }

                }
            }

            return null;
        }

        /// <summary>
        /// Podium-size flag (131x87) through the general overload.
        /// </summary>
        private Image GetFlagImagePodium(string nazione)
        {
            return GetFlagImagePodium(nazione, FLAG_WIDTH_POD, FLAG_HEIGHT_POD);
        }

        /// <summary>
        /// Same lookup and drawing as GetFlagImage but at any size and without the cache, so every
        /// call builds a new bitmap.
        /// </summary>
        private Image GetFlagImagePodium(string nazione, int width, int height)
        {
            foreach (var paese in this.NazioniISO)
            {
                if (paese.IsoA3 == nazione || paese.IOC == nazione)
                {
                    Image img0 = null;

                    try
                    {
                        img0 = DatiNazione.GetBandieraNazioneBig(paese.IsoA2, null);

                        Image img = new Bitmap(width, height);

                        using (var g = Graphics.FromImage(img))
                        {
                            if (img0 == null)
                            {
                                g.FillRectangle(System.Drawing.Brushes.White, 0, 0, width, height);

                            }
                            else
                            {
                                g.DrawImage(img0, 0, 0, width, height);
                            }

                            g.DrawRectangle(new Pen(System.Drawing.Brushes.LightGray), 0, 0, width - 1, height - 1);
                        }

                        return img;
                    }
                    catch
                    {
                        break;
                    }

                }
            }

            return null;
        }

        /// <summary>
        /// Draws the common frame in order: background image or fill, title bar, video logo,
        /// optional stripes, then the two upper title lines. title is passed by reference so
        /// GetTitle can append the category name.
        /// </summary>
        private void PrintBackground(Graphics g, DatiGara gara, DatiCategoria categoria, String title)
        {
            string title1, title2;

            GetTitle(gara, categoria, ref title, out title1, out title2);

            g.TextRenderingHint = TextRenderingHint.AntiAlias;

            if (!StampaImmagine(g, Config.BackgroundVideo))
                g.FillRectangle(this.BackgroundBrush, 0, 0, WIDTH, HEIGHT);

            this.PrintTitle(g, title);

            StampaImmagine(g, Config.LogoVideo);

            if (Config.DrawRowsResult)
                for (int i = 0; i < 5; i++)
                {
                    g.FillRectangle(this.RowBrush, 0, ROWS_START + i * ROW_HEIGHT * 2, WIDTH, ROW_HEIGHT);
                }

            if (string.IsNullOrEmpty(title1))
                title1 = Config.Sport;


            // The first title line is drawn at y=30 with the 70-point font and the second at y=140
            // with the 60-point font, both centred.
            if (Config.PrintTitle1)
            {

                var font = GetFont(title1, this.TitleFont1, this.TitleFont1_CH);
                var size = g.MeasureString(title1, font);
                g.DrawString(title1, font, TitleBrush1, (WIDTH / 2) - (size.Width / 2), 30);

            }
            if (Config.PrintTitle2)
            {
                var font = GetFont(title2, this.TitleFont2, this.TitleFont2_CH);
                var size = g.MeasureString(title2, font);
                g.DrawString(title2, font, this.TitleBrush2, (WIDTH / 2) - (size.Width / 2), 140);
            }
        }


        /// <summary>
        /// Covers 0..1080 from y=336 (240 + 4*24) with 744 pixels of background, wiping the list
        /// area of PrintBackground while leaving the title bar above it. It then draws the podium
        /// stripes, the medal image from Config.Medaglie and the timing logo at the bottom
        /// (801,1000).
        /// </summary>
        private void PrintBackgroundPodium(Graphics g)
        {
            g.TextRenderingHint = TextRenderingHint.AntiAlias;

            g.FillRectangle(this.BackgroundBrush, 0, 240 + 24 + 24 + 24 + 24, WIDTH, 744);

            for (int i = 0; i < 3; i++)
            {
                // Stripes step by two podium rows: y=460 for the first place and 780 for the
                // third, so the second place at 620 falls between stripes.
                g.FillRectangle(this.RowBrush, 0, ROW_START_PODIUM + (i) * ROW_HEIGHT_PODIUM * 2, WIDTH, ROW_HEIGHT_PODIUM);
            }

            StampaImmagine(g, Config.Medaglie);

            var logo = Config.LogoTiming;
            if (logo.Image != null)
                if (Config.PrintObterex || LogoObterexObbligatorio)
                    g.DrawImage(logo.Image, 961 - 160, 975 + 25, 317, 55);
        }


        /// <summary>
        /// Background for the big-flag layout: the same cover fill but no stripes and no logo here,
        /// only the MedaglieFlag image.
        /// </summary>
        private void PrintBackgroundPodium2(Graphics g)
        {
            g.TextRenderingHint = TextRenderingHint.AntiAlias;

            g.FillRectangle(this.BackgroundBrush, 0, 240 + 24 + 24 + 24 + 24, WIDTH, 744);

            StampaImmagine(g, Config.MedaglieFlag);
        }


        /// <summary>
        /// Background for the double podium: the cover fill, 80-pixel stripes at 460, 620 and 780,
        /// the MedaglieD image and the bottom timing logo.
        /// </summary>
        private void PrintBackgroundPodiumDouble(Graphics g)
        {
            g.TextRenderingHint = TextRenderingHint.AntiAlias;

            g.FillRectangle(this.BackgroundBrush, 0, 240 + 24 + 24 + 24 + 24, WIDTH, 744);

            for (int i = 0; i < 3; i++)
            {
                g.FillRectangle(this.RowBrush, 0, ROW_START_PODIUM + (i) * ROW_HEIGHT_PODIUM_D * 2, WIDTH, ROW_HEIGHT_PODIUM_D);
            }

            for (int i = 0; i < 3; i++)
            {
                g.FillRectangle(this.RowBrush, 0, ROW_START_PODIUM + (i) * ROW_HEIGHT_PODIUM_D * 2, WIDTH, ROW_HEIGHT_PODIUM_D);
            }

            StampaImmagine(g, Config.MedaglieD);

            var logo = Config.LogoTiming;
            if (logo.Image != null)
                if (Config.PrintObterex || LogoObterexObbligatorio)
                    g.DrawImage(logo.Image, 961 - 160, 975 + 25, 317, 55);
        }

        /// <summary>
        /// Background for the six-place layout: the cover fill, the same 80-pixel stripes and the
        /// bottom timing logo, with no medal image.
        /// </summary>
        private void PrintBackgroundPodium6(Graphics g)
        {
            g.TextRenderingHint = TextRenderingHint.AntiAlias;

            g.FillRectangle(this.BackgroundBrush, 0, 240 + 24 + 24 + 24 + 24, WIDTH, 744);

            for (int i = 0; i < 3; i++)
            {
                g.FillRectangle(this.RowBrush, 0, ROW_START_PODIUM + (i) * ROW_HEIGHT_PODIUM_D * 2, WIDTH, ROW_HEIGHT_PODIUM_D);
            }

            for (int i = 0; i < 3; i++)
            {
                g.FillRectangle(this.RowBrush, 0, ROW_START_PODIUM + (i) * ROW_HEIGHT_PODIUM_D * 2, WIDTH, ROW_HEIGHT_PODIUM_D);
            }

            var logo = Config.LogoTiming;
            if (logo.Image != null)
                if (Config.PrintObterex || LogoObterexObbligatorio)
                    g.DrawImage(logo.Image, 961 - 160, 975 + 25, 317, 55);
        }

        /// <summary>
        /// Shows only hours and minutes of day, for example 10:05. Seconds are dropped. In
        /// Assoluto mode the race's TempoPartenzaSportIdent is added first.
        /// </summary>
        private string FormatStartTime(DatiGara gara, TimeSpan ts)
        {
            if (MyEngine.Instance.Opzioni.ModStampaPartenza == TypeStampaPartenza.Assoluto)
                ts = ts + gara.TempoPartenzaSportIdent;

            // Uses the Hours component, so whole days are dropped: 23:30 plus a 1:00 offset gives
            // 1 day 0:30 and is shown as "0:30".
            return String.Format("{0}:{1:D2}", ts.Hours, ts.Minutes);
        }

        /// <summary>
        /// Drops the hours when they are zero: 0:12:05 gives "12:05" and 1:02:03 gives "1:02:03".
        /// Fractions of a second are truncated and whole days are dropped, so 25 hours shows
        /// "1:00:00".
        /// </summary>
        private string FormatFinalTime(TimeSpan ts)
        {
            if (ts.Hours > 0)
            {
                return String.Format("{0}:{1:D2}:{2:D2}", ts.Hours, ts.Minutes, ts.Seconds);
            }
            else
            {
                return String.Format("{0}:{1:D2}", ts.Minutes, ts.Seconds);
            }

        }

        /// <summary>
        /// Maps a status to the short code shown in place of a time. CLA gives an empty string, and
        /// any status not listed gives "CAN".
        /// </summary>
        private string GetSituazione(TypeSituazione situazione)
        {
            switch (situazione)
            {
                case TypeSituazione.CLA: return "";
                case TypeSituazione.PAR: return "STA";
                case TypeSituazione.FTM: return "OT";
                case TypeSituazione.NPA: return "DNS";
                case TypeSituazione.ERR: return "WP";
                case TypeSituazione.MAN: return "MP";
                case TypeSituazione.RIT: return "DNF";
                case TypeSituazione.SQU: return "SQ";
                case TypeSituazione.DIS: return "NC";
                case TypeSituazione.GAR: return "ACT";

                default: return "CAN";
            }
        }

        /// <summary>
        /// Returns the ranking for the category. In multi-day mode the race must be a
        /// DatiMultiGara, otherwise the cast yields null and the next call fails. There it marks as
        /// CLA every athlete with at least GareValide classified races and returns the list in the
        /// order GetPosizioniMD gives; single-day mode returns GetPosizioni unchanged.
        /// </summary>
        private List<DatiAtleta> CalcolaClassifica(DatiGara gara, DatiCategoria categoria, bool multidays)
        {
            if (multidays)
            {
                var multigara = gara as DatiMultiGara;
                var multilist = multigara.GetPosizioniMD(categoria, false, false);

                var nrg = this.GareValide(multigara);

                foreach (var atl in multilist)
                {
                    // With nrg 4, an athlete with 4 or more classified races becomes CLA, while
                    // one with 3 keeps whatever status GetPosizioniMD returned. The status is
                    // written onto the returned athlete objects.
                    if (atl.GareClassificato >= nrg)
                        atl.Situazione = TypeSituazione.CLA;
                }

                return multilist;
            }
            else
                return gara.GetPosizioni(categoria, false);
        }

        /// <summary>
        /// Counts every race in the project, not only those linked to garamain, that is at least
        /// GaraChiusa and has ClassificaMD set. It then subtracts the discard count. Example: 5 such
        /// races and GareScarto 1 give 4, so an athlete needs 4 classified races. The result can be
        /// zero or negative when discards exceed counted races, and then every athlete passes.
        /// </summary>
        private int GareValide(DatiMultiGara garamain)
        {
            var count = 0;

            foreach (var gara in MyEngine.Instance.Progetto.Gare)
            {
                if (gara.StatoGara >= TypeStatoGara.GaraChiusa)
                    if (gara.ClassificaMD)
                        count++;
            }

            return count - garamain.GareScarto;
        }


        /// <summary>
        /// Draws a configured image scaled to its W x H box at X,Y and reports whether it drew
        /// anything. A null config, a null image or an image at most 1 pixel wide counts as absent
        /// and returns false, which lets callers fall back to a solid fill.
        /// </summary>
        private bool StampaImmagine(Graphics g, IOCImage cfg)
        {
            if (cfg == null) return false;
            if (cfg.Image == null) return false;

            if (cfg.Image.Width <= 1) return false;

            g.DrawImage(cfg.Image, (float)cfg.X, (float)cfg.Y, (float)cfg.W, (float)cfg.H);

            return true;
        }




        /// <summary>
        /// Draws up to three classified athletes of one category in 80-pixel rows from starty:
        /// flag, name, nation, time right-aligned at 1580 and the athlete's category at 1650. It
        /// returns the y of the last row placed, or starty when the category is null or nothing was
        /// drawn.
        /// </summary>
        private int PrintPodiumDoubleCat(Graphics g, DatiGara gara, DatiCategoria categoria, bool multidays, int starty)
        {
            if (categoria == null) return starty;

            var list = this.CalcolaClassifica(gara, categoria, multidays);
            var max = 3;

            if (max >= list.Count)
                max = list.Count;

            var naz_x = 1210;
            var time_x = 1580;
            var cat_x = 1650;

            var newrow_y = starty;

            for (int i = 0; i < max; i++)
            {
                var atl = list[i];

                if (atl.Situazione == TypeSituazione.CLA)
                {
                    var img = this.GetFlagImagePodium(atl.Nazione);
                    newrow_y = starty + (i) * ROW_HEIGHT_PODIUM_D;

                    if (img != null)
                        g.DrawImage(img, X_POD_FLAG, FLAG_Y_OFFSET + 3 + newrow_y, 98, 66);
                    // nome

                    var text = atl.GetNome().ToUpperInvariant();

                    var font = GetFont(text, this.TextFontPodiumD, this.TextFontPodiumD_CH);
                    SizeF size = g.MeasureString(text, font);

                    // Names are clipped between x=244 and 1058 so they stop before the flag
                    // column.
                    g.SetClip(new Rectangle(X_POD_NAME, newrow_y, 814, (int)size.Height));
                    g.DrawString(text, font, TextBrush, X_POD_NAME, newrow_y + (ROW_HEIGHT_PODIUM_D / 2) - size.Height / 2);
                    g.ResetClip();

                    // nazione

                    text = atl.Nazione;
                    font = GetFont(text, this.TextFontPodiumD, this.TextFontPodiumD_CH);
                    size = g.MeasureString(text, font);
                    g.DrawString(text, font, TextBrush, naz_x, newrow_y + (ROW_HEIGHT_PODIUM_D / 2) - size.Height / 2);

                    // tempo

                    if (atl.Situazione == TypeSituazione.CLA)
                        text = this.FormatFinalTime(atl.TempoTotale);
                    else if (multidays)
                        text = "--";
                    else
                        text = this.GetSituazione(atl.Situazione);

                    font = GetFont(text, this.TextFontPodiumD, this.TextFontPodiumD_CH);
                    size = g.MeasureString(text, font);
                    g.DrawString(text, font, TextBrush, time_x - size.Width, newrow_y + (ROW_HEIGHT_PODIUM_D / 2) - size.Height / 2);

                    // categoria

                    text = atl.Categoria;
                    font = GetFont(text, this.TextFontPodiumD, this.TextFontPodiumD_CH);

                    // A category name with ideographs and five or more characters drops to the
                    // 23.52-point font so it fits in the space from x=1650 to the 1920 edge.
                    if (this.ContieneCaratteriCinesi(text))
                        if (!string.IsNullOrEmpty(text) && text.Length >= 5)
                            font = TextFontPodiumD_CH_R;

                    size = g.MeasureString(text, font);
                    g.DrawString(text, font, TextBrush, cat_x, newrow_y + (ROW_HEIGHT_PODIUM_D / 2) - size.Height / 2);
                }
            }

            return newrow_y;
        }

        
        /// <summary>
        /// Draws up to six classified athletes in 80-pixel rows from starty, each with position
        /// number at x=50, flag, name, nation and, when stampaTempo is set, the time right-aligned
        /// at 1580. Like PrintPodiumDoubleCat it returns the y of the last row placed.
        /// </summary>
        private int PrintPodium6Cat(Graphics g, DatiGara gara, DatiCategoria categoria, bool multidays, int starty, bool stampaTempo)
        {
            if (categoria == null) return starty;

            var list = this.CalcolaClassifica(gara, categoria, multidays);
            var max = 6;

            if (max >= list.Count)
                max = list.Count;

            var naz_x = 1210;
            var time_x = 1580;

            var newrow_y = starty;

            for (int i = 0; i < max; i++)
            {
                var atl = list[i];

                if (atl.Situazione == TypeSituazione.CLA)
                {
                    var img = this.GetFlagImagePodium(atl.Nazione);
                    newrow_y = starty + (i) * ROW_HEIGHT_PODIUM_D;

                    if (img != null)
                        g.DrawImage(img, X_POD_FLAG, FLAG_Y_OFFSET + 3 + newrow_y, 98, 66);

                    
                    // The position text is measured first and its height also sets the height of
                    // the name clip below.
                    var tmpSize = g.MeasureString(atl.Posizione.ToString(), this.TextFontPodiumD);
                    g.DrawString(atl.Posizione.ToString(), this.TextFontPodiumD, TextBrush, 50, newrow_y + (ROW_HEIGHT_PODIUM_D / 2) - tmpSize.Height / 2);
                    
                    // nome

                    g.SetClip(new Rectangle(X_POD_NAME, newrow_y, 814, (int)tmpSize.Height));

                    var text = atl.GetNome().ToUpperInvariant();

                    var font = GetFont(text, this.TextFontPodiumD, this.TextFontPodiumD_CH);
                    SizeF size = g.MeasureString(text, font);
                    g.DrawString(text, font, TextBrush, X_POD_NAME, newrow_y + (ROW_HEIGHT_PODIUM_D / 2) - size.Height / 2);
                    
                    g.ResetClip();

                    // nazione

                    text = atl.Nazione;
                    // The nation code is drawn with the plain podium font, without the ideograph
                    // check used for the name.
                    size = g.MeasureString(text, TextFontPodiumD);
                    g.DrawString(text, TextFontPodiumD, TextBrush, naz_x, newrow_y + (ROW_HEIGHT_PODIUM_D / 2) - size.Height / 2);

                    // tempo

                    if (stampaTempo)
                    {
                    if (atl.Situazione == TypeSituazione.CLA)
                        text = this.FormatFinalTime(atl.TempoTotale);
                    else if (multidays)
                        text = "--";
                    else
                        text = this.GetSituazione(atl.Situazione);

                    font = GetFont(text, this.TextFontPodiumD, this.TextFontPodiumD_CH);
                    size = g.MeasureString(text, font);
                    g.DrawString(text, font, TextBrush, time_x - size.Width, newrow_y + (ROW_HEIGHT_PODIUM_D / 2) - size.Height / 2);

                    }
                }

            }

            return newrow_y;
        }



        /// <summary>
        /// Always sets title1 to Config.Sport. With CategoriaTitolo a category is appended to the
        /// bar title, for example "RESULTS - M40", and title2 is the race description. Otherwise
        /// title2 becomes "M40 " plus the description, or only the description when cat is null.
        /// </summary>
        private void GetTitle(DatiGara gara, DatiCategoria cat, ref string title, out string title1, out string title2)
        {
            title1 = Config.Sport;

            if (Config.CategoriaTitolo)
            {
                if (cat != null)
                    title = string.Format("{0} - {1}", title, cat.Nome);

                title2 = gara.DescrizioneGara;
            }
            else
            {
                if (cat != null)
                    title2 = string.Format("{0} {1}", cat.Nome, gara.DescrizioneGara);
                else
                    title2 = gara.DescrizioneGara;
            }
        }


        /// <summary>
        /// Shortcut for the list-row text fonts: TextFont, or TextFontCH for text with ideographs.
        /// </summary>
        private Font GetFontText(string text)
        {
            return GetFont(text, TextFont, TextFontCH);
        }

        /// <summary>
        /// Returns fontCH as soon as the text contains one ideograph; null or empty text gets
        /// fontEU.
        /// </summary>
        private Font GetFont(string text, Font fontEU, Font fontCH)
        {
            if (this.ContieneCaratteriCinesi(text))
                return fontCH;

            return fontEU;
        }


        /// <summary>
        /// Returns true when any UTF-16 code unit falls in 4E00 to 9FFF, 3400 to 4DBF or F900 to
        /// FAFF. Ideographs encoded as surrogate pairs never match, and hiragana and katakana (3040
        /// to 30FF) lie outside these ranges, so kana-only text returns false.
        /// </summary>
        private bool ContieneCaratteriCinesi(string input)
        {
            if (string.IsNullOrEmpty(input))
                return false;


            for (int i = 0; i < input.Length; i++)
            {
                char currentChar = input[i];

                // Intervallo Unicode per caratteri cinesi, giapponesi e coreani
                // https://www.utf8-chartable.de/unicode-utf8-table.pl?utf8=dec

                if ((currentChar >= 0x4E00 && currentChar <= 0x9FFF))   
                    return true;
                else if (currentChar >= 0x3400 && currentChar <= 0x4DBF)   
                   return true;
                else if (currentChar >= 0xF900 && currentChar <= 0xFAFF)
                    return true;
            }

            

            return false;
        }

        #endregion
    }
}
