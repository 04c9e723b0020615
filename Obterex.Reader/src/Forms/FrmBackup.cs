/*
 * Reads the stored backup memory of an SI station over a serial port and turns it into a list of
 * read card numbers with their last punch time. The user opens the port (OpenConnection), then
 * Leggi starts a chain driven by SiComm_ReceiveComplete: the first reply sets the protocol format,
 * the next gives the last memory address, and each backup reply adds bytes and asks for the next
 * block through LanciaBackup until the whole range is in ReadData. ParseBackup then splits the
 * bytes into 6-byte or 8-byte records and feeds AddCard, which fills CalleroLette and Tempi. The
 * remaining buttons use those two collections to change athlete states in the current race, to
 * look up a card, or to hand the list to OnModifiche subscribers.
 */
using System.Windows.Forms;
using AxSI_Comm;
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System.Collections.Generic;
using System;
using System.IO.Ports;
using System.Threading;
using System.Drawing;

namespace Obterex.Reader.Forms
{
    public partial class FrmBackup : Form
    {
        #region Members
        /// <summary>
        /// Signature for subscribers that receive the cards read so far.
        /// </summary>
        public delegate void ModificheHandler(List<int> cardLette);
        public event ModificheHandler OnModifiche;

        /// <summary>
        /// Set by SiComm_Error; OpenConnection clears it before Initialize and checks it afterwards
        /// to tell whether the port opened.
        /// </summary>
        private bool bSiError;
        /// <summary>
        /// MaxAddress and NextAddress bound the memory range still to fetch; reading starts at
        /// address 256 and stops once NextAddress reaches MaxAddress.
        /// </summary>
        private int MaxAddress;
        /// <summary>
        /// True from Leggi until the first reply, which ReadProtocol then uses only to set
        /// OldProtocol.
        /// </summary>
        private bool CheckProtocol;
        /// <summary>
        /// Chooses the record layout in ParseBackup: 6-byte records when true, 8-byte records when
        /// false.
        /// </summary>
        private bool OldProtocol;
        private int NextAddress = 256;
        /// <summary>
        /// Raw backup bytes gathered block by block; replaced at the start of each read.
        /// </summary>
        private List<byte> ReadData = new List<byte>();
        /// <summary>
        /// Each card number at most once, in the order it was first read; kept across reads until
        /// Cancella.
        /// </summary>
        private List<int> CalleroLette = new List<int>();
        /// <summary>
        /// Last time read for each card; a later record for the same card overwrites the earlier
        /// one.
        /// </summary>
        private Dictionary<int, DateTime> Tempi = new Dictionary<int, DateTime>();
        private LangsManager LM = MyEngine.Instance.LM;
        #endregion

        #region Gui Events
        public FrmBackup()
        {
            InitializeComponent();
        }

        private void FrmBackup_Load(object sender, EventArgs e)
        {
            LM.Translate(this);
            cmbComPort.Items.Clear();
            cmbComPort.Items.AddRange(SerialPort.GetPortNames());
            if (cmbComPort.Items.Count > 0)
            {
                cmbComPort.SelectedIndex = 0;
            }

            // Index 1 selects 38400 as the default rate.
            CmbBaud.Items.Add("4800");
            CmbBaud.Items.Add("38400");
            CmbBaud.SelectedIndex = 1;

            // Port, baud and protocol settings stay editable only while disconnected.
            EnableControls(false);

            // Midnight is the value cmdLancioStaffetta refuses, so the user must pick a start
            // time.
            TempoPartenza.Value = new DateTime(2000, 1, 1, 0, 0, 0);
            var gara = MyEngine.Instance.Gara;
            if (gara != null)
            {
                // Relay-launch controls work only in a relay race; with no race loaded they keep
                // their designer state.
                lblTempoPartenza.Enabled = gara.TipoGara == TypeGara.Staffetta;
                TempoPartenza.Enabled = gara.TipoGara == TypeGara.Staffetta;
                cmdLancioStaffetta.Enabled = gara.TipoGara == TypeGara.Staffetta;
            }
        }

        private void FrmBackup_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Closing the form always releases the port as well.
            CloseConnection();
        }

        private void cmdApriConnessione_Click(object sender, EventArgs e)
        {
            OpenConnection();
        }

        private void cmdChiudiConnessione_Click(object sender, EventArgs e)
        {
            CloseConnection();
        }

