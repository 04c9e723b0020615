/*
 * Builds and persists the layout of print and video output: which images to draw, where, and in
 * which colors. Every instance starts from the private constructor's defaults. GetConfigGeneric
 * then points each image at resources under a named folder, and GetConfig starts from that and
 * overrides selected positions, colors, texts and image names per preset. FromXml and ToXml carry
 * the images as child elements and the colors as packed ARGB integers, and both call the base
 * class for the [SaveXml] members. Duplicate chains ToXml into FromXml, so the element names used
 * by the two must stay matched.
 */
using System.Text;
using System.Xml;
using System.Drawing;
using Obterex.Engine.Dati;
using Obterex.Engine.Attributes;
using System.Resources;

namespace Obterex.Prints
{
    public class IOCPrintConfig : DatiSalvaBase
    {
        /// <summary>
        /// LogoVideo and MedaglieFlag span this width, and BackgroundVideo and BackgroundPodium
        /// cover both this width and this height.
        /// </summary>
        private const int VIDEO_WIDTH = 1920;
        private const int VIDEO_HEIGHT = 1080;
        /// <summary>
        /// Used as the footer text by the WCup2021, EOC2023, EOC2023W, Obterex and Custom presets.
        /// </summary>
        internal const string FOOTER_OBTEREX = "Data Processing by Obterex – www.results-software.example";

