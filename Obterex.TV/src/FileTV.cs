/*
 * Holds the settings of a TV display output and saves them as an "otv" XML document, together with
 * lists of frames and guests. The settings cover screen size and position, monitor, background
 * colour, clock position, auto-show timing and where race data comes from. Each property setter
 * raises PropertyChanged so bound views refresh. Salva writes through ToXml. Apri reads everything
 * back through FromXml, while LoadXml restores only the base settings, after a version check.
 * ApriFileObterex gets the race file either from FileGara or by downloading it from Server, and
 * opens it in the shared MyEngine instance. It keeps a temporary copy of the last file that
 * opened, to fall back on when a later open fails.
 */
using System;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Net;
using System.Windows.Media;
using System.Xml;
using System.Windows.Forms;
using Obterex.Engine.Attributes;
using Obterex.Engine.Dati;
using Evnovo.Langs;
using Evnovo.Xml;
using Obterex.Engine.Exceptions;
using System.Windows;
using System.ComponentModel;
using Obterex.Engine;
using Obterex.Engine.Enums;
using Evnovo;

namespace Obterex.TV
{
    /// <summary>
    /// Persisted settings plus change notification, so one instance can be both saved and bound to
    /// a settings view.
    /// </summary>
    public class FileTV : DatiSalvaBase, INotifyPropertyChanged
    {
        /// <summary>
        /// Taken from the engine singleton when the object is built; used to translate log lines
        /// and message box text.
        /// </summary>
        private LangsManager LM = MyEngine.Instance.LM;

        /// <summary>
        /// Written as the root's version attribute; LoadXml throws VersionException for any other
        /// value, while Apri does not check it.
        /// </summary>
        private const string VERSION = "1.0";

        /// <summary>
        /// Path of a temporary copy of the last race file that opened without error, replaced by
        /// CreaFileRecupero. It stays null until the first success; File.Exists(null) is false, so
        /// a failure before then makes ApriFileObterex return null.
        /// </summary>
        private String UltimoFileAperto;
        /// <summary>
        /// Temporary file from the last successful download. It is deleted when a newer download
        /// succeeds and is reused when a download fails.
        /// </summary>
        private String ServerFile;

        ApplicationMode _Mode;
        Color _BackgroundColor = Color.FromArgb(255, 100, 100, 100);
        int _ResolutionWidth = 960;
        int _ResolutionHeight = 540;
        int _ScreenX;
        int _ScreenY;
        Int32 _Monitor = 1;
        /// <summary>
        /// Public field; assigning it directly skips the PropertyChanged that the UsaDecimi setter
        /// raises.
        /// </summary>
        public Boolean _UsaDecimi = true;

        /// <summary>
        /// The web server is the default source, so FileGara is ignored until FileMode is changed.
        /// </summary>
        FileMode _FileMode = FileMode.WebServer;
        String _FileGara = "";
        /// <summary>
        /// Base address only; ApriWebServer strips one trailing slash and appends "/gara.og4".
        /// </summary>
        String _Server = "http://127.0.0.1:8080";
        int _NumeroGara = 1;
        bool _UsaTcpServer = false;
        bool _MostraCategoria = true;
        string _TcpServer = "127.0.0.1";
        int _TcpPort = 2020;
        TransitionMode _EffettoTransizione = TransitionMode.Opacity;
        AutoShowMode _AutoShowMode;
        AutoShowActivation _AutoShowActivation;
        int _RadioPointAuto = 31;
        int _RadioPointPassaggio = 1;
        int _PreWarning = 100;
        int _DelayAutoShow;
        int _AutoShowTime;
        int _AutoShowMax;
        bool _MostraTempoGara;
        int _ClockX = 100;
        int _ClockY = 100;
        TimeFormat _TimeFormat;
        bool _MostraSJ;

        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// The colour is set through the property rather than the field, so the same notification
        /// path is used, though no handler can be attached yet.
        /// </summary>
        public FileTV()
        {
            BackgroundColor = Color.FromArgb(255, 100, 100,100);

            // Each brush is built once here and shared; every one is a vertical gradient from
            // CreateBackground.
            WhiteBackgroundBrush = CreateBackground(Color.FromArgb(255, 255, 255, 255), Color.FromArgb(255, 170, 170, 170));
            YellowBackgroundBrush = CreateBackground(Color.FromArgb(255, 255, 212, 0), Color.FromArgb(255, 193, 158, 0));
            RedBackgroundBrush = CreateBackground(Color.FromArgb(255, 255, 0, 0), Color.FromArgb(255, 139, 0, 0));
            GreenBackgroundBrush = CreateBackground(Colors.Green, Colors.DarkGreen);
            OrangeBackgroundBrush = CreateBackground(Colors.Orange, Colors.OrangeRed);


            // The collections are created once and never replaced (private setters), so bindings
            // to them stay valid; FromXml clears and refills them in place.
            Frames = new ObservableCollection<FrameTv>();
            Guests = new ObservableCollection<Guest>();
        }