        private void cmdLeggi_Click(object sender, EventArgs e)
        {
            Leggi();
        }

        private void cmdClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void cmdClear_Click(object sender, EventArgs e)
        {
            txtLog.Clear();
            // ReadData is not cleared here because each new read replaces it.
            CalleroLette.Clear();
            Tempi.Clear();
        }

        private void cmdNP_Click(object sender, EventArgs e)
        {
            SalvaNP();
        }

        private void cmdGA_Click(object sender, EventArgs e)
        {
            SalvaGA();
        }

        private void cmdSpegniStazione_Click(object sender, EventArgs e)
        {
            SiComm.SetSiS_OFF();
        }

        private void chkRemota_CheckedChanged(object sender, EventArgs e)
        {
            // The designer sets Checked before the port exists, so this guard also keeps that
            // first change from reaching the station.
            if (!SiComm.PortOpen)
            {
                return;
            }
            if (chkRemota.Checked)
            {
                SiComm.SetModeRemote();
            }
            else
            {
                SiComm.SetModeDirect();
            }
        }
        #endregion

        #region SiComm Events
        private void SiComm_ReceiveComplete(object sender, __SiComm_ReceiveCompleteEvent e)
        {
            // Each reply goes through ReadProtocol first, so the first reply after Leggi only sets
            // the protocol and is not handled as data.
            switch (e.command.ToString())
            {
                case "73":
                case "83":
                    {
                        if (ReadProtocol())
                        {
                            return;
                        }
                        try
                        {
                            // A new read restarts at address 256 with an empty buffer; if the
                            // conversion throws, the catch leaves the read unstarted.
                            MaxAddress = Convert.ToInt32(SiComm.SiS_LastAdr);
                            NextAddress = 256;
                            ReadData = new List<byte>();
                            LanciaBackup();
                        }
                        catch
                        {
                        }
                        break;
                    }
                case "81":
                    {
                        if (ReadProtocol())
                        {
                            return;
                        }
                        Array response = SiComm.SiS_BackUp;
                        int i = 0;
                        // The first three bytes of each backup reply are skipped; only the rest of
                        // the block is kept.
                        foreach (byte b in response)
                        {
                            if (i >= 3)
                            {
                                ReadData.Add(b);
                            }
                            i++;
                        }
                        // Each reply asks for the next block, so the read keeps going until
                        // LanciaBackup finds no range left.
                        LanciaBackup();
                        break;
                    }
            }
        }

        private void SiComm_Error(object sender, __SiComm_ErrorEvent e)
        {
            bSiError = true;
            Log(Color.Red, e.description.ToString());
        }
        #endregion

        #region Functions
        private void OpenConnection()
        {
            byte bPort;
            try
            {
                // The port number ends the name ("COM3", "/dev/ttyS0"). A missing port or a number
                // over 255 fails the byte conversion and shows the message.
                bPort = Convert.ToByte(System.Text.RegularExpressions.Regex.Match(cmbComPort.Text, @"\d+$").Value);
            }
            catch
            {
                MessageBox.Show(LM.T("Selezionare porta"));
                return;
            }
            if (cmbComPort.SelectedIndex < 0)
            {
                MessageBox.Show(LM.T("Selezionare baudrate"));
                return;
            }

            object rPort = bPort;
            object baud = CmbBaud.Text;
            bSiError = false;
            // The port text has already been reduced to its number and the baud is passed as the
            // combo text.
            SiComm.Initialize(ref rPort, ref baud, SI_Comm.ms_Type.ms_no, "");
            // The pause and DoEvents give the control time to raise Error, which sets bSiError,
            // before the result is checked.
            Thread.Sleep(500);
            Application.DoEvents();
            if (bSiError)
            {
                return;
            }

            SiComm.PortOpen = true;
            // The extended-protocol box works the other way round from the flag it sets.
            SiComm.Use_BS3_6_Commands = !chkProtocolExtended.Checked;
            if (chkRemota.Checked)
            {
                SiComm.SetModeRemote();
            }
            else
            {
                SiComm.SetModeDirect();
            }
            EnableControls(true);
            Log(Color.Blue, LM.T("Stazione connessa"));
        }

        private void CloseConnection()
        {
            // Calling this when the port is already closed only resets the controls.
            if (SiComm.PortOpen)
            {
                SiComm.PortOpen = false;
                Log(Color.Blue, LM.T("Connessione Chiusa"));
            }
            EnableControls(false);
        }