        /// <summary>
        /// Returns a fresh configuration for the preset, or null for an enum value with no case.
        /// Each case loads the folder's images through GetConfigGeneric and then overrides only
        /// what differs, so anything not set keeps the constructor default. For example,
        /// CategoriaTitolo stays false for Deaflympics, FiveDaysOfItaly, Neutral and Wuni2019.
        /// </summary>
        public static IOCPrintConfig GetConfig(IOCConfigs mode)
        {
            switch (mode)
            {
                case IOCConfigs.Deaflympics:
                    // Only PrintLogoObterex is turned off; everything else is the folder setup.
                    IOCPrintConfig cdff = GetConfigGeneric("Deaflympics2017");
                    cdff.PrintLogoObterex = false;
                    return cdff;
                case IOCConfigs.FiveDaysOfItaly:
                    // FiveDaysOfItaly and Neutral differ only in the resource folder their logos
                    // come from.
                    return GetConfigGeneric("FiveDays2018");
                case IOCConfigs.Neutral:
                    return GetConfigGeneric("Neutral");
                case IOCConfigs.Wuni2019:
                    IOCPrintConfig wuni = GetConfigGeneric("WUNI2019");
                    // Moves and resizes the folder logo away from the constructor's placement at
                    // 0.6, 0.6 with size 3.2 x 3.2. WCup2021, EOC2023 and EOC2023W repeat these
                    // four values.
                    wuni.Logo.X = 0.8;
                    wuni.Logo.Y = 0.7;
                    wuni.Logo.H = 2.8;
                    wuni.Logo.W = 6.58;
                    wuni.Footer = "Data Processing & Timing by Timing Partner – www.timing-partner.example";
                    wuni.Sport = "Ski-o Orienteering";
                    // The only preset that sets StampaNonPartiti, which the constructor leaves
                    // false.
                    wuni.StampaNonPartiti = true;
                    wuni.PrintLogoObterex = false;
                    return wuni;
                case IOCConfigs.AlpeCimbra3Giorni2019:
                    IOCPrintConfig cacd19 = GetConfigGeneric("AC3D2019");
                    cacd19.Sport = "";
                    cacd19.CategoriaTitolo = true;
                    // The same dark palette is repeated by WCup2021, EOC2023 and the
                    // Obterex/Custom case, while FISO and EOC2023W use their own colors.
                    cacd19.BackgroundColor = Color.FromArgb(51, 51, 51);
                    cacd19.TitleColor = Color.FromArgb(255, 102, 0);
                    cacd19.TextTitleColor = Color.White;
                    cacd19.TextColor = Color.White;
                    cacd19.RowColor1 = Color.FromArgb(56, 56, 56);
                    cacd19.RowColor2 = Color.FromArgb(70, 70, 70);
                    // With BackgroundVideo null, GetImage returns null for it and ToXml writes no
                    // backvideo element. A later FromXml restores it only if the XML contains that
                    // element.
                    cacd19.BackgroundVideo = null;
                    // Replaces the shared medal resources set by GetConfigGeneric with ones from
                    // this folder; MedaglieD keeps the shared name.
                    cacd19.Medaglie.ImageName = "Obterex.Prints.IOC.Images.AC3D2019.medaglie.png";
                    cacd19.MedaglieFlag.ImageName = "Obterex.Prints.IOC.Images.AC3D2019.medaglieflag.png";
                    return cacd19;
                case IOCConfigs.Fiso:
                    IOCPrintConfig fiso = GetConfigGeneric("FISO");
                    fiso.Sport = "";
                    fiso.CategoriaTitolo = true;
                    fiso.BackgroundColor = Color.FromArgb(221, 138, 117);
                    fiso.TitleColor = Color.FromArgb(0, 96, 168);
                    fiso.TextTitleColor = Color.White;
                    fiso.TextColor = Color.White;
                    fiso.RowColor1 = Color.FromArgb(222, 76, 39);
                    fiso.RowColor2 = Color.FromArgb(221, 138, 117);
                    fiso.BackgroundVideo = null;
                    fiso.Medaglie.ImageName = "Obterex.Prints.IOC.Images.FISO.medaglie.png";
                    fiso.MedaglieFlag.ImageName = "Obterex.Prints.IOC.Images.FISO.medaglieflag.png";
                    return fiso;
                case IOCConfigs.WCup2021:
                    IOCPrintConfig wcup = GetConfigGeneric("WCUP2021");
                    wcup.Logo.X = 0.8;
                    wcup.Logo.Y = 0.7;
                    wcup.Logo.H = 2.8;
                    wcup.Logo.W = 6.58;
                    wcup.Footer = FOOTER_OBTEREX;
                    wcup.Sport = "";
                    wcup.CategoriaTitolo = true;
                    wcup.BackgroundColor = Color.FromArgb(51, 51, 51);
                    wcup.TitleColor = Color.FromArgb(255, 102, 0);
                    wcup.TextTitleColor = Color.White;
                    wcup.TextColor = Color.White;
                    wcup.RowColor1 = Color.FromArgb(56, 56, 56);
                    wcup.RowColor2 = Color.FromArgb(70, 70, 70);
                    wcup.BackgroundVideo = null;
                    wcup.Medaglie.ImageName = "Obterex.Prints.IOC.Images.WCUP2021.medaglie.png";
                    wcup.MedaglieFlag.ImageName = "Obterex.Prints.IOC.Images.WCUP2021.medaglieflag.png";
                    return wcup;
                case IOCConfigs.EOC2023:
                    IOCPrintConfig eoc2023 = GetConfigGeneric("EOC2023");
                    eoc2023.Logo.X = 0.8;
                    eoc2023.Logo.Y = 0.7;
                    eoc2023.Logo.H = 2.8;
                    eoc2023.Logo.W = 6.58;
                    eoc2023.Footer = FOOTER_OBTEREX;
                    eoc2023.Sport = "";
                    eoc2023.CategoriaTitolo = true;
                    eoc2023.BackgroundColor = Color.FromArgb(51, 51, 51);
                    eoc2023.TitleColor = Color.FromArgb(255, 102, 0);
                    eoc2023.TextTitleColor = Color.White;
                    eoc2023.TextColor = Color.White;
                    eoc2023.RowColor1 = Color.FromArgb(56, 56, 56);
                    eoc2023.RowColor2 = Color.FromArgb(70, 70, 70);
                    eoc2023.BackgroundVideo = null;
                    eoc2023.Medaglie.ImageName = "Obterex.Prints.IOC.Images.EOC2023.medaglie.png";
                    eoc2023.MedaglieFlag.ImageName = "Obterex.Prints.IOC.Images.EOC2023.medaglieflag.png";
                    return eoc2023;
                case IOCConfigs.EOC2023W:
                    IOCPrintConfig eoc2023W = GetConfigGeneric("EOC2023W");
                    eoc2023W.Logo.X = 0.8;
                    eoc2023W.Logo.Y = 0.7;
                    eoc2023W.Logo.H = 2.8;
                    eoc2023W.Logo.W = 6.58;
                    eoc2023W.Footer = FOOTER_OBTEREX;
                    eoc2023W.Sport = "";
                    eoc2023W.CategoriaTitolo = true;
                    eoc2023W.BackgroundColor = Color.White;
                    eoc2023W.TitleColor = Color.FromArgb(58,58,57);
                    eoc2023W.TextTitleColor = Color.White;
                    eoc2023W.TextColor = Color.FromArgb(58,58,57);
                    eoc2023W.RowColor1 = Color.White;
                    eoc2023W.RowColor2 = Color.FromArgb(200, 200, 200);
                    // TextTitleColor1 and TextTitleColor2 are changed only here; every other
                    // preset keeps the constructor's white.
                    eoc2023W.TextTitleColor1 = Color.FromArgb(58, 58, 57);
                    eoc2023W.TextTitleColor2 = Color.FromArgb(58, 58, 57);
                    eoc2023W.BackgroundVideo = null;
                    eoc2023W.Medaglie.ImageName = "Obterex.Prints.IOC.Images.EOC2023W.medaglie.png";
                    eoc2023W.MedaglieFlag.ImageName = "Obterex.Prints.IOC.Images.EOC2023W.medaglieflag.png";
                    return eoc2023W;
                case IOCConfigs.Obterex:
                case IOCConfigs.Custom:
                    // Both modes start from the Neutral folder and then point Logo and LogoSport
                    // at fixed resources with their own placement. LogoSponsor and LogoVideo keep
                    // the Neutral folder's files.
                    IOCPrintConfig c = GetConfigGeneric("Neutral");
                    c.Logo.ResImage = true;
                    c.Logo.ImageName = "Obterex.Prints.IOC.Images.LogoObterex.png";
                    c.Logo.X = 0.8;
                    c.Logo.Y = 3.0;
                    c.Logo.H = 0.9;
                    c.Logo.W = 4.0;
                    c.Footer = FOOTER_OBTEREX;

                    c.LogoSport.ResImage = true;
                    c.LogoSport.ImageName = "Obterex.Prints.IOC.Images.LogoEvnovo.png";
                    c.LogoSport.X = 17.5;
                    c.LogoSport.Y = 1.5;
                    c.LogoSport.H = 2.1;
                    c.LogoSport.W = 1.58;
                    c.Sport = "";
                    c.CategoriaTitolo = true;
                    c.BackgroundColor = Color.FromArgb(51, 51, 51);
                    c.TitleColor = Color.FromArgb(255, 102, 0);
                    c.TextTitleColor = Color.White;
                    c.TextColor = Color.White;
                    c.RowColor1 = Color.FromArgb(56, 56, 56);
                    c.RowColor2 = Color.FromArgb(70, 70, 70);
                    c.BackgroundVideo = null;
                    // Custom differs from Obterex only here: with BackgroundPodium null,
                    // GetImage(IOCImages.BackgroundPodium) returns null and ResetCache has nothing
                    // to clear for it.
                    if(mode == IOCConfigs.Custom)
                        c.BackgroundPodium = null;
                    return c;
            }
            return null;
        }

