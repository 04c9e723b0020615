using SI_Comm;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using RadioSender.Properties;

namespace RadioSender
{
    /// <summary>
    /// The main window: the sources to connect (stations on COM ports, ROC, SITOS, a SIRAP server,
    /// an MP folder), the Obterex web server the punches go to, and the log of punches. The
    /// sources' threads reach it through Program.MainForm.
    /// </summary>
    public partial class MainForm : Form
    {
        /// <summary>Takes {"newLine", text}: the text is added to the log.</summary>
        public Action<string[]> esitoCollegamentoDelegate;
        /// <summary>Gives {address, port} of the Obterex web server.</summary>
        public Func<string[]> GetObterexServerInfoDelegate;
        public List<Passaggio> passaggi = new List<Passaggio>();
        public List<Thread> sendWebserverThreadsList = new List<Thread>();
        public volatile bool ROCConnectionActive, SiTosConnectionActive, SIRAPServerActive, BranevanActive;
        /// <summary>The station open on each COM combo box, by the same index; null when none.</summary>
        public List<SiComm> SiCommList;
        public List<ComboBox> ComComboBoxesList;
        private readonly ComComboBoxesList elencoCom;
        private bool connesso;

        public MainForm()
        {
            InitializeComponent();
            esitoCollegamentoDelegate = EsitoCollegamento;
            GetObterexServerInfoDelegate = () => new string[] { cmbServer.Text, txtPorta.Text };
            ComComboBoxesList = new List<ComboBox> { cmbCom1, cmbCom2, cmbCom3 };
            SiCommList = new List<SiComm> { null, null, null };
            elencoCom = new RadioSender.ComComboBoxesList(ComComboBoxesList);
            elencoCom.PopolaElencoCOM("reset");

            Settings s = Settings.Default;
            chkRoc.Checked = s.ROC_USE;
            txtRocUrl.Text = s.ROC_URL;
            txtRocEvento.Text = s.ROC_EVENT_ID;
            chkTos.Checked = s.TOS_USE;
            txtTosApiKey.Text = s.TOS_API_KEY;
            txtTosEvento.Text = s.TOS_EVENT_ID;
            chkSirap.Checked = s.SIRAP_SERVER_USE;
            SIRAP_server_port.Text = s.SIRAP_SERVER_PORT;
            cmbSirapVersione.SelectedItem = s.SIRAP_SERVER_VERSION;
            send_to_obterex.Checked = s.SEND_TO_OBTEREX;
            txtPorta.Text = s.PORTA_SERVER;
            chkRiprova.Checked = s.TRY_AGAIN;
            chkIgnoraErrori.Checked = s.IGNORE_ERRORS;
            chkCercaRete.Checked = s.CHECK_NETWORK;
            CaricaServer();
        }

        private void EsitoCollegamento(string[] esito)
        {
            if (esito[0] == "newLine")
                txtLog.AppendText(DateTime.Now.ToString("HH:mm:ss") + " " + esito[1] + Environment.NewLine);
        }

        /// <summary>The server list: the PCs found on the network, or this PC's addresses.</summary>
        private void CaricaServer()
        {
            string ip = cmbServer.Text != "" ? cmbServer.Text : Settings.Default.IP_SERVER;
            cmbServer.Items.Clear();
            cmbServer.Items.AddRange((chkCercaRete.Checked ? Utils.listaPcRete2(ip) : Utils.ipThisPC()).ToArray());
            cmbServer.Text = ip;
        }

        private void chkCercaRete_CheckedChanged(object sender, EventArgs e)
        {
            CaricaServer();
        }

        private void SalvaImpostazioni()
        {
            Settings s = Settings.Default;
            s.ROC_USE = chkRoc.Checked;
            s.ROC_URL = txtRocUrl.Text;
            s.ROC_EVENT_ID = txtRocEvento.Text;
            s.TOS_USE = chkTos.Checked;
            s.TOS_API_KEY = txtTosApiKey.Text;
            s.TOS_EVENT_ID = txtTosEvento.Text;
            s.SIRAP_SERVER_USE = chkSirap.Checked;
            s.SIRAP_SERVER_PORT = SIRAP_server_port.Text;
            s.SIRAP_SERVER_VERSION = cmbSirapVersione.Text;
            s.SEND_TO_OBTEREX = send_to_obterex.Checked;
            s.IP_SERVER = cmbServer.Text;
            s.PORTA_SERVER = txtPorta.Text;
            s.TRY_AGAIN = chkRiprova.Checked;
            s.IGNORE_ERRORS = chkIgnoraErrori.Checked;
            s.CHECK_NETWORK = chkCercaRete.Checked;
            s.Save();
        }