        private bool ReadProtocol()
        {
            if (!CheckProtocol)
            {
                return false;
            }

            CheckProtocol = false;
            // The station reports its protocol in this reply; the request for the last address
            // follows, and its reply starts the block reads.
            OldProtocol = !SiComm.SiS_ExtendedProtocol;
            SiComm.GetSiS_LastAdr_NewBoard();
            if (OldProtocol)
            {
                Log(LM.T("Backup Protocollo Non Esteso") + "\r\n");
            }
            else
            {
                Log(LM.T("Backup Protocollo Esteso") + "\r\n");
            }

            return true;
        }

        private void LanciaBackup()
        {
            // Example: MaxAddress 600 gives requests of 128 bytes at 256 and at 384, then 88 bytes
            // at 512; NextAddress becomes 640, so the next call parses the data.
            int retSize = MaxAddress - NextAddress;
            if (retSize <= 0)
            {
                try
                {
                    ParseBackup(ReadData.ToArray(), OldProtocol);
                    Log(LM.T("Lettura Completata"));
                    Log("*************************************************");
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                }
                return;
            }

            if (retSize < 128)
            {
                SiComm.GetSiS_BackUp_NewBoard(NextAddress, (byte)retSize);
            }
            else
            {
                SiComm.GetSiS_BackUp_NewBoard(NextAddress, 128);
            }
            // NextAddress always moves by 128, even after a shorter last request, because the
            // range is then finished anyway.
            NextAddress += 128;
        }

        private void Leggi()
        {
            CheckProtocol = true;
            SiComm.GetSiS_sdata_NewBoard();
        }

        private void Log(string fmt, params object[] args)
        {
            Log(Color.Black, fmt, args);
        }

        private void Log(Color color, string fmt, params object[] args)
        {
            // An empty selection at the end makes the colour apply only to the text added here.
            txtLog.SelectionStart = txtLog.TextLength;
            txtLog.SelectionLength = 0;
            txtLog.SelectionColor = color;
            txtLog.AppendText(string.Format(fmt, args));
            txtLog.AppendText("\r\n");
            txtLog.ScrollToCaret();
        }

        #region Parse Functions
        private void ParseBackup(byte[] bytes, bool oldprotocol)
        {
            if (oldprotocol)
            {
                ParseBackupOld(bytes);
            }
            else
            {
                ParseBackupNew(bytes);
            }
        }

        private void ParseBackupOld(byte[] bytes)
        {
            // Any bytes left after the last full record are ignored; 20 bytes give records at 0, 6
            // and 12, and the last two bytes are dropped.
            for (int i = 0; i < bytes.Length; i += 6)
            {
                if (i + 6 > bytes.Length)
                {
                    break;
                }

                var temp = new byte[6];
                for (int ix = 0; ix < temp.Length; ix++)
                {
                    temp[ix] = bytes[ix + i];
                }

                ParseCardOld(temp);
            }
        }

        private void ParseCardOld(byte[] block)
        {
            DateTime time = GetTime(block[2], block[3]);
            int card = GetCardNumber(block[5], block[0], block[1]);

            // Old-format records carry no date, so the filter date itself is passed and the date
            // filter in AddCard never discards them.
            AddCard(card, time, dtFiltroData.Value);
        }

        private void ParseBackupNew(byte[] bytes)
        {
            // 8-byte records: bytes 0-2 hold the card, 3-4 the packed date, 5-6 the time; byte 7
            // is not used.
            for (int i = 0; i < bytes.Length; i += 8)
            {
                if (i + 8 > bytes.Length)
                {
                    break;
                }

                var temp = new byte[8];
                for (int ix = 0; ix < temp.Length; ix++)
                {
                    temp[ix] = bytes[ix + i];
                }

                ParseCardNew(temp);
            }
        }