        [SaveXml]
        public ApplicationMode Mode
        {
            get
            {
                return _Mode;
            }
            set
            {
                _Mode = value;
                OnPropertyChanged("Mode");
            }
        }

        [SaveXml]
        public Color BackgroundColor
        {
            get
            {
                return _BackgroundColor;
            }
            set
            {
                _BackgroundColor = value;
                OnPropertyChanged("BackgroundColor");
                // BackgroundBrush and BackgroundString are computed from the colour and have no
                // setters, so their change must be raised here.
                OnPropertyChanged("BackgroundBrush");
                OnPropertyChanged("BackgroundString");
            }
        }

        public string BackgroundString
        {
            get
            {
                // Alpha is left out: the default colour (255,100,100,100) gives "(100,100,100)".
                return String.Format("({0},{1},{2})", _BackgroundColor.R, _BackgroundColor.G, _BackgroundColor.B);
            }
        }

        public Brush BackgroundBrush
        {
            get
            {
                // A new brush is made on every read, so callers do not share one instance.
                return new SolidColorBrush(BackgroundColor);
            }
        }

        [SaveXml]
        public int ResolutionWidth
        {
            get
            {
                return _ResolutionWidth;
            }
            set
            {
                _ResolutionWidth = value;
                OnPropertyChanged("ResolutionWidth");
            }
        }

        [SaveXml]
        public int ResolutionHeight
        {
            get
            {
                return _ResolutionHeight;
            }
            set
            {
                _ResolutionHeight = value;
                OnPropertyChanged("ResolutionHeight");
            }
        }

        [SaveXml]
        public int ScreenX
        {
            get
            {
                return _ScreenX;
            }
            set
            {
                _ScreenX = value;
                OnPropertyChanged("ScreenX");
            }
        }

        [SaveXml]
        public int ScreenY
        {
            get
            {
                return _ScreenY;
            }
            set
            {
                _ScreenY = value;
                OnPropertyChanged("ScreenY");
            }
        }

        [SaveXml]
        public Int32 Monitor
        {
            get
            {
                return _Monitor;
            }
            set
            {
                _Monitor = value;
                OnPropertyChanged("Monitor");
            }
        }

        [SaveXml]
        public Boolean UsaDecimi
        {
            get
            {
                return _UsaDecimi;
            }
            set
            {
                _UsaDecimi = value;
                OnPropertyChanged("UsaDecimi");
            }
        }

        public ObservableCollection<FrameTv> Frames { get; private set; }
        
        public ObservableCollection<Guest> Guests { get; private set; }

        [SaveXml]
        public FileMode FileMode
        {
            get
            {
                return _FileMode;
            }
            set
            {
                _FileMode = value;
                OnPropertyChanged("FileMode");
            }
        }

        [SaveXml]
        public String FileGara
        {
            get
            {
                return _FileGara;
            }
            set
            {
                _FileGara = value;
                OnPropertyChanged("FileGara");
            }
        }

        [SaveXml]
        public String Server
        {
            get
            {
                return _Server;
            }
            set
            {
                _Server = value;
                OnPropertyChanged("Server");
            }
        }

        [SaveXml]
        public int NumeroGara
        {
            get
            {
                return _NumeroGara;
            }
            set
            {
                _NumeroGara = value;
                OnPropertyChanged("NumeroGara");
            }
        }

        [SaveXml]
        public bool UsaTcpServer
        {
            get
            {
                return _UsaTcpServer;
            }
            set
            {
                _UsaTcpServer = value;
                OnPropertyChanged("UsaTcpServer");
            }
        }

        [SaveXml]
        public bool MostraCategoria
        {
            get
            {
                return _MostraCategoria;
            }
            set
            {
                _MostraCategoria = value;
                OnPropertyChanged("MostraCategoria");
            }
        }

        [SaveXml]
        public String TcpServer
        {
            get
            {
                return _TcpServer;
            }
            set
            {
                _TcpServer = value;
                OnPropertyChanged("TcpServer");
            }
        }

