using System;
using System.Collections.Generic;
using System.Drawing;
using System.Threading.Tasks;
using System.Windows.Forms;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Net;
using SI_Comm;
using SPORTident.Communication.UsbDevice;

namespace Obterex.LiveCenter
{
    /// <summary>
    /// Receives punches from the sources the settings turn on (ROC, the Learnjoy SSE server, the
    /// SIRAP server, SPORTident USB stations), keeps those that pass the filters, lists them and
    /// raises OnPunch for each on the UI thread; where set, it also sends each punch to the race
    /// web server of Obterex and to a SIRAP receiver.
    /// </summary>
    public class FrmMainLiveCenter : Form
    {
        public delegate void DPunch(PunchArgs args);
        public event DPunch OnPunch;

        private readonly DatiLiveConfig Config;
        private readonly bool ExternalApp;
        private bool Attivo;
        private ROC Roc;
        private LearnjoySseClient Learnjoy;
        private SirapServer SirapServer;
        private Sirap SirapClient;
        private GenericSendData<GenericData> Obterex;
        private readonly List<SiComm> Usb = new List<SiComm>();

        private ListView lvPunzonature;
        private TextBox txtLog;

        public FrmMainLiveCenter(DatiLiveConfig config, bool externalApp)
        {
            Config = config;
            ExternalApp = externalApp;
            InitializeComponent();
        }

        private void FrmMainLiveCenter_Load(object sender, EventArgs e)
        {
            MyEngine.Instance.LM.Translate(this);
            Avvia();
        }

        private void FrmMainLiveCenter_FormClosing(object sender, FormClosingEventArgs e)
        {
            Ferma();
        }

        private void cmdImpostazioni_Click(object sender, EventArgs e)
        {
            using (var frm = new FrmLiveImpostazioni(Config, ExternalApp))
            {
                // The sources start again with the new settings.
                if (frm.ShowDialog(this) == DialogResult.OK && Attivo)
                    Avvia();
            }
        }

        private void Avvia()
        {
            Ferma();
            Attivo = true;
            if (Config.UseROC)
            {
                Roc = new ROC(Config.RocEventId, Config.ROCOldData, Config.RocUrl);
                Roc.OnLog += Log;
                Roc.OnPunch += a => Ricevi("ROC", a.Punch);
                Roc.Start();
                Log("ROC: " + Config.RocUrl, false);
            }
            if (Config.UseLearnjoy && !string.IsNullOrEmpty(Config.LearnjoyUrl))
            {
                Learnjoy = new LearnjoySseClient(Config.LearnjoyUrl, Config.LearnjoyFilter);
                Learnjoy.MessageReceived += Learnjoy_MessageReceived;
                Learnjoy.ConnectionError += (s, message) => Log(message, true);
                Learnjoy.Start();
                Log("Learnjoy: " + Config.LearnjoyUrl, false);
            }
            if (Config.UseSirap)
            {
                SirapServer = new SirapServer(Config.SirapPort, 2);
                SirapServer.OnLog += Log;
                SirapServer.OnPunch += a => Ricevi("SIRAP", a.Punch);
                SirapServer.Start();
            }
            AvviaUsb(Config.UseUsb1, Config.Usb1);
            AvviaUsb(Config.UseUsb2, Config.Usb2);
            AvviaUsb(Config.UseUsb3, Config.Usb3);
            AvviaUsb(Config.UseUsb4, Config.Usb4);
            AvviaUsb(Config.UseUsb5, Config.Usb5);
            if (Config.SendObterex)
            {
                Obterex = new GenericSendData<GenericData>(string.Format("http://{0}:{1}/", Config.ObterexAddress, Config.ObterexPort), 5, false);
                Obterex.ErrorServer += m => Log("Obterex: " + m, true);
            }
            if (Config.SendSirapClient)
            {
                SirapClient = new Sirap(Config.SendSirapClientAddress, Config.SendSirapClientPort, 5, 2, false, TimeSpan.Zero);
                SirapClient.ErrorServer += m => Log("SIRAP: " + m, true);
            }
        }

        /// <summary>
        /// A USB station chosen by its name in the settings; its punches come as "D3" (the card,
        /// the punch time and the station's number).
        /// </summary>
        private void AvviaUsb(bool usa, string nome)
        {
            if (!usa || string.IsNullOrEmpty(nome))
                return;
            int index = DeviceInfo.GetAvailableDeviceList(true, 5).FindIndex(d => d.DeviceName == nome);
            if (index < 0)
            {
                Log(MyEngine.Instance.LM.T("Stazione non trovata: {0}", nome), true);
                return;
            }
            var station = new SiComm();
            station.Error += (ref string no, ref string description) => Log(nome + ": " + description, true);
            station.ReceiveComplete += (ref string code) =>
            {
                if (code == "D3" && int.TryParse(station.SiC_No, out int card) && int.TryParse(station.SiS_No, out int control))
                    Ricevi(nome, new PunchData(card, Utils.Instance.StringToTs(station.SiC_TriggerPunchTime), control, PunchData.GetControlType(control)));
            };
            object port = index + 1;
            object baud = "38400";
            station.Initialize(ref port, ref baud);
            station.PortOpen = true;
            Usb.Add(station);
            Log(nome, false);
        }

