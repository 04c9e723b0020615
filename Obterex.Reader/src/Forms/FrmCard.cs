/*
 * Runs a serial card-reading dialog on top of the SiComm ActiveX control: the user picks a port
 * and baud rate, opens the connection, and card events from the station come back through
 * ReceiveComplete. CardIn and ReadyToRead are shared between ReceiveComplete, which sets them when
 * a card-in code arrives and asks the control to read, and LeggiCard, which runs when a later data
 * reply arrives and clears ReadyToRead. A valid card number is shown and passed to OnCardIn
 * subscribers. Closing the form closes the port before OnClose is raised.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO.Ports;
using System.Threading;
using System.Windows.Forms;
using Evnovo;

namespace Obterex.Reader.Forms {

	public partial class FrmCard : Form {

		/// <summary>
		/// Raised only from LeggiCard, with SiC_No converted to an int by Utils.Instance.ConvertTo.
		/// </summary>
		public delegate void CardInHandler( int card );
		public event CardInHandler OnCardIn;
		public delegate void CloseHandler();
		public event CloseHandler OnClose;

		/// <summary>
		/// Both flags are public and are changed only by ReceiveComplete and LeggiCard; outside
		/// code that writes them changes which data replies trigger a read.
		/// </summary>
		public bool CardIn = false;
		public bool ReadyToRead = false;
		/// <summary>
		/// Set by the Error handler and reset just before Initialize, so OpenConnection sees only
		/// errors raised during its own startup.
		/// </summary>
		private bool bSiError = false;

		private IContainer components = null;
		private Button cmdApriConnessione;
		public ComboBox cmbComPort;
		public Label lblSerialPort;
		public ComboBox CmbBaud;
		public Label Label1;
		public CheckBox chkProtocolExtended;
		private Button cmdChiudiConnessione;
		private Button cmdClose;
		private Button cmdSpegniStazione;
		private Label lblCard;
		private AxSI_Comm.AxSiComm SiComm;

		public FrmCard() {
			InitializeComponent();
		}

		private void FrmCard_Load( object sender, EventArgs e ) {

			MyEngine.Instance.LM.Translate( this );

			cmbComPort.Items.Clear();
			// The port list is read once per load, so a port attached later appears only when the
			// form is opened again.
			cmbComPort.Items.AddRange(SerialPort.GetPortNames());

			if (cmbComPort.Items.Count > 0)
				cmbComPort.SelectedIndex = 0;

			CmbBaud.Items.Add("4800");
			CmbBaud.Items.Add("38400");
			// Index 1 makes 38400 the default.
			CmbBaud.SelectedIndex = 1;

			// Starts in the disconnected state: Open and the protocol checkbox are enabled, while
			// Close connection and station off are disabled.
			EnableControls(false);
		}

		private void FrmCard_FormClosing( object sender, FormClosingEventArgs e ) {
			// The port is closed before OnClose subscribers run.
			this.CloseConnection();
			this.RaiseOnClose();
		}

		private void cmdApriConnessione_Click( object sender, EventArgs e ) {
			OpenConnection();
		}

		private void cmdChiudiConnessione_Click( object sender, EventArgs e ) {
			CloseConnection();
		}

		private void cmdSpegniStazione_Click( object sender, EventArgs e ) {
			SiComm.SetSiS_OFF();
		}

		private void cmdClose_Click( object sender, EventArgs e ) {
			this.Close();
		}

		private void SiComm_ReceiveComplete( object sender, AxSI_Comm.__SiComm_ReceiveCompleteEvent e ) {
			// Commands are matched on their string form; any code not listed falls through and is
			// ignored.
			switch (e.command.ToString()) {
				case "46":
					if (!chkProtocolExtended.Checked) {
						// With a card already in, a 46 only clears CardIn and starts no read.
						if (CardIn) {
							CardIn = false;
							return;
						}

						if (SiComm.SiC_No == "CalleRo5 in") {
							ReadyToRead = true;
							CardIn = true;
							SiComm.Read_SiC_5();
						}
					}

					break;

				case "66":
					CardIn = true;
					ReadyToRead = true;
					SiComm.Read_SiC_6(SI_Comm.Card6Read_Type.AutoSend_Blocks);
					break;

				case "E5":
					CardIn = true;
					ReadyToRead = true;
					SiComm.Read_SiC_5();
					break;

				case "E6":
					CardIn = true;
					ReadyToRead = true;
					SiComm.Read_SiC_6(SI_Comm.Card6Read_Type.AutoSend_Blocks);
					break;

				// Unlike the other card-in codes, this one sets ReadyToRead but leaves CardIn
				// unchanged.
				case "E8":
					ReadyToRead = true;
					SiComm.Read_SiC_CardX(SI_Comm.CardXCardRead_Type.CardX_BlocksP);
					break;

				case "E7":
					CardIn = false;
					break;

				case "B1":
				case "31":
					// Data replies trigger a read only after a card-in command has set
					// ReadyToRead.
					if (ReadyToRead) {
						LeggiCard();
					}
					break;

				case "E1":
				case "61":
					if (ReadyToRead) {
						LeggiCard();
					}
					break;

				case "EF":
					if (ReadyToRead) {
						LeggiCard();
					}
					break;
			}

		}

		private void SiComm_Error(object sender, AxSI_Comm.__SiComm_ErrorEvent e) {
			this.bSiError = true;
			MessageBox.Show(e.description.ToString(), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
		}


		private void OpenConnection() {
			byte nPort;

			// Se la porta non è valida, esco
			try {
				// The number ending the name: "COM3" gives 3, "/dev/ttyS0" 0; a name ending in no
				// number from 0 to 255 throws and stops here.
				nPort = Convert.ToByte(System.Text.RegularExpressions.Regex.Match(cmbComPort.Text, @"\d+$").Value);
			} catch {
				MessageBox.Show("Selezionare porta");
				return;
			}

			if (cmbComPort.SelectedIndex < 0) {
				MessageBox.Show("Selezionare baudrate");
				return;
			}

			// Inizializzo porta
			object port = nPort;
			// The baud is passed as the combo text, for example "38400", not as a number.
			object baud = CmbBaud.Text;
			this.bSiError = false;
			// Port and baud are boxed into objects because the control takes them by reference.
			this.SiComm.Initialize(ref port, ref baud, SI_Comm.ms_Type.ms_no, "");
			// The pause and message pump let an Error event from Initialize set bSiError before
			// the port is opened.
			Thread.Sleep(500);
			Application.DoEvents();

			if (this.bSiError)
				return;

			// The port is opened only after Initialize has run without an error.
			this.SiComm.PortOpen = true;

			// The protocol checkbox is disabled while connected, so this setting matches how
			// ReceiveComplete treats code 46.
			this.SiComm.Use_BS3_6_Commands = !this.chkProtocolExtended.Checked;

			this.SiComm.SetModeDirect();

			this.EnableControls(true);
		}

		private void CloseConnection() {

			// Chiudo la porta
			if (this.SiComm.PortOpen) {
				// A second call, such as from FormClosing after the Close connection button, skips
				// this and only resets the controls.
				this.SiComm.PortOpen = false;
			}

			this.EnableControls(false);
		}

		private void EnableControls( bool connected ) {
			this.cmdChiudiConnessione.Enabled = connected;
			this.cmdApriConnessione.Enabled = !connected;
			this.cmdSpegniStazione.Enabled = connected;
			this.chkProtocolExtended.Enabled = !connected;
		}

		/// <summary>
		/// Runs on the UI thread; the DoEvents call in the loop keeps the form processing messages
		/// while it waits.
		/// </summary>
		private void LeggiCard() {

			// Polls up to 25 times at 200 ms, about 5 seconds, for SiC_No to hold a valid number;
			// if it never does, nothing is reported.
			for (int i = 0; i < 25; i++) {

				if (Utils.Instance.IsValidNumber(SiComm.SiC_No)) {
					SiComm.BeepIfCardReady();

					// With no subscriber, the label is not updated and the number goes nowhere.
					if (OnCardIn != null) {
						this.lblCard.Text = SiComm.SiC_No;
						OnCardIn(Utils.Instance.ConvertTo(SiComm.SiC_No));
					}

					break;
				}

				Application.DoEvents();
				Thread.Sleep(200);

			}

			// Cleared whether or not a number was found, so later data replies for the same card
			// are ignored.
			ReadyToRead = false;
		}

		private void RaiseOnClose() {
			if (OnClose != null)
				OnClose();
		}

		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// The checkbox starts checked, so by default Use_BS3_6_Commands is set false and code 46
		/// is ignored. SiComm gets its saved state from the resource "SiComm.OcxState" between
		/// BeginInit and EndInit. Both control events and the form's Load and FormClosing are wired
		/// here.
		/// </summary>
		private void InitializeComponent() {
			ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmCard));
			this.cmdApriConnessione = new Button();
			this.cmbComPort = new ComboBox();
			this.lblSerialPort = new Label();
			this.SiComm = new AxSI_Comm.AxSiComm();
			this.CmbBaud = new ComboBox();
			this.Label1 = new Label();
			this.chkProtocolExtended = new CheckBox();
			this.cmdChiudiConnessione = new Button();
			this.cmdClose = new Button();
			this.cmdSpegniStazione = new Button();
			this.lblCard = new Label();
			((ISupportInitialize)(this.SiComm)).BeginInit();
			this.SuspendLayout();
			//
			// cmdApriConnessione
			//
			this.cmdApriConnessione.Location = new Point(183, 13);
			this.cmdApriConnessione.Name = "cmdApriConnessione";
			this.cmdApriConnessione.Size = new Size(135, 21);
			this.cmdApriConnessione.TabIndex = 5;
			this.cmdApriConnessione.Text = "Apri connessione";
			this.cmdApriConnessione.UseVisualStyleBackColor = true;
			this.cmdApriConnessione.Click += new EventHandler(this.cmdApriConnessione_Click);
			//
			// cmbComPort
			//
			this.cmbComPort.BackColor = SystemColors.Window;
			this.cmbComPort.Cursor = Cursors.Default;
			this.cmbComPort.DropDownStyle = ComboBoxStyle.DropDownList;
			this.cmbComPort.ForeColor = SystemColors.WindowText;
			this.cmbComPort.Location = new Point(96, 13);
			this.cmbComPort.Name = "cmbComPort";
			this.cmbComPort.RightToLeft = RightToLeft.No;
			this.cmbComPort.Size = new Size(81, 21);
			this.cmbComPort.TabIndex = 1;
			//
			// lblSerialPort
			//
			this.lblSerialPort.BackColor = SystemColors.Control;
			this.lblSerialPort.Cursor = Cursors.Default;
			this.lblSerialPort.ForeColor = SystemColors.ControlText;
			this.lblSerialPort.Location = new Point(16, 12);
			this.lblSerialPort.Name = "lblSerialPort";
			this.lblSerialPort.RightToLeft = RightToLeft.No;
			this.lblSerialPort.Size = new Size(42, 21);
			this.lblSerialPort.TabIndex = 5;
			this.lblSerialPort.Text = "Porta:";
			this.lblSerialPort.TextAlign = ContentAlignment.MiddleLeft;
			//
			// SiComm
			//
			this.SiComm.Enabled = true;
			this.SiComm.Location = new Point(142, 82);
			this.SiComm.Name = "SiComm";
			this.SiComm.OcxState = ((AxHost.State)(resources.GetObject("SiComm.OcxState")));
			this.SiComm.Size = new Size(35, 35);
			this.SiComm.TabIndex = 15;
			this.SiComm.Error += new AxSI_Comm.__SiComm_ErrorEventHandler(this.SiComm_Error);
			this.SiComm.ReceiveComplete += new AxSI_Comm.__SiComm_ReceiveCompleteEventHandler(this.SiComm_ReceiveComplete);
			//
			// CmbBaud
			//
			this.CmbBaud.BackColor = SystemColors.Window;
			this.CmbBaud.Cursor = Cursors.Default;
			this.CmbBaud.DropDownStyle = ComboBoxStyle.DropDownList;
			this.CmbBaud.ForeColor = SystemColors.WindowText;
			this.CmbBaud.Location = new Point(96, 39);
			this.CmbBaud.Name = "CmbBaud";
			this.CmbBaud.RightToLeft = RightToLeft.No;
			this.CmbBaud.Size = new Size(81, 21);
			this.CmbBaud.TabIndex = 2;
			//
			// Label1
			//
			this.Label1.BackColor = SystemColors.Control;
			this.Label1.Cursor = Cursors.Default;
			this.Label1.ForeColor = SystemColors.ControlText;
			this.Label1.ImageAlign = ContentAlignment.MiddleLeft;
			this.Label1.Location = new Point(16, 39);
			this.Label1.Name = "Label1";
			this.Label1.RightToLeft = RightToLeft.No;
			this.Label1.Size = new Size(74, 21);
			this.Label1.TabIndex = 21;
			this.Label1.Text = "Baud Rate:";
			this.Label1.TextAlign = ContentAlignment.MiddleLeft;
			//
			// chkProtocolExtended
			//
			this.chkProtocolExtended.BackColor = SystemColors.Control;
			this.chkProtocolExtended.Checked = true;
			this.chkProtocolExtended.CheckState = CheckState.Checked;
			this.chkProtocolExtended.Cursor = Cursors.Default;
			this.chkProtocolExtended.ForeColor = SystemColors.ControlText;
			this.chkProtocolExtended.Location = new Point(19, 66);
			this.chkProtocolExtended.Name = "chkProtocolExtended";
			this.chkProtocolExtended.RightToLeft = RightToLeft.No;
			this.chkProtocolExtended.Size = new Size(158, 22);
			this.chkProtocolExtended.TabIndex = 3;
			this.chkProtocolExtended.Text = "Protocollo Esteso";
			this.chkProtocolExtended.UseVisualStyleBackColor = false;
			//
			// cmdChiudiConnessione
			//
			this.cmdChiudiConnessione.Location = new Point(183, 39);
			this.cmdChiudiConnessione.Name = "cmdChiudiConnessione";
			this.cmdChiudiConnessione.Size = new Size(135, 21);
			this.cmdChiudiConnessione.TabIndex = 6;
			this.cmdChiudiConnessione.Text = "Chiudi Connessione";
			this.cmdChiudiConnessione.UseVisualStyleBackColor = true;
			this.cmdChiudiConnessione.Click += new EventHandler(this.cmdChiudiConnessione_Click);
			//
			// cmdClose
			//
			this.cmdClose.Location = new Point(183, 93);
			this.cmdClose.Name = "cmdClose";
			this.cmdClose.Size = new Size(135, 21);
			this.cmdClose.TabIndex = 9;
			this.cmdClose.Text = "Chiudi";
			this.cmdClose.UseVisualStyleBackColor = true;
			this.cmdClose.Click += new EventHandler(this.cmdClose_Click);
			//
			// cmdSpegniStazione
			//
			this.cmdSpegniStazione.Location = new Point(183, 65);
			this.cmdSpegniStazione.Name = "cmdSpegniStazione";
			this.cmdSpegniStazione.Size = new Size(135, 22);
			this.cmdSpegniStazione.TabIndex = 8;
			this.cmdSpegniStazione.Text = "Spegni Stazione";
			this.cmdSpegniStazione.UseVisualStyleBackColor = true;
			this.cmdSpegniStazione.Click += new EventHandler(this.cmdSpegniStazione_Click);
			//
			// lblCard
			//
			this.lblCard.AutoSize = true;
			this.lblCard.Font = new Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
			this.lblCard.ForeColor = Color.Green;
			this.lblCard.Location = new Point(13, 100);
			this.lblCard.Name = "lblCard";
			this.lblCard.Size = new Size(48, 16);
			this.lblCard.TabIndex = 22;
			this.lblCard.Text = "----------";
			//
			// FrmCard
			//
			this.AutoScaleDimensions = new SizeF(6F, 13F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new Size(326, 122);
			this.Controls.Add(this.lblCard);
			this.Controls.Add(this.SiComm);
			this.Controls.Add(this.cmdSpegniStazione);
			this.Controls.Add(this.cmdClose);
			this.Controls.Add(this.cmdChiudiConnessione);
			this.Controls.Add(this.chkProtocolExtended);
			this.Controls.Add(this.CmbBaud);
			this.Controls.Add(this.Label1);
			this.Controls.Add(this.cmbComPort);
			this.Controls.Add(this.lblSerialPort);
			this.Controls.Add(this.cmdApriConnessione);
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmCard";
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Text = "Lettura CalleRo";
			this.Load += new EventHandler(this.FrmCard_Load);
			this.FormClosing += new FormClosingEventHandler(this.FrmCard_FormClosing);
			((ISupportInitialize)(this.SiComm)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}

}