        [SaveXml]
        public int TcpPort
        {
            get
            {
                return _TcpPort;
            }
            set
            {
                _TcpPort = value;
                OnPropertyChanged("TcpPort");
            }
        }

        [SaveXml]
        public TransitionMode EffettoTransizione
        {
            get
            {
                return _EffettoTransizione;
            }
            set
            {
                _EffettoTransizione = value;
                OnPropertyChanged("EffettoTransizione");
            }
        }
        
        [SaveXml]
        public AutoShowMode AutoShowMode
        {
            get
            {
                return _AutoShowMode;
            }
            set
            {
                _AutoShowMode = value;
                OnPropertyChanged("AutoShowMode");
            }
        }

        [SaveXml]
        public AutoShowActivation AutoShowActivation
        {
            get
            {
                return _AutoShowActivation;
            }
            set
            {
                _AutoShowActivation = value;
                OnPropertyChanged("AutoShowActivation");
            }
        }

        [SaveXml]
        public int RadioPointAuto
        {
            get
            {
                return _RadioPointAuto;
            }
            set
            {
                _RadioPointAuto = value;
                OnPropertyChanged("RadioPointAuto");
            }
        }

        [SaveXml]
        public int RadioPointPassaggio
        {
            get
            {
                return _RadioPointPassaggio;
            }
            set
            {
                _RadioPointPassaggio = value;
                OnPropertyChanged("RadioPointPassaggio");
            }
        }

        [SaveXml]
        public int PreWarning
        {
            get
            {
                return _PreWarning;
            }
            set
            {
                _PreWarning = value;
                OnPropertyChanged("PreWarning");
            }
        }

        [SaveXml]
        public int DelayAutoShow
        {
            get
            {
                return _DelayAutoShow;
            }
            set
            {
                _DelayAutoShow = value;
                OnPropertyChanged("DelayAutoShow");
            }
        }

        [SaveXml]
        public int AutoShowTime
        {
            get
            {
                return _AutoShowTime;
            }
            set
            {
                _AutoShowTime = value;
                OnPropertyChanged("AutoShowTime");
            }
        }

        [SaveXml]
        public int AutoShowMax
        {
            get
            {
                return _AutoShowMax;
            }
            set
            {
                _AutoShowMax = value;
                OnPropertyChanged("AutoShowMax");
            }
        }

        [SaveXml]
        public bool MostraTempoGara
        {
            get
            {
                return _MostraTempoGara;
            }
            set
            {
                _MostraTempoGara = value;
                OnPropertyChanged("MostraTempoGara");
            }
        }

        [SaveXml]
        public int ClockX
        {
            get
            {
                return _ClockX;
            }
            set
            {
                _ClockX = value;
                OnPropertyChanged("ClockX");
            }
        }

        [SaveXml]
        public int ClockY
        {
            get
            {
                return _ClockY;
            }
            set
            {
                _ClockY = value;
                OnPropertyChanged("ClockY");
            }
        }

        [SaveXml]
        public TimeFormat TimeFormat
        {
            get
            {
                return _TimeFormat;
            }
            set
            {
                _TimeFormat = value;
                OnPropertyChanged("TimeFormat");
            }
        }

        [SaveXml]
        public bool MostraSJ
        {
            get
            {
                return _MostraSJ;
            }
            set
            {
                _MostraSJ = value;
                OnPropertyChanged("MostraSJ");
            }
        }

        public Brush WhiteBackgroundBrush { get; private set; }

        public Brush YellowBackgroundBrush { get; private set; }

        public Brush RedBackgroundBrush { get; private set; }

        public Brush GreenBackgroundBrush { get; private set; }

        public Brush OrangeBackgroundBrush { get; private set; }

        /// <summary>
        /// Writes the otv root with program and version attributes, then the base settings, then a
        /// frames element and a guests element. FromXml looks for ftv nodes under frames, so the
        /// element each FrameTv writes must match that name.
        /// </summary>
        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("otv");
            writer.WriteAttributeString("program", "obterex.tv");
            writer.WriteAttributeString("version", VERSION);

            base.ToXml(writer);            

            writer.WriteStartElement("frames");
            foreach (FrameTv frame in Frames)
            {
                frame.ToXml(writer);
            }
            writer.WriteEndElement();

            writer.WriteStartElement("guests");
            foreach (Guest guest in Guests)
            {
                // The guest wrapper is written here while Guest.ToXml writes only its content;
                // FromXml passes that same wrapper node to Guest.FromXml.
                writer.WriteStartElement("guest");
                guest.ToXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteEndElement();

            writer.WriteEndElement();
        }