        /// <summary>
        /// Sets the name of every image of a new default configuration. The folder affects only
        /// Logo, LogoSport, LogoSponsor and LogoVideo; for example, folder "FISO" gives the Logo
        /// resource "Obterex.Prints.IOC.Images.FISO.logo.png". Because each IOCImage starts with
        /// ResImage true, all of these names are read as embedded resources.
        /// </summary>
        public static IOCPrintConfig GetConfigGeneric(string folder)
        {
            IOCPrintConfig config = new IOCPrintConfig();

            config.Logo.ImageName = string.Format("Obterex.Prints.IOC.Images.{0}.logo.png", folder);
            config.LogoSport.ImageName = string.Format("Obterex.Prints.IOC.Images.{0}.logoor.png", folder);
            config.LogoSponsor.ImageName = string.Format("Obterex.Prints.IOC.Images.{0}.sponsor.png", folder);
            // LogoObterex and LogoTiming use one fixed resource whatever the folder.
            config.LogoObterex.ImageName = string.Format("Obterex.Prints.IOC.Images.LogoObterex.png", folder);

            config.LogoVideo.ImageName = string.Format("Obterex.Prints.IOC.Images.{0}.logovideo.png", folder);
            // The medal images get shared names whatever the folder; presets that want their own
            // replace the names afterwards.
            config.Medaglie.ImageName = "Obterex.Prints.IOC.Images.medaglie.png";
            config.MedaglieD.ImageName = "Obterex.Prints.IOC.Images.medaglieD.png";
            config.MedaglieFlag.ImageName = "Obterex.Prints.IOC.Images.medaglieflag.png";
            config.LogoTiming.ImageName = string.Format("Obterex.Prints.IOC.Images.ObterexTiming.png", folder);
            // BackgroundVideo and BackgroundPodium share one resource name but stay separate
            // IOCImage instances, each with its own cache.
            config.BackgroundVideo.ImageName = "Obterex.Prints.IOC.Images.Background.png";
            config.BackgroundPodium.ImageName = "Obterex.Prints.IOC.Images.Background.png";

            return config;
        }

