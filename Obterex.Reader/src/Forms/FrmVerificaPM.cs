/*
 * Reads the punch backup memory of a station over a serial link and uses it to add missing punches
 * to athletes in MAN state, or to collect punches for an export file. A read runs as a chain of
 * SiComm replies: station number, protocol data, last address, then backup blocks of up to 128
 * bytes. The CheckStationNumber and CheckProtocol flags tell each reply which step it answers. The
 * collected bytes are cut into 6- or 8-byte records, each giving a card, a time and, in the
 * extended format, a date. The panel holds one button per station code, showing whether that code
 * still has to be read or checked.
 */
using AxSI_Comm;
using Evnovo.Langs;
using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO.Ports;
using System.Threading;
using System.Windows.Forms;

namespace Obterex.Reader.Forms
{
    public partial class FrmVerificaPM : Form
    {
        /// <summary>
        /// Key in each checked athlete's MyData under which CaricaPM stores that athlete's list of
        /// missing codes; VerificaCardPM reads the list back and removes codes from it.
        /// </summary>
        public const string KEYMAN = "VerificaPM.mancanti";
        /// <summary>
        /// Station codes used for the start and finish in Punti, Mancanti, the buttons and the
        /// stored punches, so they are handled like ordinary control codes.
        /// </summary>
        public const int NUMERO_START = 10001;
        public const int NUMERO_FINISH = 10002;
        public const string NOME_START = "STA";
        public const string NOME_FINISH = "FIN";

        /// <summary>
        /// First backup address to request; OnReceive resets it to 0x100 (256) before each read,
        /// and LanciaBackup moves it forward 128 at a time.
        /// </summary>
        private int NextAddress = 0x100;
        /// <summary>
        /// Backup address where reading stops, taken from the station's SiS_LastAdr.
        /// </summary>
        private int MaxAddress = 0;
        private TipoStazione StationType = TipoStazione.Unknown;

        /// <summary>
        /// Set by SiComm_Error; OpenConnection clears it before Initialize and checks it afterwards
        /// to decide whether the port opened.
        /// </summary>
        private bool bSiError = false;
        /// <summary>
        /// Step flags for the reply chain. CheckStationNumber is set by Leggi and cleared by
        /// ReadStation. CheckProtocol is set by ReadStation and cleared by ReadProtocol.
        /// </summary>
        private bool CheckProtocol = false;
        private bool OldProtocol = false;
        private bool CheckStationNumber = false;

        /// <summary>
        /// Code under which the punches of the current read are stored. It is the station number,
        /// the override value, or NUMERO_START or NUMERO_FINISH.
        /// </summary>
        private int StationNumber = 0;
        /// <summary>
        /// Backup bytes gathered across the block replies of one read, parsed only once the last
        /// block has arrived.
        /// </summary>
        private List<byte> ReadData = new List<byte>();

        private bool VerificaPM;
        /// <summary>
        /// Cards and punches of the current read only; Leggi and the clear button empty them.
        /// </summary>
        private List<int> CalleroLette = new List<int>();
        private List<Punzonatura> Tempi = new List<Punzonatura>();
        private List<int> Punti;
        /// <summary>
        /// Union of all missing codes over the checked athletes, sorted; it decides which buttons
        /// start as PMDaVerificare.
        /// </summary>
        private List<int> Mancanti;
        private List<DatiAtleta> AtletiPM;
        private LangsManager LM = MyEngine.Instance.LM;
        /// <summary>
        /// Button for each station code, looked up by StationNumber after a read to mark that
        /// station as done.
        /// </summary>
        private Dictionary<int, ucPunto> Controlli = new Dictionary<int, ucPunto>();
        /// <summary>
        /// Punches of every station read in this form, grouped by card and kept across reads so
        /// they can be exported together. Neither Leggi nor the clear button empties it.
        /// </summary>
        private Dictionary<int, List<Punzonatura>> Punzonature = new Dictionary<int, List<Punzonatura>>();
        private bool VerificaRIT = false;

        /// <summary>
        /// True opens the form to check athletes with missing punches, and the export button is
        /// hidden. False opens it to recover punches from backups for export, under a different
        /// title.
        /// </summary>
        public FrmVerificaPM(bool verificaPM)
        {
            this.InitializeComponent();
            this.VerificaPM = verificaPM;
            if (!this.VerificaPM)
            {
                this.Text = this.LM.T("Recupero punzonature da backup");
            }
            else
            {
                this.cmdPunzonature.Visible = false;
            }
        }

