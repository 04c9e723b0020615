namespace Obterex.Reader.Forms
{
    partial class FrmVerificaPM
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmVerificaPM));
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
            this.cmdSpegniStazione = new System.Windows.Forms.Button();
            this.chkFiltra = new System.Windows.Forms.CheckBox();
            this.dtFiltroData = new System.Windows.Forms.DateTimePicker();
            this.label2 = new System.Windows.Forms.Label();
            this.pnlPunti = new System.Windows.Forms.Panel();
            this.chkSovrascrivi = new System.Windows.Forms.CheckBox();
            this.udSovrascriviNumero = new System.Windows.Forms.NumericUpDown();
            this.label3 = new System.Windows.Forms.Label();
            this.chkMostraLogBackup = new System.Windows.Forms.CheckBox();
            this.label4 = new System.Windows.Forms.Label();
            this.cmbTipoStazione = new System.Windows.Forms.ComboBox();
            this.cmdPunzonature = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.SiComm)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.udSovrascriviNumero)).BeginInit();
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
            this.SiComm.Location = new System.Drawing.Point(705, 9);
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
            this.txtLog.Location = new System.Drawing.Point(183, 51);
            this.txtLog.Name = "txtLog";
            this.txtLog.Size = new System.Drawing.Size(548, 253);
            this.txtLog.TabIndex = 120;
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
            this.cmdClose.Location = new System.Drawing.Point(12, 488);
            this.cmdClose.Name = "cmdClose";
            this.cmdClose.Size = new System.Drawing.Size(158, 31);
            this.cmdClose.TabIndex = 83;
            this.cmdClose.Text = "Chiudi";
            this.cmdClose.UseVisualStyleBackColor = true;
            this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
            // 
            // cmdClear
            // 
            this.cmdClear.Location = new System.Drawing.Point(12, 451);
            this.cmdClear.Name = "cmdClear";
            this.cmdClear.Size = new System.Drawing.Size(158, 31);
            this.cmdClear.TabIndex = 81;
            this.cmdClear.Text = "Cancella messaggi";
            this.cmdClear.UseVisualStyleBackColor = true;
            this.cmdClear.Click += new System.EventHandler(this.cmdClear_Click);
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
            // chkFiltra
            // 
            this.chkFiltra.AutoSize = true;
            this.chkFiltra.Location = new System.Drawing.Point(194, 12);
            this.chkFiltra.Name = "chkFiltra";
            this.chkFiltra.Size = new System.Drawing.Size(100, 17);
            this.chkFiltra.TabIndex = 100;
            this.chkFiltra.Text = "Filtra per data *:";
            this.chkFiltra.UseVisualStyleBackColor = true;
            // 
            // dtFiltroData
            // 
            this.dtFiltroData.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dtFiltroData.Location = new System.Drawing.Point(312, 10);
            this.dtFiltroData.Name = "dtFiltroData";
            this.dtFiltroData.ShowUpDown = true;
            this.dtFiltroData.Size = new System.Drawing.Size(82, 20);
            this.dtFiltroData.TabIndex = 101;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(411, 13);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(288, 35);
            this.label2.TabIndex = 51;
            this.label2.Text = "* Non applicabile se backup non è in formato esteso.";
            // 
            // pnlPunti
            // 
            this.pnlPunti.AutoScroll = true;
            this.pnlPunti.Location = new System.Drawing.Point(183, 311);
            this.pnlPunti.Name = "pnlPunti";
            this.pnlPunti.Size = new System.Drawing.Size(557, 213);
            this.pnlPunti.TabIndex = 130;
            // 
            // chkSovrascrivi
            // 
            this.chkSovrascrivi.AutoSize = true;
            this.chkSovrascrivi.Location = new System.Drawing.Point(12, 286);
            this.chkSovrascrivi.Name = "chkSovrascrivi";
            this.chkSovrascrivi.Size = new System.Drawing.Size(116, 17);
            this.chkSovrascrivi.TabIndex = 50;
            this.chkSovrascrivi.Text = "Sovrascrivi numero";
            this.chkSovrascrivi.UseVisualStyleBackColor = true;
            // 
            // udSovrascriviNumero
            // 
            this.udSovrascriviNumero.Location = new System.Drawing.Point(78, 309);
            this.udSovrascriviNumero.Maximum = new decimal(new int[] { 2048, 0, 0, 0 });
            this.udSovrascriviNumero.Name = "udSovrascriviNumero";
            this.udSovrascriviNumero.Size = new System.Drawing.Size(50, 20);
            this.udSovrascriviNumero.TabIndex = 51;
            this.udSovrascriviNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(12, 311);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(44, 13);
            this.label3.TabIndex = 55;
            this.label3.Text = "Numero";
            // 
            // chkMostraLogBackup
            // 
            this.chkMostraLogBackup.AutoSize = true;
            this.chkMostraLogBackup.Location = new System.Drawing.Point(12, 371);
            this.chkMostraLogBackup.Name = "chkMostraLogBackup";
            this.chkMostraLogBackup.Size = new System.Drawing.Size(144, 17);
            this.chkMostraLogBackup.TabIndex = 53;
            this.chkMostraLogBackup.Text = "Mostra messaggi backup";
            this.chkMostraLogBackup.UseVisualStyleBackColor = true;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(14, 338);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(28, 13);
            this.label4.TabIndex = 57;
            this.label4.Text = "Tipo";
            // 
            // cmbTipoStazione
            // 
            this.cmbTipoStazione.FormattingEnabled = true;
            this.cmbTipoStazione.Location = new System.Drawing.Point(56, 335);
            this.cmbTipoStazione.Name = "cmbTipoStazione";
            this.cmbTipoStazione.Size = new System.Drawing.Size(114, 21);
            this.cmbTipoStazione.TabIndex = 52;
            // 
            // cmdPunzonature
            // 
            this.cmdPunzonature.Location = new System.Drawing.Point(12, 414);
            this.cmdPunzonature.Name = "cmdPunzonature";
            this.cmdPunzonature.Size = new System.Drawing.Size(158, 31);
            this.cmdPunzonature.TabIndex = 80;
            this.cmdPunzonature.Text = "Esporta punzonature";
            this.cmdPunzonature.UseVisualStyleBackColor = true;
            this.cmdPunzonature.Click += new System.EventHandler(this.cmdPunzonature_Click);
            // 
            // FrmVerificaPM
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(743, 527);
            this.Controls.Add(this.cmdPunzonature);
            this.Controls.Add(this.cmbTipoStazione);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.chkMostraLogBackup);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.udSovrascriviNumero);
            this.Controls.Add(this.chkSovrascrivi);
            this.Controls.Add(this.pnlPunti);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.dtFiltroData);
            this.Controls.Add(this.chkFiltra);
            this.Controls.Add(this.cmdSpegniStazione);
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
            this.Name = "FrmVerificaPM";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Verifica  PM";
            this.Load += new System.EventHandler(this.FrmVerificaPM_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmVerificaPM_FormClosing);
            ((System.ComponentModel.ISupportInitialize)(this.SiComm)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.udSovrascriviNumero)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Button cmdApriConnessione;
        private AxSI_Comm.AxSiComm SiComm;
        public System.Windows.Forms.ComboBox cmbComPort;
        public System.Windows.Forms.Label lblSerialPort;
        public System.Windows.Forms.ComboBox CmbBaud;
        public System.Windows.Forms.Label Label1;
        public System.Windows.Forms.CheckBox chkProtocolExtended;
        private System.Windows.Forms.RichTextBox txtLog;
        private System.Windows.Forms.Button cmdLeggi;
        private System.Windows.Forms.Button cmdChiudiConnessione;
        public System.Windows.Forms.CheckBox chkRemota;
        private System.Windows.Forms.Button cmdClose;
        private System.Windows.Forms.Button cmdClear;
        private System.Windows.Forms.Button cmdSpegniStazione;
        private System.Windows.Forms.CheckBox chkFiltra;
        internal System.Windows.Forms.DateTimePicker dtFiltroData;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Panel pnlPunti;
        private System.Windows.Forms.CheckBox chkSovrascrivi;
        private System.Windows.Forms.NumericUpDown udSovrascriviNumero;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.CheckBox chkMostraLogBackup;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.ComboBox cmbTipoStazione;
        private System.Windows.Forms.Button cmdPunzonature;
    }
}