        private static void Avvia(ThreadStart lavoro)
        {
            new Thread(lavoro) { IsBackground = true }.Start();
        }

        /// <summary>Connects every chosen source, or disconnects them all.</summary>
        private void connect_btn_Click(object sender, EventArgs e)
        {
            if (connesso)
            {
                Scollega();
                return;
            }
            SalvaImpostazioni();
            for (int i = 0; i < ComComboBoxesList.Count; i++)
            {
                object porta = ComComboBoxesList[i].SelectedItem;
                if (porta == null || porta.Equals(""))
                    continue;
                try
                {
                    Stazioni.collegaStazione(i, (string)porta);
                }
                catch (StationNotReady)
                {
                    EsitoCollegamento(new string[] { "newLine", porta + ": stazione non collegata" });
                }
            }
            if (chkRoc.Checked)
            {
                object[] roc = { txtRocUrl.Text, txtRocEvento.Text, chkRocData.Checked, DateTime.Now.ToString("yyyy-MM-dd") };
                Avvia(() => ROCcontrol.CollegamentoROC(roc));
            }
            if (chkTos.Checked)
            {
                object[] tos = { txtTosApiKey.Text, txtTosEvento.Text };
                Avvia(() => SiTosControl.CollegamentoSiTos(tos));
            }
            if (chkSirap.Checked)
            {
                int port;
                if (int.TryParse(SIRAP_server_port.Text, out port))
                {
                    object[] sirap = { port, cmbSirapVersione.Text };
                    Avvia(() => SiRAPControl.InizializzaSIRAPserver(sirap));
                }
                else
                    EsitoCollegamento(new string[] { "newLine", "SIRAP: numero di porta non valido." });
            }
            if (chkMp.Checked)
            {
                string cartella = txtMpCartella.Text;
                Avvia(() => BraneVanControl.InizializzaBraneVan(cartella));
            }
            connesso = true;
            pnlSorgenti.Enabled = false;
            connect_btn.Text = "Disconnetti";
        }

        private void Scollega()
        {
            for (int i = 0; i < SiCommList.Count; i++)
                Stazioni.scollegaStazione(i);
            ROCConnectionActive = false;
            SiTosConnectionActive = false;
            if (SIRAPServerActive)
            {
                SIRAPServerActive = false;
                SiRAPControl.stopSIRAPServer();
            }
            if (BranevanActive)
            {
                BranevanActive = false;
                BraneVanControl.Stop();
            }
            connesso = false;
            pnlSorgenti.Enabled = true;
            connect_btn.Text = "Connetti";
        }

        private void btnAggiornaCom_Click(object sender, EventArgs e)
        {
            elencoCom.PopolaElencoCOM("");
        }

        private void btnTestRoc_Click(object sender, EventArgs e)
        {
            object[] roc = { txtRocUrl.Text, txtRocEvento.Text };
            Avvia(() => ROCcontrol.TestROC(roc));
        }

        private void btnTestTos_Click(object sender, EventArgs e)
        {
            object[] tos = { txtTosApiKey.Text, txtTosEvento.Text };
            Avvia(() => SiTosControl.TestSiTos(tos));
        }

        private void btnTestSirap_Click(object sender, EventArgs e)
        {
            SiRAPControl.TestSIRAP();
        }

        private void btnEsportaCsv_Click(object sender, EventArgs e)
        {
            using (SaveFileDialog dlg = new SaveFileDialog { Filter = "File CSV (*.csv)|*.csv", FileName = "RadioSender.csv" })
                if (dlg.ShowDialog(this) == DialogResult.OK)
                    EsportaCsv(dlg.FileName);
        }

        /// <summary>
        /// Writes the punch list, one punch a line after a header: card;control;type;station
        /// time;PC time;sent (1 or 0). 011 reads it back (Importa › RadioSender › CSV).
        /// </summary>
        internal void EsportaCsv(string file)
        {
            File.WriteAllLines(file, new[] { "Callero;Punto;Tipo;Tempo;OraPC;Inviato" }.Concat(passaggi.ToList().Select(p =>
                string.Join(";", p.chip, p.numeroPunto, p.tipoPunto, p.tempoStazione, p.tempoPc.ToString("yyyy-MM-dd HH:mm:ss"), p.inviato ? 1 : 0))));
            EsitoCollegamento(new string[] { "newLine", "Esportati " + passaggi.Count + " passaggi in " + file });
        }

        private void MainForm_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (connesso)
                Scollega();
            SalvaImpostazioni();
        }
    }
}
