namespace Obterex.Reader.Forms
{
    partial class FrmBackup
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmBackup));
            this.cmdApriConnessione = new System.Windows.Forms.Button();
            this.cmbComPort = new System.Windows.Forms.ComboBox();
            this.lblSerialPort = new System.Windows.Forms.Label();
            this.SiComm = new AxSI_Comm.AxSiComm();
            this.CmbBaud = new System.Windows.Forms.ComboBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.chkProtocolExtended = new System.Windows.Forms.CheckBox();
            this.txtLog = new System.Windows.Forms.RichTextBox();
            this.cmdLeggi = new System.Windows.Forms.Button();
            this.cmdChiudiConnessione = new System.Windows.Forms.Button();
            this.chkRemota = new System.Windows.Forms.CheckBox();
            this.cmdClose = new System.Windows.Forms.Button();
            this.cmdClear = new System.Windows.Forms.Button();
            this.cmdNP = new System.Windows.Forms.Button();
            this.chkEscludiCalleRo0 = new System.Windows.Forms.CheckBox();
            this.cmdSpegniStazione = new System.Windows.Forms.Button();
            this.cmdGA = new System.Windows.Forms.Button();
            this.cmdLancioStaffetta = new System.Windows.Forms.Button();
            this.TempoPartenza = new System.Windows.Forms.DateTimePicker();
            this.lblTempoPartenza = new System.Windows.Forms.Label();
            this.cmdCerca = new System.Windows.Forms.Button();
            this.chkFiltra = new System.Windows.Forms.CheckBox();
            this.dtFiltroData = new System.Windows.Forms.DateTimePicker();
            this.label2 = new System.Windows.Forms.Label();
            this.cmdModificheRapide = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.SiComm)).BeginInit();
            this.SuspendLayout();
            // 
            // cmdApriConnessione
            // 
            this.cmdApriConnessione.Location = new System.Drawing.Point(12, 125);
            this.cmdApriConnessione.Name = "cmdApriConnessione";
            this.cmdApriConnessione.Size = new System.Drawing.Size(158, 31);
            this.cmdApriConnessione.TabIndex = 5;
            this.cmdApriConnessione.Text = "Apri connessione";
            this.cmdApriConnessione.UseVisualStyleBackColor = true;
            this.cmdApriConnessione.Click += new System.EventHandler(this.cmdApriConnessione_Click);
            // 
            // cmbComPort
            // 
            this.cmbComPort.BackColor = System.Drawing.SystemColors.Window;
            this.cmbComPort.Cursor = System.Windows.Forms.Cursors.Default;
            this.cmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbComPort.ForeColor = System.Drawing.SystemColors.WindowText;
            this.cmbComPort.Location = new System.Drawing.Point(96, 13);
            this.cmbComPort.Name = "cmbComPort";
            this.cmbComPort.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.cmbComPort.Size = new System.Drawing.Size(81, 21);
            this.cmbComPort.TabIndex = 1;
            // 
            // lblSerialPort
            // 
            this.lblSerialPort.BackColor = System.Drawing.SystemColors.Control;
            this.lblSerialPort.Cursor = System.Windows.Forms.Cursors.Default;
            this.lblSerialPort.ForeColor = System.Drawing.SystemColors.ControlText;
            this.lblSerialPort.Location = new System.Drawing.Point(16, 12);
            this.lblSerialPort.Name = "lblSerialPort";
            this.lblSerialPort.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.lblSerialPort.Size = new System.Drawing.Size(42, 21);
            this.lblSerialPort.TabIndex = 5;
            this.lblSerialPort.Text = "Porta:";
            this.lblSerialPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // SiComm
            // 
            this.SiComm.Enabled = true;
            this.SiComm.Location = new System.Drawing.Point(550, 12);
            this.SiComm.Name = "SiComm";
            this.SiComm.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("SiComm.OcxState")));
            this.SiComm.Size = new System.Drawing.Size(35, 35);
            this.SiComm.TabIndex = 15;
            this.SiComm.Error += new AxSI_Comm.__SiComm_ErrorEventHandler(this.SiComm_Error);
            this.SiComm.ReceiveComplete += new AxSI_Comm.__SiComm_ReceiveCompleteEventHandler(this.SiComm_ReceiveComplete);
            // 
            // CmbBaud
            // 
            this.CmbBaud.BackColor = System.Drawing.SystemColors.Window;
            this.CmbBaud.Cursor = System.Windows.Forms.Cursors.Default;
            this.CmbBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.CmbBaud.ForeColor = System.Drawing.SystemColors.WindowText;
            this.CmbBaud.Location = new System.Drawing.Point(96, 39);
            this.CmbBaud.Name = "CmbBaud";
            this.CmbBaud.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.CmbBaud.Size = new System.Drawing.Size(81, 21);
            this.CmbBaud.TabIndex = 2;
            // 
            // Label1
            // 
            this.Label1.BackColor = System.Drawing.SystemColors.Control;
            this.Label1.Cursor = System.Windows.Forms.Cursors.Default;
            this.Label1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.Label1.Location = new System.Drawing.Point(16, 39);
            this.Label1.Name = "Label1";
            this.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.Label1.Size = new System.Drawing.Size(74, 21);
            this.Label1.TabIndex = 21;
            this.Label1.Text = "Baud Rate:";
            this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // chkProtocolExtended
            // 
            this.chkProtocolExtended.BackColor = System.Drawing.SystemColors.Control;
            this.chkProtocolExtended.Checked = true;
            this.chkProtocolExtended.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkProtocolExtended.Cursor = System.Windows.Forms.Cursors.Default;
            this.chkProtocolExtended.ForeColor = System.Drawing.SystemColors.ControlText;
            this.chkProtocolExtended.Location = new System.Drawing.Point(19, 66);
            this.chkProtocolExtended.Name = "chkProtocolExtended";
            this.chkProtocolExtended.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.chkProtocolExtended.Size = new System.Drawing.Size(158, 22);
            this.chkProtocolExtended.TabIndex = 3;
            this.chkProtocolExtended.Text = "Protocollo Esteso";
            this.chkProtocolExtended.UseVisualStyleBackColor = false;
            // 
            // txtLog
            // 
            this.txtLog.Location = new System.Drawing.Point(194, 12);
            this.txtLog.Name = "txtLog";
            this.txtLog.Size = new System.Drawing.Size(350, 253);
            this.txtLog.TabIndex = 30;
            this.txtLog.Text = "";
            // 
            // cmdLeggi
            // 
            this.cmdLeggi.Location = new System.Drawing.Point(12, 199);
            this.cmdLeggi.Name = "cmdLeggi";
            this.cmdLeggi.Size = new System.Drawing.Size(158, 30);
            this.cmdLeggi.TabIndex = 7;
            this.cmdLeggi.Text = "Leggi";
            this.cmdLeggi.UseVisualStyleBackColor = true;
            this.cmdLeggi.Click += new System.EventHandler(this.cmdLeggi_Click);
            // 
            // cmdChiudiConnessione
            // 
            this.cmdChiudiConnessione.Location = new System.Drawing.Point(12, 162);
            this.cmdChiudiConnessione.Name = "cmdChiudiConnessione";
            this.cmdChiudiConnessione.Size = new System.Drawing.Size(158, 31);
            this.cmdChiudiConnessione.TabIndex = 6;
            this.cmdChiudiConnessione.Text = "Chiudi Connessione";
            this.cmdChiudiConnessione.UseVisualStyleBackColor = true;
            this.cmdChiudiConnessione.Click += new System.EventHandler(this.cmdChiudiConnessione_Click);
            // 
            // chkRemota
            // 
            this.chkRemota.BackColor = System.Drawing.SystemColors.Control;
            this.chkRemota.Checked = true;
            this.chkRemota.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkRemota.Cursor = System.Windows.Forms.Cursors.Default;
            this.chkRemota.Enabled = false;
            this.chkRemota.ForeColor = System.Drawing.SystemColors.ControlText;
            this.chkRemota.Location = new System.Drawing.Point(19, 85);
            this.chkRemota.Name = "chkRemota";
            this.chkRemota.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.chkRemota.Size = new System.Drawing.Size(158, 22);
            this.chkRemota.TabIndex = 4;
            this.chkRemota.Text = "Stazione Remota";
            this.chkRemota.UseVisualStyleBackColor = false;
            this.chkRemota.CheckedChanged += new System.EventHandler(this.chkRemota_CheckedChanged);
            // 
            // cmdClose
            // 
            this.cmdClose.Location = new System.Drawing.Point(12, 384);
            this.cmdClose.Name = "cmdClose";
            this.cmdClose.Size = new System.Drawing.Size(158, 31);
            this.cmdClose.TabIndex = 9;
            this.cmdClose.Text = "Chiudi";
            this.cmdClose.UseVisualStyleBackColor = true;
            this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
            // 
            // cmdClear
            // 
            this.cmdClear.Location = new System.Drawing.Point(194, 272);
            this.cmdClear.Name = "cmdClear";
            this.cmdClear.Size = new System.Drawing.Size(113, 24);
            this.cmdClear.TabIndex = 10;
            this.cmdClear.Text = "Cancella";
            this.cmdClear.UseVisualStyleBackColor = true;
            this.cmdClear.Click += new System.EventHandler(this.cmdClear_Click);
            // 
            // cmdNP
            // 
            this.cmdNP.Location = new System.Drawing.Point(313, 273);
            this.cmdNP.Name = "cmdNP";
            this.cmdNP.Size = new System.Drawing.Size(272, 24);
            this.cmdNP.TabIndex = 13;
            this.cmdNP.Text = "Segna Come 'NP' le si-card non presenti";
            this.cmdNP.UseVisualStyleBackColor = true;
            this.cmdNP.Click += new System.EventHandler(this.cmdNP_Click);
            // 
            // chkEscludiCalleRo0
            // 
            this.chkEscludiCalleRo0.AutoSize = true;
            this.chkEscludiCalleRo0.Checked = true;
            this.chkEscludiCalleRo0.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkEscludiCalleRo0.Location = new System.Drawing.Point(313, 366);
            this.chkEscludiCalleRo0.Name = "chkEscludiCalleRo0";
            this.chkEscludiCalleRo0.Size = new System.Drawing.Size(163, 17);
            this.chkEscludiCalleRo0.TabIndex = 16;
            this.chkEscludiCalleRo0.Text = "Escludi Atleti con Si-Card '0'";
            this.chkEscludiCalleRo0.UseVisualStyleBackColor = true;
            // 
            // cmdSpegniStazione
            // 
            this.cmdSpegniStazione.Location = new System.Drawing.Point(12, 235);
            this.cmdSpegniStazione.Name = "cmdSpegniStazione";
            this.cmdSpegniStazione.Size = new System.Drawing.Size(158, 30);
            this.cmdSpegniStazione.TabIndex = 8;
            this.cmdSpegniStazione.Text = "Spegni Stazione";
            this.cmdSpegniStazione.UseVisualStyleBackColor = true;
            this.cmdSpegniStazione.Click += new System.EventHandler(this.cmdSpegniStazione_Click);
            // 
            // cmdGA
            // 
            this.cmdGA.Location = new System.Drawing.Point(313, 303);
            this.cmdGA.Name = "cmdGA";
            this.cmdGA.Size = new System.Drawing.Size(272, 24);
            this.cmdGA.TabIndex = 14;
            this.cmdGA.Text = "Segna Come 'GA' le si-card presenti";
            this.cmdGA.UseVisualStyleBackColor = true;
            this.cmdGA.Click += new System.EventHandler(this.cmdGA_Click);
            // 
            // cmdLancioStaffetta
            // 
            this.cmdLancioStaffetta.Location = new System.Drawing.Point(313, 333);
            this.cmdLancioStaffetta.Name = "cmdLancioStaffetta";
            this.cmdLancioStaffetta.Size = new System.Drawing.Size(272, 24);
            this.cmdLancioStaffetta.TabIndex = 15;
            this.cmdLancioStaffetta.Text = "Segna Come lancio staffetta le card presenti";
            this.cmdLancioStaffetta.UseVisualStyleBackColor = true;
            this.cmdLancioStaffetta.Click += new System.EventHandler(this.cmdLancioStaffetta_Click);
            // 
            // TempoPartenza
            // 
            this.TempoPartenza.Format = System.Windows.Forms.DateTimePickerFormat.Time;
            this.TempoPartenza.Location = new System.Drawing.Point(225, 337);
            this.TempoPartenza.Name = "TempoPartenza";
            this.TempoPartenza.ShowUpDown = true;
            this.TempoPartenza.Size = new System.Drawing.Size(82, 20);
            this.TempoPartenza.TabIndex = 12;
            // 
            // lblTempoPartenza
            // 
            this.lblTempoPartenza.AutoSize = true;
            this.lblTempoPartenza.Location = new System.Drawing.Point(179, 339);
            this.lblTempoPartenza.Name = "lblTempoPartenza";
            this.lblTempoPartenza.Size = new System.Drawing.Size(40, 13);
            this.lblTempoPartenza.TabIndex = 48;
            this.lblTempoPartenza.Text = "Tempo";
            // 
            // cmdCerca
            // 
            this.cmdCerca.Location = new System.Drawing.Point(194, 303);
            this.cmdCerca.Name = "cmdCerca";
            this.cmdCerca.Size = new System.Drawing.Size(113, 24);
            this.cmdCerca.TabIndex = 11;
            this.cmdCerca.Text = "Cerca Atleta";
            this.cmdCerca.UseVisualStyleBackColor = true;
            this.cmdCerca.Click += new System.EventHandler(this.cmdCerca_Click);
            // 
            // chkFiltra
            // 
            this.chkFiltra.AutoSize = true;
            this.chkFiltra.Location = new System.Drawing.Point(194, 392);
            this.chkFiltra.Name = "chkFiltra";
            this.chkFiltra.Size = new System.Drawing.Size(100, 17);
            this.chkFiltra.TabIndex = 49;
            this.chkFiltra.Text = "Filtra per data *:";
            this.chkFiltra.UseVisualStyleBackColor = true;
            // 
            // dtFiltroData
            // 
            this.dtFiltroData.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtFiltroData.Location = new System.Drawing.Point(313, 392);
            this.dtFiltroData.Name = "dtFiltroData";
            this.dtFiltroData.ShowUpDown = true;
            this.dtFiltroData.Size = new System.Drawing.Size(82, 20);
            this.dtFiltroData.TabIndex = 50;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(402, 390);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(175, 26);
            this.label2.TabIndex = 51;
            this.label2.Text = "* Non applicabile se backup non è in formato esteso.";
            // 
            // cmdModificheRapide
            // 
            this.cmdModificheRapide.Location = new System.Drawing.Point(12, 347);
            this.cmdModificheRapide.Name = "cmdModificheRapide";
            this.cmdModificheRapide.Size = new System.Drawing.Size(158, 32);
            this.cmdModificheRapide.TabIndex = 52;
            this.cmdModificheRapide.Text = "Apri Modifiche Rapide";
            this.cmdModificheRapide.UseVisualStyleBackColor = true;
            this.cmdModificheRapide.Click += new System.EventHandler(this.cmdModificheRapide_Click);
            // 
            // FrmBackup
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(589, 424);
            this.Controls.Add(this.cmdModificheRapide);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.dtFiltroData);
            this.Controls.Add(this.chkFiltra);
            this.Controls.Add(this.cmdCerca);
            this.Controls.Add(this.TempoPartenza);
            this.Controls.Add(this.lblTempoPartenza);
            this.Controls.Add(this.cmdLancioStaffetta);
            this.Controls.Add(this.cmdGA);
            this.Controls.Add(this.cmdSpegniStazione);
            this.Controls.Add(this.chkEscludiCalleRo0);
            this.Controls.Add(this.cmdNP);
            this.Controls.Add(this.cmdClear);
            this.Controls.Add(this.cmdClose);
            this.Controls.Add(this.chkRemota);
            this.Controls.Add(this.cmdChiudiConnessione);
            this.Controls.Add(this.cmdLeggi);
            this.Controls.Add(this.txtLog);
            this.Controls.Add(this.chkProtocolExtended);
            this.Controls.Add(this.CmbBaud);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.SiComm);
            this.Controls.Add(this.cmbComPort);
            this.Controls.Add(this.lblSerialPort);
            this.Controls.Add(this.cmdApriConnessione);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FrmBackup";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Recupero Backup Stazioni";
            this.Load += new System.EventHandler(this.FrmBackup_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmBackup_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.SiComm)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion

        private System.Windows.Forms.Button cmdApriConnessione;
        public System.Windows.Forms.ComboBox cmbComPort;
        public System.Windows.Forms.Label lblSerialPort;
        private AxSI_Comm.AxSiComm SiComm;
        public System.Windows.Forms.ComboBox CmbBaud;
        public System.Windows.Forms.Label Label1;
        public System.Windows.Forms.CheckBox chkProtocolExtended;
        private System.Windows.Forms.RichTextBox txtLog;
        private System.Windows.Forms.Button cmdLeggi;
        private System.Windows.Forms.Button cmdChiudiConnessione;
        public System.Windows.Forms.CheckBox chkRemota;
        private System.Windows.Forms.Button cmdClose;
        private System.Windows.Forms.Button cmdClear;
        private System.Windows.Forms.Button cmdNP;
        private System.Windows.Forms.CheckBox chkEscludiCalleRo0;
        private System.Windows.Forms.Button cmdSpegniStazione;
        private System.Windows.Forms.Button cmdGA;
        private System.Windows.Forms.Button cmdLancioStaffetta;
        internal System.Windows.Forms.DateTimePicker TempoPartenza;
        internal System.Windows.Forms.Label lblTempoPartenza;
        private System.Windows.Forms.Button cmdCerca;
        private System.Windows.Forms.CheckBox chkFiltra;
        internal System.Windows.Forms.DateTimePicker dtFiltroData;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button cmdModificheRapide;
    }
}