        private void Ferma()
        {
            Attivo = false;
            Roc?.Stop();
            // The stream may wait for its next line; it is let go in the background.
            LearnjoySseClient learnjoy = Learnjoy;
            if (learnjoy != null)
                Task.Run(() => learnjoy.Dispose());
            SirapServer?.Stop();
            SirapClient?.Stop();
            foreach (SiComm station in Usb)
                station.PortOpen = false;
            Usb.Clear();
            Roc = null;
            Learnjoy = null;
            SirapServer = null;
            SirapClient = null;
            Obterex = null;
        }

        /// <summary>
        /// Only the devices of the device filter (all when it is empty) and, with a control
        /// filter, only that control.
        /// </summary>
        private void Learnjoy_MessageReceived(object sender, StationSseMessage message)
        {
            var client = (LearnjoySseClient)sender;
            foreach (LearnjoyPunchData p in message.Data ?? new List<LearnjoyPunchData>())
            {
                if (client.FilterDevices.Count > 0 && !client.FilterDevices.Contains(p.DevId))
                    continue;
                if (!int.TryParse(p.Num, out int control) || !int.TryParse(p.CardId, out int card))
                    continue;
                if (Config.LearnjoyFilterControl > 0 && control != Config.LearnjoyFilterControl)
                    continue;
                Ricevi("Learnjoy " + p.DevId, new PunchData(card, p.GetPunchTime(Config.LearnjoyUseLocalTime), control, PunchData.GetControlType(control)));
            }
        }

        /// <summary>Handles a punch of any source on the UI thread.</summary>
        private void Ricevi(string sorgente, PunchData punch)
        {
            if (InvokeRequired)
            {
                if (IsHandleCreated && !IsDisposed)
                    BeginInvoke(new Action(() => Ricevi(sorgente, punch)));
                return;
            }
            if (!Attivo)
                return;
            var item = new ListViewItem(new[] { DateTime.Now.ToLongTimeString(), sorgente, punch.Card.ToString(), punch.Control.ToString(), punch.ControlType.ToString(), Utils.Instance.TsToString(punch.Time, true) });
            lvPunzonature.Items.Insert(0, item);
            if (Config.Beep)
                System.Media.SystemSounds.Beep.Play();
            OnPunch?.Invoke(new PunchArgs { Punch = punch });
            Obterex?.AddData(new ObterexPunchData(punch));
            SirapClient?.AddTime(GetTempi(punch));
        }

        /// <summary>The punch as a card's times for the SIRAP receiver.</summary>
        private static DatiSITempi GetTempi(PunchData punch)
        {
            var tempi = new DatiSITempi { Callero = punch.Card, MancaStart = true, MancaFinish = true };
            if (punch.ControlType == PunchControlType.Start)
            {
                tempi.MancaStart = false;
                tempi.TempoPartenzaSportident = punch.Time;
            }
            else if (punch.ControlType == PunchControlType.Finish)
            {
                tempi.MancaFinish = false;
                tempi.TempoArrivoSportIdent = punch.Time;
            }
            else
            {
                tempi.CodicePunto[0] = punch.Control;
                tempi.TempoSplit[0] = punch.Time;
                tempi.NumeroPunzonature = 1;
            }
            return tempi;
        }

        private void Log(string message, bool error)
        {
            if (InvokeRequired)
            {
                if (IsHandleCreated && !IsDisposed)
                    BeginInvoke(new Action(() => Log(message, error)));
                return;
            }
            txtLog.AppendText(string.Format("{0} {1}{2}\r\n", DateTime.Now.ToLongTimeString(), error ? "! " : "", message));
        }

        private void InitializeComponent()
        {
            var bar = new ToolStrip { Name = "bar" };
            bar.Items.Add(new ToolStripButton("Avvia", null, (s, e) => Avvia()) { Name = "cmdAvvia" });
            bar.Items.Add(new ToolStripButton("Ferma", null, (s, e) => Ferma()) { Name = "cmdFerma" });
            bar.Items.Add(new ToolStripButton("Impostazioni", null, cmdImpostazioni_Click) { Name = "cmdImpostazioni" });
            bar.Items.Add(new ToolStripButton("Cancella", null, (s, e) => lvPunzonature.Items.Clear()) { Name = "cmdCancella" });
            lvPunzonature = new ListView { Name = "lvPunzonature", Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true };
            foreach (string colonna in new[] { "Ora", "Sorgente", "Card", "Punto", "Tipo", "Tempo" })
                lvPunzonature.Columns.Add(colonna, 90);
            txtLog = new TextBox { Name = "txtLog", Dock = DockStyle.Bottom, Height = 90, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical };
            Controls.Add(lvPunzonature);
            Controls.Add(txtLog);
            Controls.Add(bar);
            ClientSize = new Size(560, 420);
            Name = "FrmMainLiveCenter";
            Text = "Live Center";
            Load += FrmMainLiveCenter_Load;
            FormClosing += FrmMainLiveCenter_FormClosing;
        }
    }
}
