/*
 * Edits a DatiLiveConfig in place through a settings dialog. The constructor copies the stored
 * values into the controls, and the Load handler then fills the five USB device lists and may
 * override the Obterex setting. On OK, cmdOk_Click first rejects a Sirap send target that loops
 * back to the local Sirap server; only when that check passes does SaveConfig write every control
 * back into the same Config object. Text fields that must hold numbers fall back to fixed defaults
 * when parsing fails.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Windows.Forms;

using Obterex.Engine.Dati;
using SPORTident.Communication.UsbDevice;

namespace Obterex.LiveCenter
{
    public partial class FrmLiveImpostazioni : Form
    {
        /// <summary>
        /// When false, the Load handler disables and unchecks the Obterex send option, so
        /// SaveConfig writes SendObterex as false.
        /// </summary>
        private Boolean ExternalApp;
        /// <summary>
        /// This is the caller's object, not a copy. SaveConfig changes its properties directly.
        /// </summary>
        private DatiLiveConfig Config;

        /// <summary>
        /// LoadConfig runs here, before Load fires. That is why the Load handler can override
        /// values that LoadConfig has just set.
        /// </summary>
        public FrmLiveImpostazioni(DatiLiveConfig config, bool externalApp)
        {
            InitializeComponent();
            ExternalApp = externalApp;
            Config = config;
            LoadConfig();
        }

        private void FrmLiveImpostazioni_Load(Object sender, EventArgs e)
        {
            // Traduci form
            MyEngine.Instance.LM.Translate(this);

            // Carica porte disponibili
            LoadPorts(cmbSerialPort1, Config.Usb1);
            // Each call lists the devices again and preselects the device whose name matches the
            // stored name for that slot.
            LoadPorts(cmbSerialPort2, Config.Usb2);
            LoadPorts(cmbSerialPort3, Config.Usb3);
            LoadPorts(cmbSerialPort4, Config.Usb4);
            LoadPorts(cmbSerialPort5, Config.Usb5);

            // Load runs after LoadConfig, so this overrides the stored SendObterex. When there is
            // no external app, SaveConfig always writes false.
            if (!ExternalApp)
            {
                groupObterex.Enabled = false;
                chkSendObterex.Enabled = false;
                chkSendObterex.Checked = false;
            }
        }

        /// <summary>
        /// Fills the box with the currently available devices. If a device's DeviceName equals
        /// nameSelect, that device is selected; otherwise the first device is selected. For
        /// example, if the list holds A and B and the stored name is C, A is selected. An empty
        /// list leaves the box with no selection, so GetUsbNamePort later returns "".
        /// </summary>
        private void LoadPorts(ComboBox box, String nameSelect)
        {
            // Clears the box first so that repeated calls do not add duplicate entries.
            box.Items.Clear();   //resets the combobox content

            int selectas = -1;
            var dev = new Dictionary<Int32, DeviceInfo>();
            List<DeviceInfo> l = DeviceInfo.GetAvailableDeviceList(true, 5);
            int i = 0;
            foreach (DeviceInfo di in l)
            {
                if (nameSelect == di.DeviceName)
                {
                    selectas = i;
                }
                box.Items.Add(di);
                dev.Add(i++, di);
            }
            // A null or empty stored name also ends up here and selects the first device.
            if (selectas < 0)
            {
                selectas = 0;
            }
            // Setting SelectedIndex to 0 on an empty box would throw, so this guard is needed.
            if (box.Items.Count > 0)
            {
                box.SelectedIndex = selectas;
            }
        }

        private void LoadConfig()
        {
            chkUsb1.Checked = Config.UseUsb1;
            chkUsb2.Checked = Config.UseUsb2;
            chkUsb3.Checked = Config.UseUsb3;
            chkUsb4.Checked = Config.UseUsb4;
            chkUsb5.Checked = Config.UseUsb5;

            chkSportidentLive.Checked = Config.SportidentLive;
            txtAPIkey.Text = Config.SILiveAPIKey;
            txtEventId.Text = Config.SILiveEventId;
            // Setting NumericUpDown.Value outside Minimum..Maximum (0..1024 here) throws.
            // Out-of-range stored values are skipped, and the control keeps its designer value.
            if (Config.SILiveControlFilter >= udFiltroControllo.Minimum && Config.SILiveControlFilter <= udFiltroControllo.Maximum)
            {
                udFiltroControllo.Value = Config.SILiveControlFilter;
            }
            chkRecuperaDatiVecchi.Checked = Config.SILiveCheckOldData;

            chkSirap.Checked = Config.UseSirap;
            txtSirapPort.Text = Config.SirapPort.ToString();

            chkROC.Checked = Config.UseROC;
            chkROCOldData.Checked = Config.ROCOldData;
            txtROCEventId.Text = Config.RocEventId.ToString();

            chkSendObterex.Checked = Config.SendObterex;
            txtObterexPort.Text = Config.ObterexPort.ToString();
            txtObterexAddress.Text = Config.ObterexAddress;

            chkLearnjoyServer.Checked = Config.UseLearnjoy;
            txtLearnjoyIndirizzo.Text = Config.LearnjoyUrl;
            txtLearnjoyFiltroDispositivi.Text = Config.LearnjoyFilter;
            // Same range guard as the Sportident Live filter.
            if (Config.LearnjoyFilterControl >= udLearnjoyFiltroControllo.Minimum && Config.LearnjoyFilterControl <= udLearnjoyFiltroControllo.Maximum)
            {
                udLearnjoyFiltroControllo.Value = Config.LearnjoyFilterControl;
            }
            chkLearnjoyLocalTime.Checked = Config.LearnjoyUseLocalTime;

            chkSendSirap.Checked = Config.SendSirapClient;
            txtSendSirapAddress.Text = Config.SendSirapClientAddress;
            txtSendSirapPort.Text = Config.SendSirapClientPort.ToString();

            chkBeep.Checked = Config.Beep;
        }

        private void SaveConfig()
        {
            Config.UseUsb1 = chkUsb1.Checked;
            Config.UseUsb2 = chkUsb2.Checked;
            Config.UseUsb3 = chkUsb3.Checked;
            Config.UseUsb4 = chkUsb4.Checked;
            Config.UseUsb5 = chkUsb5.Checked;

            // Stores the selected device's name, or "" when nothing is selected.
            Config.Usb1 = GetUsbNamePort(cmbSerialPort1);
            Config.Usb2 = GetUsbNamePort(cmbSerialPort2);
            Config.Usb3 = GetUsbNamePort(cmbSerialPort3);
            Config.Usb4 = GetUsbNamePort(cmbSerialPort4);
            Config.Usb5 = GetUsbNamePort(cmbSerialPort5);

            Config.SportidentLive = chkSportidentLive.Checked;
            Config.SILiveAPIKey = txtAPIkey.Text;
            Config.SILiveEventId = txtEventId.Text;
            Config.SILiveControlFilter = (Int32)udFiltroControllo.Value;
            Config.SILiveCheckOldData = chkRecuperaDatiVecchi.Checked;

            Config.UseSirap = chkSirap.Checked;
            // An empty or non-numeric port falls back to 10000.
            if (Int32.TryParse(txtSirapPort.Text, out Int32 val))
            {
                Config.SirapPort = val;
            }
            else
            {
                Config.SirapPort = 10000;
            }

            Config.UseROC = chkROC.Checked;
            Config.ROCOldData = chkROCOldData.Checked;
            // Unlike the ports, an unparseable event id has no default. The previous RocEventId is
            // kept.
            if (Int32.TryParse(txtROCEventId.Text, out Int32 rocEvendId))
            {
                Config.RocEventId = rocEvendId;
            }

            Config.SendObterex = chkSendObterex.Checked;
            Config.ObterexAddress = txtObterexAddress.Text;
            if (Int32.TryParse(txtObterexPort.Text, out Int32 obterexPort))
            {
                Config.ObterexPort = obterexPort;
            }
            else
            {
                // An empty or non-numeric Obterex port falls back to 8080.
                Config.ObterexPort = 8080;
            }

            Config.UseLearnjoy = chkLearnjoyServer.Checked;
            Config.LearnjoyUrl = txtLearnjoyIndirizzo.Text;
            Config.LearnjoyFilter = txtLearnjoyFiltroDispositivi.Text;
            Config.LearnjoyFilterControl = (Int32)udLearnjoyFiltroControllo.Value;
            Config.LearnjoyUseLocalTime = chkLearnjoyLocalTime.Checked;

            Config.SendSirapClient = chkSendSirap.Checked;
            Config.SendSirapClientAddress = txtSendSirapAddress.Text;
            if (Int32.TryParse(txtSendSirapPort.Text, out Int32 sirapPort))
            {
                Config.SendSirapClientPort = sirapPort;
            }
            else
            {
                // The same 10000 fallback as the Sirap server port. Two blank port fields
                // therefore both end up at 10000, but the loop check in cmdOk_Click compares the
                // raw text and does not catch that case.
                Config.SendSirapClientPort = 10000;
            }
            Config.Beep = chkBeep.Checked;
        }
        
        /// <summary>
        /// cmdOk carries DialogResult.OK, so the dialog closes after this handler unless it resets
        /// DialogResult.
        /// </summary>
        private void cmdOk_Click(Object sender, EventArgs e)
        {
            // Check sirap
            if (chkSirap.Checked && chkSendSirap.Checked && txtSendSirapPort.Text == txtSirapPort.Text)
            {
                // The ports are compared as text, so "10000" and "010000" count as different. A
                // false result here means the target address points to this machine.
                if (ValidAddress(txtSendSirapAddress.Text) == false)
                {
                    MessageBox.Show(MyEngine.Instance.LM.T("E' stato impostato lo stesso indirizzo e porta per server sirap, questo causa un loop."), MyEngine.Instance.LM.T("Attenzione !"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    // Setting DialogResult to None keeps the dialog open and skips SaveConfig, so
                    // Config is left unchanged.
                    DialogResult = DialogResult.None;
                    return;
                }
            }

            SaveConfig();
        }

        private String GetUsbNamePort(ComboBox cbox)
        {
            if (!(cbox.SelectedItem is DeviceInfo info))
            {
                return "";
            }
            return info.DeviceName;
        }
        
        private Boolean ValidAddress(String address)
        {
            if (address == "127.0.0.1")
            {
                return false;
            }

            if (address == "localhost")
            {
                return false;
            }

            // Recupera lista indirizzi
            IPAddress[] localIP = Dns.GetHostAddresses(Dns.GetHostName());
            foreach (IPAddress ip in localIP)
            {
                if (ip.IsIPv6LinkLocal)
                {
                    continue;
                }
                if (ip.IsIPv6Multicast)
                {
                    continue;
                }
                if (ip.IsIPv6SiteLocal)
                {
                    continue;
                }
                // Only IPv4 addresses pass this check, so the IPv6 checks above never change the
                // result on their own.
                if (ip.AddressFamily != AddressFamily.InterNetwork)
                {
                    continue;
                }
                if (ip.ToString() == address)
                {
                    return false;
                }
            }
            return true;
        }

    }
}