        /// <summary>
        /// Base settings are read first. Both collections are then cleared even when the node has
        /// no frames or guests element, which leaves them empty.
        /// </summary>
        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);

            Frames.Clear();
            foreach (XmlNode node in data.SelectNodes("frames/ftv"))
            {
                FrameTv frame = new FrameTv();
                frame.FromXml(node);
                Frames.Add(frame);
            }

            Guests.Clear();
            foreach (XmlNode node in data.SelectNodes("guests/guest"))
            {
                Guest guest = new Guest();
                guest.FromXml(node);
                Guests.Add(guest);
            }
        }

        /// <summary>
        /// Restores only the base settings, leaving Frames and Guests untouched. An unreadable file
        /// or a missing otv root returns silently with nothing changed.
        /// </summary>
        public void LoadXml(string file)
        {
            XmlDocument xml = new XmlDocument();
            try
            {
                xml.Load(file);
            }
            catch
            {
                return;
            }
            XmlNode node = xml.SelectSingleNode("otv");
            if (node == null)
            {
                return;
            }
            // A missing version attribute defaults to VERSION, so files without one are accepted.
            string version = XmlLib.GetAttr(node, "version", VERSION);
            if (version != VERSION)
            {
                throw new VersionException(version, VERSION);
            }
            base.FromXml(node);
        }

        /// <summary>
        /// The handler is copied to a local first, so an unsubscribe between the null check and the
        /// call cannot leave a null delegate to invoke.
        /// </summary>
        public void OnPropertyChanged(string name)
        {
            var tmp = PropertyChanged;
            if (tmp != null)
                tmp(this, new System.ComponentModel.PropertyChangedEventArgs(name));


        }

        /// <summary>
        /// Uses a throwaway log collection, so messages are lost, but the error message box still
        /// appears.
        /// </summary>
        public DatiGara ApriFileObterex()
        {
            return ApriFileObterex(new ObservableCollection<Log>());
        }

        /// <summary>
        /// Returns the race the engine opened, or null when neither the requested file nor the
        /// fallback copy could be opened. Failures are written to logs and shown in a blocking
        /// message box instead of being thrown.
        /// </summary>
        public DatiGara ApriFileObterex(ObservableCollection<Log> logs)
        {
            String percorsoFile = FileGara;

            if (FileMode == FileMode.WebServer)
            {
                // In web mode the downloaded temp file, or the previous download if this one
                // failed, replaces FileGara; null means there is nothing to open at all.
                percorsoFile = ApriWebServer(logs);
                if (String.IsNullOrEmpty(percorsoFile))
                {
                    return null;
                }
            }

            try
            {
                MyEngine.Instance.ApriProgetto(percorsoFile);

                // Multi-day projects also need one day selected; a missing day throws inside this
                // try, so it takes the same fallback path as an open error.
                if (MyEngine.Instance.Progetto.Tipo == TypeProgetto.MultiDays)
                {
                    ApriGaraGiorno(NumeroGara);
                }

                // The recovery copy is made only after the open and day selection succeed, so it
                // always holds a file that worked.
                CreaFileRecupero(percorsoFile);
            }
            catch (Exception ex)
            {
                String message = LM.T("Errore apertura gara: ") + ex.Message;
                logs.Add(new Log(Colors.Red, message));
                System.Windows.Forms.MessageBox.Show(message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error);

                try
                {
                    //Ripristiniamo l'ultimo file aperto
                    if (File.Exists(UltimoFileAperto))
                    {
                        // The fallback reopens the copy with the same NumeroGara, so a bad day
                        // number fails again here and the method returns null.
                        MyEngine.Instance.ApriProgetto(UltimoFileAperto);

                        if (MyEngine.Instance.Progetto.Tipo == TypeProgetto.MultiDays)
                        {
                            ApriGaraGiorno(NumeroGara);
                        }

                        logs.Add(new Log(Colors.DarkOrange, LM.T("ATTENZIONE: Viene riaperto l'ultimo file usato, verificare il file gara impostato")));
                    }
                    else
                    {
                        return null;
                    }
                }
                catch
                {
                    return null;
                }
            }

            // After a successful fallback this is the race from the recovery copy, not the one
            // FileGara or Server names.
            return MyEngine.Instance.Gara;
        }

        /// <summary>
        /// GetWriter comes from the base class; WriteStartDocument(true) marks the declaration
        /// standalone, and Close flushes the output.
        /// </summary>
        public void Salva(string file)
        {
            XmlWriter writer = GetWriter(file);
            writer.WriteStartDocument(true);
            ToXml(writer);
            writer.WriteEndDocument();
            writer.Close();
        }

        /// <summary>
        /// Loads settings, frames and guests with no version check. A missing file or a missing otv
        /// root returns silently, and load errors are rethrown to the caller.
        /// </summary>
        public void Apri(string file)
        {
            if (!File.Exists(file))
                return;

            XmlDocument xml = new XmlDocument();
            try
            {
                xml.Load(file);
            }
            catch (Exception ex)
            {
                throw ex;
            }
            XmlNode node = xml.SelectSingleNode("otv");
            if (node == null)
                return;
            FromXml(node);
        }

        /// <summary>
        /// The gradient runs from top (0,0) to bottom (0,1). color1 is at the top and blends to
        /// color2 by the halfway stop; the lower half stays solid color2 because the last stop's
        /// colour fills past its offset.
        /// </summary>
        private LinearGradientBrush CreateBackground(Color color1, Color color2)
        {
            LinearGradientBrush lgb = new LinearGradientBrush();
            lgb.StartPoint = new Point(0.0, 0.0);
            lgb.EndPoint = new Point(0.0, 1);
            lgb.GradientStops.Add(new GradientStop(color1, 0.0));
            lgb.GradientStops.Add(new GradientStop(color2, 0.50));
            return lgb;
        }

        /// <summary>
        /// Both steps swallow errors, so a failed cleanup or copy never turns a successful open
        /// into a failure.
        /// </summary>
        private void CreaFileRecupero(String percorsoFile)
        {
            try
            {
                if (File.Exists(UltimoFileAperto))
                {
                    File.Delete(UltimoFileAperto);
                }
            }
            catch { }

            try
            {
                // GetTempFileName creates the empty file first; the copy then overwrites it, which
                // is why overwrite is true.
                UltimoFileAperto = Path.GetTempFileName();
                File.Copy(percorsoFile, UltimoFileAperto, true);
            }
            catch { }
        }

        /// <summary>
        /// Downloads into a new temp file on each call. On success the previous download is deleted
        /// and the new path is remembered; on failure the error is logged and the previous download
        /// is returned if it still exists, else null.
        /// </summary>
        private String ApriWebServer(ObservableCollection<Log> logs)
        {
            String percorsoFile = Path.GetTempFileName();

            try
            {
                String server = CheckWebServerAddress(Server);

                string fileWeb = string.Format("{0}/gara.og4", server);

                System.Net.WebClient client = new System.Net.WebClient();
                client.DownloadFile(new Uri(fileWeb), percorsoFile);

                // The old file is deleted only after the new download succeeded, so one usable
                // download always stays for the failure branch.
                if (File.Exists(ServerFile))
                {
                    try
                    {
                        File.Delete(ServerFile);
                    }
                    catch { }
                }

                ServerFile = percorsoFile;
            }
            catch (Exception ex)
            {
                logs.Add(new Log(Colors.Red, LM.T("Errore Apertura file WebServer: ") + ex.Message));

                if (File.Exists(ServerFile))
                {
                    logs.Add(new Log(Colors.DarkOrange, LM.T("ATTENZIONE: Viene riaperto l'ultimo file scaricato disponibile")));

                    return ServerFile;
                }

                return null;
            }

            return percorsoFile;
        }

        /// <summary>
        /// Removes at most one trailing slash: "a//" becomes "a/". Null or empty is returned
        /// unchanged, and building the Uri from it then fails inside ApriWebServer's try.
        /// </summary>
        private String CheckWebServerAddress(String server)
        {
            if (!String.IsNullOrEmpty(server))
            {
                if (server.EndsWith("/"))
                {
                    server = server.Substring(0, server.Length - 1);
                }
            }

            return server;
        }

        /// <summary>
        /// giorno is 1-based. With three races, NumeroGara 1 selects index 0, while 4 gives index
        /// 3, which is at least Count, so it throws "Gara 4 non presente.". Values below 1 are not
        /// caught by this check.
        /// </summary>
        private void ApriGaraGiorno(int giorno)
        {
            DatiProgetto datiProgetto = MyEngine.Instance.Progetto;

            giorno--;

            if (giorno >= datiProgetto.Gare.Count)
            {
                throw new Exception(MyEngine.Instance.LM.T("Gara {0} non presente.", giorno + 1));
            }

            DatiGaraHeader gara = datiProgetto.Gare[giorno];
            // The project's ApriGara is called on the engine's current project, the same object
            // read into datiProgetto above.
            MyEngine.Instance.Progetto.ApriGara(gara);
        }
    }
}