        /// <summary>
        /// Builds a whole new Neutral configuration on every call and returns one of its images.
        /// The caller therefore gets an unshared instance carrying the constructor's position and
        /// the Neutral resource name, or null for a type GetImage does not map.
        /// </summary>
        public static IOCImage GetImageDefault(IOCImages type)
        {
            return GetConfigGeneric("Neutral").GetImage(type);
        }

        /// <summary>
        /// ToXml always writes Logo, LogoSport and LogoSponsor. FromXml never replaces these three
        /// objects; it only updates them in place.
        /// </summary>
        public IOCImage Logo { get; set; }
        public IOCImage LogoSport { get; set; }
        public IOCImage LogoSponsor { get; set; }
        public IOCImage LogoVideo { get; set; }
        /// <summary>
        /// Logo di Obterex sulle stampe.
        /// </summary>
        public IOCImage LogoObterex { get; set; }
        public IOCImage Medaglie { get; set; }
        public IOCImage MedaglieD { get; set; }
        public IOCImage MedaglieFlag { get; set; }
        public IOCImage LogoTiming { get; set; }
        public IOCImage BackgroundVideo { get; set; }
        public IOCImage BackgroundPodium { get; set; }

        /// <summary>
        /// Indica se bisogna mostrare il logo di orbos sulle stampe o no.
        /// </summary>
        [SaveXml]
        public bool PrintLogoObterex { get; set; }

        /// <summary>
        /// Indica se stampare il logo di Obterex o no nelle stampe.
        /// </summary>
        [SaveXml]
        public bool PrintObterex { get; set; }

        [SaveXml]
        public bool PrintNameFile { get; set; }

        [SaveXml]
        public bool DrawRowsResult { get; set; }

        [SaveXml]
        public bool DrawRowsPodium { get; set; }

        [SaveXml]
        public string Footer { get; set; }

        [SaveXml]
        public string Sport { get; set; }

        [SaveXml]
        public string VictoryCeremony { get; set; }

        [SaveXml]
        public bool StampaNonPartiti { get; set; }

        /// <summary>
        /// The constructor does not set this, so it is false unless a preset or saved data turns it
        /// on.
        /// </summary>
        [SaveXml]
        public bool CategoriaTitolo { get; set; }

        [SaveXml]
        public bool StampaCategoriaTitolo { get; set; }

        /// <summary>
        /// The constructor leaves this null.
        /// </summary>
        [SaveXml]
        public string Titolo { get; set; }

        /// <summary>
        /// None of the Color properties is marked [SaveXml]; ToXml and FromXml store them as
        /// integers through WriteColor and LoadColor.
        /// </summary>
        public Color BackgroundColor { get; set; }

        public Color TitleColor { get; set; }

        public Color RowColor1 { get; set; }

        public Color RowColor2 { get; set; }

        public Color TextColor { get; set; }

        public Color TextTitleColor { get; set; }

        [SaveXml]
        public bool PrintTitle1 { get; set; }

        [SaveXml]
        public bool PrintTitle2 { get; set; }

        public Color TextTitleColor1 { get; set; }