        /// <summary>
        /// Fills the port list from the ports present on the machine and offers two baud rates,
        /// defaulting to 38400. The type list holds TipoStazione values so ReadStation can cast
        /// SelectedItem back. Connection buttons start in the disconnected state.
        /// </summary>
        private void FrmVerificaPM_Load(Object sender, EventArgs e)
        {
            this.LM.Translate(this);

            this.cmbComPort.Items.Clear();
            this.cmbComPort.Items.AddRange(SerialPort.GetPortNames());

            if (this.cmbComPort.Items.Count > 0)
            {
                this.cmbComPort.SelectedIndex = 0;
            }

            this.CmbBaud.Items.Add("4800");
            this.CmbBaud.Items.Add("38400");
            this.CmbBaud.SelectedIndex = 1;

            this.cmbTipoStazione.Items.Add(TipoStazione.Control);
            this.cmbTipoStazione.Items.Add(TipoStazione.Start);
            this.cmbTipoStazione.Items.Add(TipoStazione.Finish);
            this.cmbTipoStazione.SelectedIndex = 0;

            this.EnableControls(false);

            this.Carica();
        }

        /// <summary>
        /// Order matters here: Punti and, in check mode, Mancanti must exist before CaricaPulsanti,
        /// because CreaControllo reads Mancanti to choose each button's first state.
        /// </summary>
        private void Carica()
        {
            this.Punti = this.LoadCodici();

            if (this.VerificaPM)
            {
                this.AtletiPM = this.CaricaPM();
            }
            else
            {
                this.AtletiPM = new List<DatiAtleta>();
            }

            this.CaricaPulsanti();
        }

        /// <summary>
        /// Closing the form also closes the serial port, so the port is not left open after the
        /// window is gone.
        /// </summary>
        private void FrmVerificaPM_FormClosing(Object sender, FormClosingEventArgs e)
        {
            this.CloseConnection();
        }

        private void cmdApriConnessione_Click(Object sender, EventArgs e)
        {
            this.OpenConnection();
        }

        private void cmdChiudiConnessione_Click(Object sender, EventArgs e)
        {
            this.CloseConnection();
        }

        private void cmdLeggi_Click(Object sender, EventArgs e)
        {
            this.Leggi();
        }