        private void ParseCardNew(byte[] block)
        {
            DateTime time = GetTime(block[5], block[6]);
            int card = GetCardNumber(block[0], block[1], block[2]);
            DateTime date;

            try
            {
                byte dy = block[3];
                byte dq = block[4];
                // Year is the top 6 bits of dy, month is the low 2 bits of dy followed by the top
                // 2 bits of dq, day is bits 1-5 of dq. Example: dy 0x61 and dq 0x4A give 2000+24,
                // month (1<<2)+1 = 5, day 10>>1 = 5.
                int Y = dy >> 2;
                int M = ((dy & 0x03) << 2) + (dq >> 6);
                int D = (dq & 0x3F) >> 1;
                date = new DateTime(2000 + Y, M, D);
            }
            catch
            {
                // An impossible date such as month 0 becomes DateTime's minimum value, which
                // cannot match any date the filter picker allows.
                date = new DateTime();
            }
            AddCard(card, time, date);
        }
        private DateTime GetTime(byte th, byte tl)
        {
            // Two bytes give seconds since midnight; 0x0E10 = 3600 gives 01:00:00, and the largest
            // value 65535 gives 18:12:15, so the constructor never gets an hour out of range.
            int secs = (th << 8) + tl;
            var hours = (int)Math.Floor(secs / 3600d);
            secs -= hours * 3600;
            var mins = (int)Math.Floor(secs / 60d);
            secs -= mins * 60;
            return new DateTime(2000, 1, 1, hours, mins, secs);
        }

        private int GetCardNumber(byte s2, byte s1, byte s0)
        {
            // Values 0 and 1 in the high byte leave a 16-bit number; 2 to 4 add that many hundred
            // thousands (2, 0x01, 0x00 gives 200256); any other value forms a plain 24-bit number
            // (5, 0, 1 gives 327681).
            if (s2 == 0 || s2 == 1)
            {
                return (s1 << 8) + s0;
            }
            if (s2 >= 2 && s2 <= 4)
            {
                return (s2 * 100000) + (s1 << 8) + s0;
            }
            return (s2 << 16) + (s1 << 8) + s0;
        }
        #endregion

        private void AddCard(int card, DateTime time, DateTime date)
        {
            // Filtra la data del backup
            if (chkFiltra.Checked)
            {
                if (date.Date != dtFiltroData.Value.Date)
                {
                    Log(LM.T("------->SCARTATO CARD: {0} DATA: {1}", card, date.ToShortDateString()));
                    return;
                }
            }

            // A card read several times is listed once, but its time is updated each time.
            if (!CalleroLette.Contains(card))
            {
                CalleroLette.Add(card);
            }

            Log(LM.T("CARD: {0} TEMPO: {1}", card, time.ToLongTimeString()));
            Tempi[card] = time;
        }
        #endregion

        #region Piccole Funzioni
        /// <summary>
        /// Read cards that match no athlete are reported as unknown. Only unread athletes in
        /// PAR or NPA become NPA, and athletes already in NPA are counted
        /// again.
        /// </summary>
        private void SalvaNP()
        {
            var gara = MyEngine.Instance.Gara;
            if (gara == null)
            {
                return;
            }

            Log("\r\n");

            int count = 0;
            List<int> missing = new List<int>();

            // missing starts as the read cards and loses each one that matches an athlete; the
            // cards left at the end belong to no athlete.
            foreach (var c in CalleroLette)
            {
                if (!missing.Contains(c))
                {
                    missing.Add(c);
                }
            }

            foreach (DatiAtleta atl in gara.Atleti.Values)
            {
                // With the box checked, athletes whose card is 0 are skipped completely, neither
                // marked nor matched.
                if (chkEscludiCalleRo0.Checked && atl.CalleRo == 0)
                {
                    continue;
                }
                if (CalleroLette.Contains(atl.CalleRo))
                {
                    if (missing.Contains(atl.CalleRo))
                    {
                        missing.Remove(atl.CalleRo);
                    }
                }
                else
                {
                    if (atl.Situazione == TypeSituazione.PAR || atl.Situazione == TypeSituazione.NPA)
                    {
                        Log(LM.T("Atleta: '{1}' - NP - {0}", atl.CalleRo, atl.GetNome()));
                        atl.Situazione = TypeSituazione.NPA;
                        count++;
                    }
                }
            }

            if (missing.Count > 0)
            {
                missing.Sort();
                foreach (var m in missing)
                {
                    Log(Color.DarkOrange, LM.T("Card {0} Sconosciuta. VERIFICARE.", m));
                }
            }

            // Only the state in memory is changed here; the count includes athletes that were
            // already NPA.
            Log(Color.Green, LM.T("Modificati {0} Atleti", count));
        }