        public Color TextTitleColor2 { get; set; }

        /// <summary>
        /// Reads the base values first, then each image element, then each color. A color property
        /// is overwritten only when its element exists and parses as an integer. A missing or
        /// unreadable color keeps the value the instance already had, such as the Neutral defaults
        /// when called from Duplicate.
        /// </summary>
        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);

            // The return value is ignored for these three. When the element is missing, the
            // existing image stays with its cache cleared; when it is present, the same instance
            // is updated in place.
            LoadImage(Logo, data, "logo", IOCImages.Logo);
            LoadImage(LogoSport, data, "logosport", IOCImages.LogoSport);
            LoadImage(LogoSponsor, data, "logosponsor", IOCImages.LogoSponsor);
            // These five take the return value, so a missing element sets the property to null. A
            // null property is rebuilt from the Neutral defaults when its element is present.
            LogoVideo = LoadImage(LogoVideo, data, "logovideo", IOCImages.LogoVideo);
            BackgroundVideo = LoadImage(BackgroundVideo, data, "backvideo", IOCImages.BackgroundVideo);
            Medaglie = LoadImage(Medaglie, data, "medaglie", IOCImages.Medaglie);
            MedaglieD = LoadImage(MedaglieD, data, "medaglied", IOCImages.MedaglieD);
            MedaglieFlag = LoadImage(MedaglieFlag, data, "medaglief", IOCImages.MedaglieFlag);

            if (LoadColor(data, "BackgroundColor", out Color c))
                BackgroundColor = c;
            if (LoadColor(data, "TitleColor", out c))
                TitleColor = c;
            if (LoadColor(data, "RowColor1", out c))
                RowColor1 = c;
            if (LoadColor(data, "RowColor2", out c))
                RowColor2 = c;
            if (LoadColor(data, "TextColor", out c))
                TextColor = c;
            if (LoadColor(data, "TextTitleColor", out c))
                TextTitleColor = c;