        private void cmdClose_Click(Object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Empties the log and the current read's cards and punches; punches collected for export
        /// in Punzonature are kept.
        /// </summary>
        private void cmdClear_Click(Object sender, EventArgs e)
        {
            this.txtLog.Clear();
            this.CalleroLette.Clear();
            this.Tempi.Clear();
        }

        private void cmdSpegniStazione_Click(Object sender, EventArgs e)
        {
            this.SiComm.SetSiS_OFF();
        }

        private void cmdPunzonature_Click(Object sender, EventArgs e)
        {
            this.EsportaPunzonature();
        }

        /// <summary>
        /// Sends the mode change only while the port is open; otherwise the checkbox value is
        /// applied by OpenConnection when it connects.
        /// </summary>
        private void chkRemota_CheckedChanged(Object sender, EventArgs e)
        {
            if (!this.SiComm.PortOpen)
            {
                return;
            }

            if (this.chkRemota.Checked)
            {
                this.SiComm.SetModeRemote();
            }
            else
            {
                this.SiComm.SetModeDirect();
            }
        }

        /// <summary>
        /// Dispatches each station reply by command code, using the step flags. With
        /// CheckStationNumber set, any of these replies goes to ReadStation. Next, ReadProtocol
        /// consumes the reply that follows the protocol request. A later 73 or 83 reply carries the
        /// last address and starts the block loop. Each 81 reply carries one backup block and asks
        /// for the next.
        /// </summary>
        private void SiComm_ReceiveComplete(Object sender, __SiComm_ReceiveCompleteEvent e)
        {
            int i;

            switch (e.command.ToString())
            {
                case "73":
                case "83":
                    {
                        if (this.CheckStationNumber)
                        {
                            this.ReadStation();
                        }
                        else if (this.ReadProtocol() == false)
                        {
                            // Reply to the last address request: the address ends the range, and
                            // the buffer and start address are reset so a new read does not mix
                            // with an earlier one.
                            try
                            {
                                this.MaxAddress = Convert.ToInt32(this.SiComm.SiS_LastAdr);
                                this.NextAddress = 0x100;
                                this.ReadData = new List<byte>();
                                this.LanciaBackup();
                            }
                            catch
                            {
                            }
                        }
                    }
                    break;

                case "81":
                    {
                        if (this.CheckStationNumber == true)
                        {
                            this.ReadStation();
                        }
                        else
                        {
                            if (this.ReadProtocol())
                            {
                                break;
                            }

                            // Bytes from index 3 on are appended to ReadData; the first three
                            // bytes of each reply are not taken.
                            i = 0;
                            foreach (Byte st in this.SiComm.SiS_BackUp)
                            {
                                if (i >= 3)
                                {
                                    this.ReadData.Add(st);
                                }
                                i++;
                            }

                            this.LanciaBackup();
                        }
                    }
                    break;
            }
        }

        /// <summary>
        /// Raised by the control on a communication failure; the flag lets OpenConnection notice a
        /// failed Initialize.
        /// </summary>
        private void SiComm_Error(Object sender, __SiComm_ErrorEvent e)
        {
            this.bSiError = true;
            this.Log(Color.Red,e.description.ToString());
        }

        /// <summary>
        /// The Initialize call is followed by a 500 ms wait and DoEvents so that a pending Error
        /// event can run and set bSiError before the check. If the port opened, the mode and
        /// command set are applied and the connection buttons switch state.
        /// </summary>
        private void OpenConnection()
        {
            Byte bPort;
            try
            {
                // The port number ends the name, so "COM3" gives 3 and "/dev/ttyS0" 0. A name with
                // no number at its end or a number over 255 shows the port message.
                bPort = Convert.ToByte(System.Text.RegularExpressions.Regex.Match(this.cmbComPort.Text, @"\d+$").Value);
            }
            catch
            {
                MessageBox.Show(this.LM.T("Selezionare porta"));
                return;
            }

            if (this.cmbComPort.SelectedIndex < 0)
            {
                MessageBox.Show(this.LM.T("Selezionare baudrate"));
                return;
            }

            object port = bPort;
            object baud = this.CmbBaud.Text;
            this.bSiError = false;
            this.SiComm.Initialize(ref port, ref baud, SI_Comm.ms_Type.ms_no, "");
            Thread.Sleep(500);
            Application.DoEvents(); //Keeps the system going while waiting for a response from the other units. 
            if (this.bSiError)
            {
                return;
            }

            this.SiComm.PortOpen = true;
            // The control's older command set is used when the extended protocol box is cleared,
            // and the extended one when it is checked.
            this.SiComm.Use_BS3_6_Commands = !this.chkProtocolExtended.Checked;
            if (this.chkRemota.Checked)
            {
                this.SiComm.SetModeRemote();
            }
            else
            {
                this.SiComm.SetModeDirect();
            }
            this.EnableControls(true);
            this.Log(Color.Blue, this.LM.T("Stazione connessa"));
        }

        /// <summary>
        /// Only logs when a port was open, but always resets the buttons to the disconnected state.
        /// </summary>
        private void CloseConnection()
        {
            if (this.SiComm.PortOpen)
            {
                this.SiComm.PortOpen = false;
                this.Log(Color.Blue, this.LM.T("Connessione Chiusa"));
            }
            this.EnableControls(false);
        }

        /// <summary>
        /// Handles the station number reply. If SiS_No does not parse, CheckStationNumber stays set
        /// and the read stops here. The type comes from SiS_OpMode; if that does not parse, a
        /// station number of 31 or more counts as a control. If the override box is checked, the
        /// number and type entered by the user replace both.
        /// </summary>
        private void ReadStation()
        {
            Int32 iStation;
            if (!Int32.TryParse(this.SiComm.SiS_No, out iStation))
            {
                this.Log(Color.Red, this.LM.T("Errore lettura numero stazione"));
                return;
            }
            this.CheckStationNumber = false;
            this.StationNumber = iStation;
            Int32 iMode;
            if (Int32.TryParse(this.SiComm.SiS_OpMode, out iMode))
            {
                this.StationType = (TipoStazione)iMode;
            }
            else if (iStation >= 31)
            {
                this.StationType = TipoStazione.Control;
            }
            else
            {
                this.StationType = TipoStazione.Unknown;
            }

            if (this.chkSovrascrivi.Checked)
            {
                this.StationNumber = (Int32)this.udSovrascriviNumero.Value;
                this.StationType = (TipoStazione)this.cmbTipoStazione.SelectedItem;
            }

            if (this.chkSovrascrivi.Checked)
            {
                this.Log(Color.DarkBlue, this.LM.T("Sovrascrivi numero stazione {0} con {1}",iStation, this.StationNumber));
            }
            // Start and finish stations are stored under NUMERO_START and NUMERO_FINISH whatever
            // their own number, even after an override. Any other type shows a message and returns
            // without setting CheckProtocol, so the read stops.
            switch (this.StationType)
            {
                case TipoStazione.Control:
                case TipoStazione.BeaconControl:
                    this.Log(Color.DarkBlue, this.LM.T("Lettura stazione {0}", iStation));
                    break;

                case TipoStazione.Start:
                case TipoStazione.BeaconStart:
                    this.Log(Color.DarkBlue, this.LM.T("Lettura stazione {0}", NOME_START));
                    this.StationNumber = NUMERO_START;
                    break;

                case TipoStazione.Finish:
                case TipoStazione.BeaconFinish:
                    this.Log(Color.DarkBlue, this.LM.T("Lettura stazione {0}",NOME_FINISH));
                    this.StationNumber = NUMERO_FINISH;
                    break;

                default:
                    MessageBox.Show(this.LM.T("Tipo stazione non riconosciuta o stazione di servizio (clear, check, reader, ecc..)\r\nSelezionare modifica numero per forzare il caricamento."),"",MessageBoxButtons.OK,MessageBoxIcon.Information);
                    return;
            }

            // The next reply is taken by ReadProtocol, which then asks for the last backup
            // address.
            this.CheckProtocol = true;
            this.SiComm.GetSiS_sdata_NewBoard();
        }

        /// <summary>
        /// Returns true only for the one reply that follows ReadStation's protocol request. It
        /// records whether the backup uses the old 6-byte records and requests the last address.
        /// While CheckProtocol is clear it returns false, and the caller treats the reply as
        /// address or block data.
        /// </summary>
        private Boolean ReadProtocol()
        {
            if (!this.CheckProtocol)
            {
                return false;
            }
            this.CheckProtocol = false;
            this.OldProtocol = !this.SiComm.SiS_ExtendedProtocol;
            this.SiComm.GetSiS_LastAdr_NewBoard();
            if (this.OldProtocol)
            {
                this.Log(this.LM.T("Backup Protocollo Non Esteso") + "\r\n");
            }
            else
            {
                this.Log(this.LM.T("Backup Protocollo Esteso") + "\r\n");
            }
            return true;
        }

        /// <summary>
        /// Asks for the next block, or parses everything when the range is done. For example, with
        /// MaxAddress 416 and NextAddress 256, it asks for 128 bytes at 256, then 32 at 384; at 512
        /// the difference is negative and the buffer is parsed and checked.
        /// </summary>
        private void LanciaBackup()
        {
            Int32 iDataToRead = this.MaxAddress - this.NextAddress;

            if (iDataToRead <= 0) // terminamos
            {
                try
                {
                    this.ParseBackup(this.ReadData.ToArray(),this.OldProtocol);
                    this.Verifica();
                    this.Log(this.LM.T("Lettura Completata"));
                    this.Log("*************************************************");
                }
                catch(System.Exception ex)
                {
                    MessageBox.Show(ex.Message);
                }
                return;
            }

            // A length under 128 fits in the byte the call takes; full blocks ask for exactly 128.
            if (iDataToRead < 128)
            {
                this.SiComm.GetSiS_BackUp_NewBoard(this.NextAddress, (Byte)iDataToRead);
            }
            else
            {
                this.SiComm.GetSiS_BackUp_NewBoard(this.NextAddress, 128);
            }

            // Always moves by 128, even after a short last block, which makes the next difference
            // zero or negative and ends the loop.
            this.NextAddress += 128;
        }

        /// <summary>
        /// Starts a read: clears the current read's results and asks for the station number. The
        /// rest of the chain runs from SiComm_ReceiveComplete.
        /// </summary>
        private void Leggi()
        {
            this.StationNumber = 0;
            this.CalleroLette.Clear();
            this.Tempi.Clear();
            this.CheckStationNumber = true;
            this.SiComm.GetSiS_No_NewBoard();
        }

        private void Log(string fmt,params object[] args)
        {
            this.Log(Color.Black, fmt,args);
        }

        /// <summary>
        /// Moves the caret to the end with an empty selection so the colour applies only to the
        /// appended text. The format string and arguments go through string.Format before the line
        /// break is added.
        /// </summary>
        private void Log(Color color, string fmt,params object[] args)
        {
            this.txtLog.SelectionStart = this.txtLog.TextLength;
            this.txtLog.SelectionLength = 0;

            this.txtLog.SelectionColor = color;
            this.txtLog.AppendText(string.Format(fmt,args));
            this.txtLog.AppendText("\r\n");

            this.txtLog.ScrollToCaret();
        }

        private void ParseBackup(Byte[] bytes,Boolean oldprotocol)
        {
            if (oldprotocol)
            {
                this.ParseBackupOld(bytes);
            }
            else
            {
                this.ParseBackupNew(bytes);
            }
        }

        /// <summary>
        /// Cuts the buffer into 6-byte records and drops a trailing partial record; 160 bytes give
        /// 26 records and 4 unused bytes.
        /// </summary>
        private void ParseBackupOld(Byte[] bytes)
        {
            Byte[] block;
            for (int i = 0; i < bytes.Length; i += 6)
            {
                if (i + 6 > bytes.Length)
                {
                    break;
                }
                block = new Byte[6];

                for (int j = 0; j < 6; j++)
                {
                    block[j] = bytes[j + i];
                }
                this.ParseCardOld(block);
            }
        }

        private void ParseCardOld(Byte[] block)
        {
            DateTime time = this.GetTime(block[2],block[3]);
            int cardNumber = this.GetCardNumber(block[5],block[0],block[1]);
            // Old records carry no date, so the filter date itself is passed and the date filter
            // in AddCard never drops them.
            this.AddCard(cardNumber,time,this.dtFiltroData.Value);
        }

        /// <summary>
        /// Same cut into 8-byte records; 160 bytes give 20 records.
        /// </summary>
        private void ParseBackupNew(Byte[] bytes)
        {
            Byte[] block;
            for (int i = 0; i < bytes.Length; i += 8)
            {
                if (i + 8 > bytes.Length)
                {
                    break;
                }
                block = new Byte[8];

                for (int j = 0; j < 8; j++)
                {
                    block[j] = bytes[j + i];
                }
                this.ParseCardNew(block);
            }
        }

        /// <summary>
        /// In the 8-byte record, bytes 0 to 2 hold the card, 3 and 4 the date and 5 and 6 the time.
        /// </summary>
        private void ParseCardNew(Byte[] block)
        {
            DateTime time = this.GetTime(block[5],block[6]);
            int cardNumber = this.GetCardNumber(block[0],block[1],block[2]);
            DateTime date;
            try
            {
                byte yymmddl = block[3];
                byte yymmddh = block[4];

                // Bits of the two date bytes: 6 bits of year above 2000, 4 bits of month and 5
                // bits of day; the lowest bit of the second byte is not used. For example, 0x5A
                // and 0x6A give year field 22, month 8+1=9 and day 42>>1=21.
                int year = yymmddl >> 2;
                int month = ((yymmddl & 3) << 2) + (yymmddh >> 6);
                int day = (yymmddh & 63) >> 1;

                date = new DateTime(2000 + year,month,day);
            }
            catch
            {
                // A date that DateTime rejects, such as month 0, becomes the default DateTime,
                // which never equals a filter date and so is dropped when the filter is on.
                date = new DateTime();
            }
            this.AddCard(cardNumber,time,date);
        }

        /// <summary>
        /// Turns a 16-bit count of seconds into a clock time on a fixed day; only the time part is
        /// used later. The count is below 65536, so hour is at most 18 and the DateTime is always
        /// valid. For example, 0x8C and 0xA0 give 36000 seconds, 10:00:00.
        /// </summary>
        private DateTime GetTime(Byte th,Byte tl)
        {
            Int32 seconds = (th << 8) + tl;
            Int32 hour = (Int32)Math.Floor(seconds / (60D * 60));
            seconds = seconds - (hour * 60 * 60);

            Int32 minute = (Int32)Math.Floor(seconds / 60D);
            seconds = seconds - (minute * 60);

            return new DateTime(2000,1,1,hour,minute,seconds);
        }

        /// <summary>
        /// The highest byte chooses how the card number is built. For 0 or 1 it is ignored: 0x01
        /// and 0x02 give 258. For 2 to 4 it adds hundreds of thousands: 2, 0x01 and 0x02 give
        /// 200258. Above that, the three bytes form a 24-bit number.
        /// </summary>
        private int GetCardNumber(Byte s2,Byte s1,Byte s0)
        {
            Int32 cardNumber;

            switch (s2)
            {
                case 0: // "old" card
                case 1:
                    cardNumber = (s1 << 8) + s0;
                    break;

                case 2: // xx0000-xx9999, s2 = xx (Infosport)
                case 3:
                case 4:
                    cardNumber = (s2 * 100000) + (s1 << 8) + s0;
                    break;

                default:
                    cardNumber = (s2 << 16) + (s1 << 8) + s0;
                    break;
            }
            return cardNumber;
        }

        private Int32 GetStart(Byte[] data)
        {
            if (data.Length < 3)
            {
                return 0;
            }

            int i = 3;

            while (data[i - 3] != 0 && data[i - 2] != 1 && data[i - 1] != 0)
            {
                i++;
            }

            return i;
        }

        /// <summary>
        /// With the filter on, records from another date are dropped before anything is stored.
        /// Each kept punch goes both into the current read and into Punzonature under the current
        /// StationNumber.
        /// </summary>
        private void AddCard(int card,DateTime time,DateTime date)
        {
            if (this.chkFiltra.Checked)
            {
                if (date.Date != this.dtFiltroData.Value.Date)
                {
                    if (this.chkMostraLogBackup.Checked)
                    {
                        this.Log(this.LM.T("------->SCARTATO CARD: {0} DATA: {1}", card, date.ToShortDateString()));
                    }
                    return;
                }
            }
            // CalleroLette keeps each card once. Tempi keeps every punch in read order, repeats
            // included.
            if (!this.CalleroLette.Contains(card))
            {
                this.CalleroLette.Add(card);
            }

            if (this.chkMostraLogBackup.Checked)
            {
                this.Log(this.LM.T("CARD: {0} TEMPO: {1}", card, time.ToLongTimeString()));
            }

            this.Tempi.Add(new Punzonatura() { Callero = card, Time = time, Codice = this.StationNumber });
            this.SalvaPunzonatura(card,time);
        }

        /// <summary>
        /// Connection settings can be changed only while disconnected, and read, close, power-off
        /// and remote mode only while connected.
        /// </summary>
        private void EnableControls(Boolean connected)
        {
            this.chkRemota.Enabled = connected;
            this.cmdChiudiConnessione.Enabled = connected;
            this.cmdApriConnessione.Enabled = !connected;
            this.cmdLeggi.Enabled = connected;
            this.cmdSpegniStazione.Enabled = connected;
            this.chkProtocolExtended.Enabled = !connected;
            this.CmbBaud.Enabled = !connected;
            this.cmbComPort.Enabled = !connected;
        }

        private void cmdCerca_Click(Object sender, EventArgs e)
        {
            if (this.Tempi.Count <= 0)
            {
                MessageBox.Show(this.LM.T("Leggere prima il backup"), this.LM.T("Cerca"), MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            FrmCercaCallero fs = new FrmCercaCallero();
            if (fs.ShowDialog() != DialogResult.OK)
            {
                return;
            }
            foreach (Punzonatura tx in this.Tempi)
            {
                if (tx.Callero == fs.Callero)
                {
                    MessageBox.Show(this.LM.T("Callero {0} trovata: ultimo tempo letto -> {1}", fs.Callero,tx.Time.ToLongTimeString()),"Cerca",MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }
            }
            MessageBox.Show(this.LM.T("La CalleRo {0} non è stata trovata nei backup letti", fs.Callero), "Cerca", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        /// <summary>
        /// Builds the button codes: start if the race's start type ranks above Griglia, then every
        /// code used by any course, once and sorted, then finish. For example, courses 31,32,33 and
        /// 33,34 give 31,32,33,34 between the start and finish codes.
        /// </summary>
        private List<int> LoadCodici()
        {
            List<int> codici = new List<int>();
            DatiGara gara = MyEngine.Instance.Gara;
            if (gara == null)
            {
                return codici;
            }
            if (gara.TipoTempoPartenza > TypePartenza.Griglia)
            {
                codici.Add(NUMERO_START);
            }

            List<int> orderList = new List<int>();

            foreach (DatiPercorso percorso in gara.Percorsi.Values)
            {
                for (Int32 i = 0; i < percorso.NumeroPunti; i++)
                {
                    if (!orderList.Contains(percorso.SequenzaPunti[i]))
                    {
                        orderList.Add(percorso.SequenzaPunti[i]);
                    }
                }
            }
            orderList.Sort();
            foreach (int i in orderList)
            {
                codici.Add(i);
            }

            codici.Add(NUMERO_FINISH);

            return codici;
        }

        /// <summary>
        /// For each athlete in MAN state with a known course, stores the course codes absent from
        /// the athlete's punches, plus finish or start when NoFinish or NoStart is set. The athlete
        /// list returned holds only athletes whose course was found. Their lists are later checked
        /// against each station read.
        /// </summary>
        private List<DatiAtleta> CaricaPM()
        {
            //questo servirà per ricercare i codici nel backup letto (coerenza temporale)
            this.Mancanti = new List<int>();
            List<DatiAtleta> lstAtleti = new List<DatiAtleta>();
            DatiGara gara = MyEngine.Instance.Gara;
            foreach (DatiAtleta atleta in gara.Atleti.Values)
            {
                if (atleta.Situazione == TypeSituazione.MAN || (this.VerificaRIT && atleta.Situazione == TypeSituazione.RIT))
                {
                    List<int> mancanti = new List<int>();
                    atleta.MyData[FrmVerificaPM.KEYMAN] = mancanti;
                    DatiPercorso percorso = gara.GetPercorso(atleta);
                    if (percorso != null)
                    {
                        //CONTROLLO PUNTI
                        for (int i = 0; i < percorso.NumeroPunti; i++)
                        {
                            int codfinale = percorso.SequenzaPunti[i];
                            bool found = false;
                            // A code counts as present if it appears anywhere in the athlete's
                            // punches, regardless of position or how often the course uses it.
                            for (int y = 0; y < atleta.NumeroPunti; y++)
                            {
                                if (atleta.CodicePunto[y] == codfinale)
                                {
                                    found = true;
                                    break;
                                }
                            }

                            if (!found)
                            {
                                mancanti.Add(codfinale);
                                if (!this.Mancanti.Contains(codfinale))
                                {
                                    this.Mancanti.Add(codfinale);
                                }
                            }
                        }
                        //FINE

                        if (atleta.NoFinish)
                        {
                            mancanti.Add(NUMERO_FINISH);
                            if (!this.Mancanti.Contains(NUMERO_FINISH))
                            {
                                this.Mancanti.Add(NUMERO_FINISH);
                            }
                        }
                        if (atleta.NoStart)
                        {
                            mancanti.Add(NUMERO_START);
                            if (!this.Mancanti.Contains(NUMERO_START))
                            {
                                this.Mancanti.Add(NUMERO_START);
                            }
                        }
                        
                        lstAtleti.Add(atleta);
                    }
                }
            }
            this.Mancanti.Sort();
            return lstAtleti;
        }

        /// <summary>
        /// Lays the buttons out left to right, 45 pixels apart, in rows 25 pixels high. A row wraps
        /// once x passes the panel width minus 30; with the 557-pixel panel that is 12 buttons per
        /// row.
        /// </summary>
        private void CaricaPulsanti()
        {
            this.Controlli.Clear();
            this.pnlPunti.Controls.Clear();
            int x = 0;
            int y = 0;
            foreach (int codice in this.Punti)
            {
                this.CreaControllo(codice,x,y);
                x += 45;
                if (x > this.pnlPunti.Width - 30)
                {
                    x = 0;
                    y += 25;
                }
            }
        }

        /// <summary>
        /// In check mode a button is marked for checking only if some athlete misses that code. In
        /// recovery mode every button starts as still to be read, which VerificaPunzonature relies
        /// on.
        /// </summary>
        private void CreaControllo(int punto,int x,int y)
        {
            ucPunto control = new ucPunto();
            control.Codice = punto;
            if (this.VerificaPM)
            {
                if (this.Mancanti.Contains(punto))
                {
                    control.Stato = StatoPunto.PMDaVerificare;
                }
                else
                {
                    control.Stato = StatoPunto.Nessuno;
                }
            }
            else
            {
                control.Stato = StatoPunto.DaCaricare;
            }

            this.pnlPunti.Controls.Add(control);
            control.Top = y;
            control.Left = x;

            this.Controlli[punto] = control;
        }

        /// <summary>
        /// Runs after each completed read. The override box is cleared so the next station is read
        /// with its own number and type.
        /// </summary>
        private void Verifica()
        {
            if (this.VerificaPM)
            {
                this.VerificaCardPM();
            }
            else
            {
                this.ModificaStato();
            }
            this.chkSovrascrivi.Checked = false;
        }

        /// <summary>
        /// For each athlete still missing the station just read, the first punch of that athlete's
        /// card in this read is taken. The time is added only if the course uses the code once,
        /// because with repeats the right position cannot be chosen.
        /// </summary>
        private void VerificaCardPM()
        {
            foreach (DatiAtleta atleta in this.AtletiPM)
            {
                List<int> mancanti = atleta.MyData[FrmVerificaPM.KEYMAN] as List<int>;
                if (mancanti.Contains(this.StationNumber))
                {
                    DatiPercorso percorso = MyEngine.Instance.Gara.GetPercorso(atleta);
                    if (percorso != null)
                    {
                        int usato = 0;
                        for (int i = 0; i < percorso.NumeroPunti; i++)
                        {
                            if (percorso.SequenzaPunti[i] == this.StationNumber)
                            {
                                usato++;
                            }
                        }

                        foreach (Punzonatura punz in this.Tempi)
                        {
                            if (punz.Callero == atleta.CalleRo)
                            {
                                this.Log(Color.Green, "Trovato PM: {0} - {1} - Tempo: {2}", atleta.CalleRo, atleta.NomeCompleto, punz.Time.ToLongTimeString());

                                if (usato == 1)
                                {
                                    this.AggiungiTempo(atleta, this.StationNumber, punz.Time);
                                }
                                else
                                {
                                    this.Log(Color.DarkOrange, this.LM.T("Attenzione! Punto usato {0} volte nel percorso non è possibile corregge automaticamente le punzonature.", usato));
                                    this.Log(Color.DarkOrange, this.LM.T("Verificare la correttezza della sequenza e modificare la sequenza manualmente"));
                                }
                                // The code is removed even when the time was not added, so the
                                // warning is not repeated on later reads; a second punch of the
                                // card at this station is not added again.
                                mancanti.Remove(this.StationNumber);
                                break;
                            }
                        }
                    }
                }
            }
            // The station button is marked as checked whether or not any athlete was found.
            ucPunto control;
            if (this.Controlli.TryGetValue(this.StationNumber,out control))
            {
                control.Stato = StatoPunto.Controllato;
            }
        }

        /// <summary>
        /// Start and finish codes set the athlete's start or arrival time. Any other code is
        /// inserted into the punch arrays after its predecessor in the course. Precondition: the
        /// course exists and contains the code, as VerificaCardPM ensures.
        /// </summary>
        private void AggiungiTempo(DatiAtleta atleta,int codice,DateTime tempo)
        {
            TimeSpan ok = new TimeSpan(0, tempo.Hour, tempo.Minute, tempo.Second, tempo.Millisecond);
            if (codice == NUMERO_START)
            {
                atleta.TempoPartenza = ok;
                return;
            }

            if (codice == NUMERO_FINISH)
            {
                atleta.TempoArrivo = ok;
                return;
            }

            DatiPercorso percorso = MyEngine.Instance.Gara.GetPercorso(atleta);

            //non è possibile riordinare..
            int newStation = -1;
            int lastStation = -1;
            for (int i = 0; i < percorso.NumeroPunti; i++)
            {
                int x = percorso.SequenzaPunti[i];
                if (x == codice)
                {
                    if (i + 1 >= percorso.NumeroPunti)
                    {
                        break;
                    }
                    else
                    {
                        lastStation = percorso.SequenzaPunti[i + 1];
                        break;
                    }
                }
                newStation = x;
            }

            // First in the course goes to index 0, last goes to the end. Otherwise the gap between
            // an adjacent predecessor and successor pair is used, and if no such pair exists pos
            // stays 0. For example, course 31,32,33 and punches 31,33 give pos 1 for 32, and 33
            // moves to index 2.
            int pos = 0;
            if (newStation == -1)
            {
                pos = 0;
            }
            else if (lastStation == -1)
            {
                pos = atleta.NumeroPunti;
            }
            else
            {
                for (int i = 0; i < atleta.NumeroPunti - 1; i++)
                {
                    if (atleta.CodicePunto[i] == newStation && atleta.CodicePunto[i + 1] == lastStation)
                    {
                        pos = i + 1;
                        break;
                    }
                }
            }

            // Insertion stops at MAX_PUNTI punches, so the shift never writes past the arrays.
            if (atleta.NumeroPunti >= DatiAtleta.MAX_PUNTI)
            {
                return;
            }
            // Shifts from the end backwards so each entry is copied before it is overwritten.
            for (int i = atleta.NumeroPunti - 1; i >= pos; i--)
            {
                atleta.TempoSplit[i + 1] = atleta.TempoSplit[i];
                atleta.CodicePunto[i + 1] = atleta.CodicePunto[i];
            }

            atleta.TempoSplit[pos] = new TimeSpan(tempo.Hour,tempo.Minute,tempo.Second);
            atleta.CodicePunto[pos] = codice;
            atleta.NumeroPunti++;
        }

        /// <summary>
        /// In recovery mode a read only marks its station button as done, which lets the export run
        /// without the missing-stations prompt once every button is done.
        /// </summary>
        private void ModificaStato()
        {
            ucPunto control;
            if (this.Controlli.TryGetValue(this.StationNumber,out control))
            {
                control.Stato = StatoPunto.Controllato;
            }
        }

        /// <summary>
        /// Skips a punch with the same time and station code already stored for the card, so
        /// reading the same station again, or backups that overlap, does not add copies.
        /// </summary>
        private void SalvaPunzonatura(int card,DateTime time)
        {
            List<Punzonatura> punzatiCard;
            if (!this.Punzonature.TryGetValue(card,out punzatiCard))
            {
                punzatiCard = new List<Punzonatura>();
                this.Punzonature[card] = punzatiCard;
            }

            foreach (Punzonatura punx in punzatiCard)
            {
                if (punx.Time == time && punx.Codice == this.StationNumber)
                {
                    //punzonatura duplicata (sovrapposta backup.
                    return;
                }
            }

            punzatiCard.Add(new Punzonatura() { Callero = card, Codice = this.StationNumber, Time = time });
        }

        /// <summary>
        /// Asks for confirmation if any station is still unread, then writes one record per card.
        /// Start takes the earliest start punch and finish the latest finish punch; a zero time
        /// counts as not yet set. Other punches are appended as splits after the list is sorted
        /// with OrdinaPunzonature. Cards with no start or finish punch keep the missing flags set.
        /// </summary>
        private void EsportaPunzonature()
        {
            if (!this.VerificaPunzonature())
            {
                if (MessageBox.Show(this.LM.T("Mancano delle stazioni da leggere, esportare lo stesso?"), this.LM.T("Esporta Punzonature"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
                {
                    return;
                }
            }
            SaveFileDialog save = new SaveFileDialog();
            save.Filter = this.LM.T("File Obterex Reader(*.ord)|*.ord");
            if (save.ShowDialog() != DialogResult.OK)
            {
                return;
            }

            FileReader fileReader = new FileReader();
            foreach (int callero in this.Punzonature.Keys)
            {
                List<Punzonatura> punzs = this.Punzonature[callero];
                punzs.Sort(new OrdinaPunzonature());
                DatiSITempi dsi = new DatiSITempi();
                dsi.MancaFinish = true;
                dsi.MancaStart = true;
                dsi.Callero = callero;
                fileReader.Dati.Add(dsi);
                foreach (Punzonatura punz in punzs)
                {
                    if (punz.Codice == NUMERO_START)
                    {
                        TimeSpan ts = this.DateToTs(punz.Time);

                        if (dsi.TempoPartenzaSportident.TotalSeconds == 0)
                        {
                            dsi.TempoPartenzaSportident = ts;
                        }
                        else if (ts < dsi.TempoPartenzaSportident) 
                        {
                            dsi.TempoPartenzaSportident = ts;
                        }
                        dsi.MancaStart = false;
                    }
                    else if (punz.Codice == NUMERO_FINISH)
                    {
                        TimeSpan ts = this.DateToTs(punz.Time);

                        if (dsi.TempoArrivoSportIdent.TotalSeconds == 0)
                        {
                            dsi.TempoArrivoSportIdent = ts;
                        }
                        else if (ts > dsi.TempoArrivoSportIdent)
                        {
                            dsi.TempoArrivoSportIdent = ts;
                        }
                        dsi.MancaFinish = false;
                    }
                    else
                    {
                        dsi.CodicePunto[dsi.NumeroPunzonature] = punz.Codice;
                        dsi.TempoSplit[dsi.NumeroPunzonature] = this.DateToTs(punz.Time);
                        dsi.NumeroPunzonature++;
                    }
                }
            }
            fileReader.SalvaFile(save.FileName);
        }

        /// <summary>
        /// Keeps only the time of day; the fixed day that GetTime uses is dropped.
        /// </summary>
        private TimeSpan DateToTs(DateTime dt)
        {
            return new TimeSpan(0, dt.Hour, dt.Minute, dt.Second, dt.Millisecond);
        }

        /// <summary>
        /// True once no button is still waiting to be read. Check-mode buttons never start in that
        /// state, so it is always true there.
        /// </summary>
        private Boolean VerificaPunzonature()
        {
            foreach (ucPunto control in this.Controlli.Values)
            {
                if (control.Stato == StatoPunto.DaCaricare)
                {
                    return false;
                }
            }
            return true;
        }
    }
}