        /// <summary>
        /// Only read athletes in PAR, NPA or GAR are set to GAR.
        /// </summary>
        private void SalvaGA()
        {
            var gara = MyEngine.Instance.Gara;
            if (gara == null)
            {
                return;
            }

            Log("\r\n");

            int count = 0;
            foreach (DatiAtleta atl in gara.Atleti.Values)
            {
                if (chkEscludiCalleRo0.Checked && atl.CalleRo == 0)
                {
                    continue;
                }
                if (CalleroLette.Contains(atl.CalleRo))
                {
                    // The count includes athletes that were already GAR.
                    if (atl.Situazione == TypeSituazione.PAR || atl.Situazione == TypeSituazione.NPA || atl.Situazione == TypeSituazione.GAR)
                    {
                        Log(LM.T("Atleta: '{1}' - GA - {0}", atl.CalleRo, atl.GetNome()));
                        atl.Situazione = TypeSituazione.GAR;
                        count++;
                    }
                }
            }

            Log(Color.Green, LM.T("Modificati {0} Atleti", count));
        }

        private void cmdLancioStaffetta_Click(object sender, EventArgs e)
        {
            var gara = MyEngine.Instance.Gara;
            if (gara == null)
            {
                return;
            }

            // The local variable hides the picker control, so the picker has to be reached through
            // this. Only the time of day is used. 00:00:00 is refused because the picker starts at
            // midnight in FrmBackup_Load.
            TimeSpan TempoPartenza = new TimeSpan(this.TempoPartenza.Value.Hour, this.TempoPartenza.Value.Minute, this.TempoPartenza.Value.Second);
            if (TempoPartenza.TotalSeconds == 0)
            {
                MessageBox.Show(LM.T("Selezionare un tempo valido"), LM.T("Lancio Staffetta"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            Log("\r\n");

            int count = 0;
            foreach (DatiAtleta atl in gara.Atleti.Values)
            {
                if (chkEscludiCalleRo0.Checked && atl.CalleRo == 0)
                {
                    continue;
                }
                if (CalleroLette.Contains(atl.CalleRo))
                {
                    // Athletes already in GAR get the new start time and relay flag again.
                    if (atl.Situazione == TypeSituazione.PAR || atl.Situazione == TypeSituazione.NPA || atl.Situazione == TypeSituazione.GAR)
                    {
                        Log(LM.T("Atleta: '{1}' - {0} - Lancio: {2}", atl.CalleRo, atl.GetNome(), Utils.Instance.TsToString(TempoPartenza, false)));
                        atl.Situazione = TypeSituazione.GAR;
                        atl.TempoPartenza = TempoPartenza;
                        atl.StaffettaLancio = true;
                        count++;
                    }
                }
            }

            Log(Color.Green, LM.T("Modificati {0} Atleti", count));
        }

        private void EnableControls(bool connected)
        {
            // The remote checkbox and station commands work only while connected; the settings
            // Initialize reads are locked at that time.
            chkRemota.Enabled = connected;
            cmdChiudiConnessione.Enabled = connected;
            cmdApriConnessione.Enabled = !connected;
            cmdLeggi.Enabled = connected;
            cmdSpegniStazione.Enabled = connected;
            chkProtocolExtended.Enabled = !connected;
            CmbBaud.Enabled = !connected;
            cmbComPort.Enabled = !connected;
        }

        private void cmdCerca_Click(object sender, EventArgs e)
        {
            // A search is possible only after a read has filled Tempi.
            if (Tempi.Count <= 0)
            {
                MessageBox.Show(LM.T("Leggere prima il backup"), LM.T("Cerca"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            var callero = new FrmCercaCallero();
            if (callero.ShowDialog() != DialogResult.OK)
            {
                return;
            }

            // The time shown is the last one read for that card.
            if (Tempi.TryGetValue(callero.Callero, out DateTime tempo))
            {
                MessageBox.Show(LM.T("Callero {0} trovata: ultimo tempo letto -> {1}", callero.Callero, tempo.ToLongTimeString()), "Cerca", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            else
            {
                MessageBox.Show(LM.T("La CalleRo {0} non è stata trovata nei backup letti", callero.Callero), "Cerca", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        private void cmdModificheRapide_Click(object sender, EventArgs e)
        {
            // Subscribers get the form's own list rather than a copy, so a later Cancella or read
            // changes what they hold.
            OnModifiche?.Invoke(CalleroLette);
        }
        #endregion
    }
}