            if (LoadColor(data, "TextTitleColor1", out c))
                TextTitleColor1 = c;
            if (LoadColor(data, "TextTitleColor2", out c))
                TextTitleColor2 = c;
        }

        /// <summary>
        /// Clears any cached bitmap first, even if no element is found. If the element is present,
        /// a null image is first replaced by the Neutral default for type, so the element is read
        /// over a default position and name, and the image is returned. With no element the method
        /// returns null.
        /// </summary>
        private IOCImage LoadImage(IOCImage image, XmlNode data, string key, IOCImages type)
        {
            if (image != null)
                image.ResetCache();

            XmlNode node = data.SelectSingleNode(key);
            if (node != null)
            {
                if (image == null)
                    image = GetImageDefault(type);

                image.FromXml(node);
                return image;
            }
            return null;
        }

        /// <summary>
        /// Reads a packed ARGB integer as written by WriteColor; for example, Color.White is stored
        /// as -1, and Color.FromArgb(-1) gives opaque white again. Missing or non-integer text
        /// yields false with Transparent, and callers then keep their current color.
        /// </summary>
        private bool LoadColor(XmlNode data, string key, out Color color)
        {
            XmlNode node = data.SelectSingleNode(key);
            if (node == null)
            {
                color = Color.Transparent;
                return false;
            }

            int temp;
            if (!int.TryParse(node.InnerText, out temp))
            {
                color = Color.Transparent;
                return false;
            }
            color = Color.FromArgb(temp);
            return true;
        }

        /// <summary>
        /// Writes everything inside one "prints" element, which Duplicate then selects by name. The
        /// optional images below are skipped when null, and on reading an absent element sets them
        /// to null, so null survives a round trip.
        /// </summary>
        public override void ToXml(System.Xml.XmlWriter writer)
        {
            writer.WriteStartElement("prints");
            base.ToXml(writer);

            writer.WriteStartElement("logo");
            Logo.ToXml(writer);
            writer.WriteEndElement();

            writer.WriteStartElement("logosport");
            LogoSport.ToXml(writer);
            writer.WriteEndElement();

            writer.WriteStartElement("logosponsor");
            LogoSponsor.ToXml(writer);
            writer.WriteEndElement();

            if (LogoVideo != null)
            {
                writer.WriteStartElement("logovideo");
                LogoVideo.ToXml(writer);
                writer.WriteEndElement();
            }

            if (Medaglie != null)
            {
                writer.WriteStartElement("medaglie");
                Medaglie.ToXml(writer);
                writer.WriteEndElement();
            }

            if (MedaglieD != null)
            {
                writer.WriteStartElement("medaglied");
                MedaglieD.ToXml(writer);
                writer.WriteEndElement();
            }

            if (MedaglieFlag != null)
            {
                writer.WriteStartElement("medaglief");
                MedaglieFlag.ToXml(writer);
                writer.WriteEndElement();
            }

            if (BackgroundVideo != null)
            {
                writer.WriteStartElement("backvideo");
                BackgroundVideo.ToXml(writer);
                writer.WriteEndElement();
            }

            // All eight colors are always written, so a round trip restores each of them. The
            // element names must match the keys used in FromXml.
            WriteColor(writer, BackgroundColor, "BackgroundColor");
            WriteColor(writer, TitleColor, "TitleColor");
            WriteColor(writer, RowColor1, "RowColor1");
            WriteColor(writer, RowColor2, "RowColor2");
            WriteColor(writer, TextColor, "TextColor");
            WriteColor(writer, TextTitleColor, "TextTitleColor");
            WriteColor(writer, TextTitleColor1, "TextTitleColor1");
            WriteColor(writer, TextTitleColor2, "TextTitleColor2");

            writer.WriteEndElement();
        }

        /// <summary>
        /// Stores the decimal text of ToArgb, alpha included, so LoadColor can rebuild the color
        /// with int.TryParse and Color.FromArgb.
        /// </summary>
        private void WriteColor(XmlWriter writer , Color color, string name)
        {
            writer.WriteStartElement(name);
            writer.WriteRaw(color.ToArgb().ToString());
            writer.WriteEndElement();
        }

        /// <summary>
        /// Private, so instances are created only inside this class, as in GetConfigGeneric. Every
        /// image slot gets a new IOCImage, which GetConfigGeneric relies on when it sets names
        /// without checking for null.
        /// </summary>
        private IOCPrintConfig()
        {
            Logo = new IOCImage();
            LogoSport = new IOCImage();
            LogoSponsor = new IOCImage();
            LogoVideo = new IOCImage();
            LogoTiming = new IOCImage();

            Medaglie = new IOCImage();
            MedaglieD = new IOCImage();
            MedaglieFlag = new IOCImage();

            BackgroundVideo = new IOCImage();
            BackgroundPodium = new IOCImage();

            LogoObterex = new IOCImage();

            // Print images use small placement values here, while the video images further down
            // are sized with VIDEO_WIDTH and VIDEO_HEIGHT.
            Logo.X = (0.6d );
            Logo.Y = (0.6d );
            Logo.W = (3.2d);
            Logo.H = (3.2d );

            LogoSport.X = (17.3);
            LogoSport.Y = (0.8);
            LogoSport.W = (2.78);
            LogoSport.H = (2.78);

            LogoSponsor.X = (0.8);
            LogoSponsor.Y = (27.4 );
            LogoSponsor.W = (19.4);
            LogoSponsor.H = (1.46 );

            // LogoVideo spans the full width at the top: origin 0, 0, width 1920, height 250.
            LogoVideo.X = 0;
            LogoVideo.Y = 0;
            LogoVideo.W = VIDEO_WIDTH;
            LogoVideo.H = 250;

            Medaglie.X = 56;
            Medaglie.Y = 480;
            Medaglie.W = 120;
            Medaglie.H = 431;

            MedaglieD.X = 37;
            MedaglieD.Y = 382;
            MedaglieD.W = 124;
            MedaglieD.H = 555;

            // MedaglieFlag fills the bottom band of the video area: Y 928 plus H 152 equals
            // VIDEO_HEIGHT 1080.
            MedaglieFlag.X = 0;
            MedaglieFlag.Y = 928;
            MedaglieFlag.W = VIDEO_WIDTH;
            MedaglieFlag.H = 152;

            BackgroundVideo.X = 0;
            BackgroundVideo.Y = 0;
            BackgroundVideo.W = VIDEO_WIDTH;
            BackgroundVideo.H = VIDEO_HEIGHT;

            BackgroundPodium.X = 0;
            BackgroundPodium.Y = 0;
            BackgroundPodium.W = VIDEO_WIDTH;
            BackgroundPodium.H = VIDEO_HEIGHT;

            LogoObterex.X = 0.8;
            LogoObterex.Y = 26.8;
            LogoObterex.W = 2;
            LogoObterex.H = 0.45;

            //Configurazioni default.
            PrintLogoObterex = true;
            PrintObterex = true;
            DrawRowsResult = true;
            DrawRowsPodium = true;
            Footer = "";
            PrintNameFile = false;
            Sport = "Orienteering";
            VictoryCeremony = "VICTORY CEREMONY";
            StampaNonPartiti = false;

            // Default palette; presets that change it replace these values outright.
            BackgroundColor = Color.FromArgb(0, 92, 139);
            TitleColor = Color.FromArgb(237, 27, 47);
            TextTitleColor = Color.White;
            TextColor = Color.White;
            RowColor1 = Color.FromArgb(0, 166, 210);
            RowColor2 = Color.FromArgb(0, 102, 149);
            TextTitleColor1 = Color.White;
            TextTitleColor2 = Color.White;

            PrintTitle1 = true;
            PrintTitle2 = true;

            // StampaCategoriaTitolo defaults to true, while CategoriaTitolo is left false.
            StampaCategoriaTitolo = true;
        }

        /// <summary>
        /// Copies through XML by writing this configuration and reading it into a new Neutral one.
        /// ToXml writes no element for LogoObterex, LogoTiming or BackgroundPodium, so the copy
        /// keeps the Neutral values for them. The copy shares no image instance with the source.
        /// </summary>
        public IOCPrintConfig Duplicate()
        {
            StringBuilder sb = new StringBuilder();
            // The using block disposes the writer before sb is read, so all of the output is in
            // the string.
            using (System.Xml.XmlWriter writer = System.Xml.XmlWriter.Create(sb))
            {
                this.ToXml(writer);
                writer.Flush();
            }

            IOCPrintConfig result = GetConfig(IOCConfigs.Neutral);
            XmlDocument doc = new XmlDocument();
            doc.LoadXml(sb.ToString());
            // FromXml sets LogoVideo, BackgroundVideo and the medal images to null in the copy
            // when they were null in the source, since their elements are absent.
            result.FromXml(doc.SelectSingleNode("prints"));
            return result;
        }

        /// <summary>
        /// Maps each IOCImages value to the matching property. Returns null for any other value, or
        /// when that property is itself null.
        /// </summary>
        public IOCImage GetImage(IOCImages type)
        {
            switch (type)
            {
                case IOCImages.Logo:
                    return Logo;
                case IOCImages.LogoSport:
                    return LogoSport;
                case IOCImages.LogoSponsor:
                    return LogoSponsor;
                case IOCImages.LogoVideo:
                    return LogoVideo;
                case IOCImages.LogoObterex:
                    return LogoObterex;
                case IOCImages.Medaglie:
                    return Medaglie;
                case IOCImages.MedaglieD:
                    return MedaglieD;
                case IOCImages.MedaglieFlag:
                    return MedaglieFlag;
                case IOCImages.LogoTiming:
                    return LogoTiming;
                case IOCImages.BackgroundVideo:
                    return BackgroundVideo;
                case IOCImages.BackgroundPodium:
                    return BackgroundPodium;
            }
            return null;
        }

        /// <summary>
        /// Cancella la cache di tutte le immagini.
        /// </summary>
        public void ResetCache()
        {
            // Only Logo, LogoSport, LogoSponsor and LogoObterex are cleared here. The medal,
            // video, timing and background images keep any cached bitmap until their own
            // ResetCache is called or their name changes.
            if (Logo != null)
                Logo.ResetCache();
            if (LogoSport != null)
                LogoSport.ResetCache();
            if (LogoSponsor != null)
                LogoSponsor.ResetCache();
            if (LogoObterex != null)
                LogoObterex.ResetCache();
        }
    }
}
