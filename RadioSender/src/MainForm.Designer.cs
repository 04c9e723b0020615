namespace RadioSender
{
    partial class MainForm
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
            this.pnlSorgenti = new System.Windows.Forms.Panel();
            this.grpCom = new System.Windows.Forms.GroupBox();
            this.cmbCom1 = new System.Windows.Forms.ComboBox();
            this.cmbCom2 = new System.Windows.Forms.ComboBox();
            this.cmbCom3 = new System.Windows.Forms.ComboBox();
            this.btnAggiornaCom = new System.Windows.Forms.Button();
            this.grpRoc = new System.Windows.Forms.GroupBox();
            this.chkRoc = new System.Windows.Forms.CheckBox();
            this.lblRocEvento = new System.Windows.Forms.Label();
            this.txtRocEvento = new System.Windows.Forms.TextBox();
            this.chkRocData = new System.Windows.Forms.CheckBox();
            this.btnTestRoc = new System.Windows.Forms.Button();
            this.lblRocUrl = new System.Windows.Forms.Label();
            this.txtRocUrl = new System.Windows.Forms.TextBox();
            this.grpTos = new System.Windows.Forms.GroupBox();
            this.chkTos = new System.Windows.Forms.CheckBox();
            this.lblTosEvento = new System.Windows.Forms.Label();
            this.txtTosEvento = new System.Windows.Forms.TextBox();
            this.btnTestTos = new System.Windows.Forms.Button();
            this.lblTosApiKey = new System.Windows.Forms.Label();
            this.txtTosApiKey = new System.Windows.Forms.TextBox();
            this.TOS_check_date = new System.Windows.Forms.CheckBox();
            this.TOS_receive_old_data = new System.Windows.Forms.CheckBox();
            this.grpSirap = new System.Windows.Forms.GroupBox();
            this.chkSirap = new System.Windows.Forms.CheckBox();
            this.lblSirapPorta = new System.Windows.Forms.Label();
            this.SIRAP_server_port = new System.Windows.Forms.TextBox();
            this.cmbSirapVersione = new System.Windows.Forms.ComboBox();
            this.btnTestSirap = new System.Windows.Forms.Button();
            this.grpMp = new System.Windows.Forms.GroupBox();
            this.chkMp = new System.Windows.Forms.CheckBox();
            this.txtMpCartella = new System.Windows.Forms.TextBox();
            this.grpObterex = new System.Windows.Forms.GroupBox();
            this.send_to_obterex = new System.Windows.Forms.CheckBox();
            this.chkCercaRete = new System.Windows.Forms.CheckBox();
            this.cmbServer = new System.Windows.Forms.ComboBox();
            this.lblPorta = new System.Windows.Forms.Label();
            this.txtPorta = new System.Windows.Forms.TextBox();
            this.chkRiprova = new System.Windows.Forms.CheckBox();
            this.chkIgnoraErrori = new System.Windows.Forms.CheckBox();
            this.connect_btn = new System.Windows.Forms.Button();
            this.btnEsportaCsv = new System.Windows.Forms.Button();
            this.txtLog = new System.Windows.Forms.TextBox();
            this.pnlSorgenti.SuspendLayout();
            this.grpCom.SuspendLayout();
            this.grpRoc.SuspendLayout();
            this.grpTos.SuspendLayout();
            this.grpSirap.SuspendLayout();
            this.grpMp.SuspendLayout();
            this.grpObterex.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlSorgenti
            // 
            this.pnlSorgenti.Controls.Add(this.grpCom);
            this.pnlSorgenti.Controls.Add(this.grpRoc);
            this.pnlSorgenti.Controls.Add(this.grpTos);
            this.pnlSorgenti.Controls.Add(this.grpSirap);
            this.pnlSorgenti.Controls.Add(this.grpMp);
            this.pnlSorgenti.Location = new System.Drawing.Point(0, 0);
            this.pnlSorgenti.Size = new System.Drawing.Size(440, 380);
            // 
            // grpCom
            // 
            this.grpCom.Controls.Add(this.cmbCom1);
            this.grpCom.Controls.Add(this.cmbCom2);
            this.grpCom.Controls.Add(this.cmbCom3);
            this.grpCom.Controls.Add(this.btnAggiornaCom);
            this.grpCom.Location = new System.Drawing.Point(10, 5);
            this.grpCom.Size = new System.Drawing.Size(420, 55);
            this.grpCom.Text = "Stazioni SportIdent (porte COM)";
            // 
            // cmbCom1
            // 
            this.cmbCom1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbCom1.Location = new System.Drawing.Point(10, 22);
            this.cmbCom1.Size = new System.Drawing.Size(110, 21);
            // 
            // cmbCom2
            // 
            this.cmbCom2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbCom2.Location = new System.Drawing.Point(125, 22);
            this.cmbCom2.Size = new System.Drawing.Size(110, 21);
            // 
            // cmbCom3
            // 
            this.cmbCom3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbCom3.Location = new System.Drawing.Point(240, 22);
            this.cmbCom3.Size = new System.Drawing.Size(110, 21);
            // 
            // btnAggiornaCom
            // 
            this.btnAggiornaCom.Image = global::RadioSender.Properties.Resources.refresh_button;
            this.btnAggiornaCom.Location = new System.Drawing.Point(375, 17);
            this.btnAggiornaCom.Size = new System.Drawing.Size(32, 30);
            this.btnAggiornaCom.Click += new System.EventHandler(this.btnAggiornaCom_Click);
            // 
            // grpRoc
            // 
            this.grpRoc.Controls.Add(this.chkRoc);
            this.grpRoc.Controls.Add(this.lblRocEvento);
            this.grpRoc.Controls.Add(this.txtRocEvento);
            this.grpRoc.Controls.Add(this.chkRocData);
            this.grpRoc.Controls.Add(this.btnTestRoc);
            this.grpRoc.Controls.Add(this.lblRocUrl);
            this.grpRoc.Controls.Add(this.txtRocUrl);
            this.grpRoc.Location = new System.Drawing.Point(10, 65);
            this.grpRoc.Size = new System.Drawing.Size(420, 80);
            this.grpRoc.Text = "ROC";
            // 
            // chkRoc
            // 
            this.chkRoc.Location = new System.Drawing.Point(10, 20);
            this.chkRoc.Size = new System.Drawing.Size(60, 20);
            this.chkRoc.Text = "Usa";
            // 
            // lblRocEvento
            // 
            this.lblRocEvento.Location = new System.Drawing.Point(75, 22);
            this.lblRocEvento.Size = new System.Drawing.Size(45, 16);
            this.lblRocEvento.Text = "Unità";
            // 
            // txtRocEvento
            // 
            this.txtRocEvento.Location = new System.Drawing.Point(120, 19);
            this.txtRocEvento.Size = new System.Drawing.Size(70, 20);
            // 
            // chkRocData
            // 
            this.chkRocData.Location = new System.Drawing.Point(200, 20);
            this.chkRocData.Size = new System.Drawing.Size(150, 20);
            this.chkRocData.Text = "Solo passaggi di oggi";
            // 
            // btnTestRoc
            // 
            this.btnTestRoc.Image = global::RadioSender.Properties.Resources.test_connectionicon;
            this.btnTestRoc.Location = new System.Drawing.Point(375, 15);
            this.btnTestRoc.Size = new System.Drawing.Size(32, 30);
            this.btnTestRoc.Click += new System.EventHandler(this.btnTestRoc_Click);
            // 
            // lblRocUrl
            // 
            this.lblRocUrl.Location = new System.Drawing.Point(10, 52);
            this.lblRocUrl.Size = new System.Drawing.Size(40, 16);
            this.lblRocUrl.Text = "URL";
            // 
            // txtRocUrl
            // 
            this.txtRocUrl.Location = new System.Drawing.Point(55, 49);
            this.txtRocUrl.Size = new System.Drawing.Size(352, 20);
            // 
            // grpTos
            // 
            this.grpTos.Controls.Add(this.chkTos);
            this.grpTos.Controls.Add(this.lblTosEvento);
            this.grpTos.Controls.Add(this.txtTosEvento);
            this.grpTos.Controls.Add(this.btnTestTos);
            this.grpTos.Controls.Add(this.lblTosApiKey);
            this.grpTos.Controls.Add(this.txtTosApiKey);
            this.grpTos.Controls.Add(this.TOS_check_date);
            this.grpTos.Controls.Add(this.TOS_receive_old_data);
            this.grpTos.Location = new System.Drawing.Point(10, 150);
            this.grpTos.Size = new System.Drawing.Size(420, 105);
            this.grpTos.Text = "SportIdent Center (SITOS)";
            // 
            // chkTos
            // 
            this.chkTos.Location = new System.Drawing.Point(10, 20);
            this.chkTos.Size = new System.Drawing.Size(60, 20);
            this.chkTos.Text = "Usa";
            // 
            // lblTosEvento
            // 
            this.lblTosEvento.Location = new System.Drawing.Point(75, 22);
            this.lblTosEvento.Size = new System.Drawing.Size(45, 16);
            this.lblTosEvento.Text = "Evento";
            // 
            // txtTosEvento
            // 
            this.txtTosEvento.Location = new System.Drawing.Point(120, 19);
            this.txtTosEvento.Size = new System.Drawing.Size(70, 20);
            // 
            // btnTestTos
            // 
            this.btnTestTos.Image = global::RadioSender.Properties.Resources.test_connectionicon;
            this.btnTestTos.Location = new System.Drawing.Point(375, 15);
            this.btnTestTos.Size = new System.Drawing.Size(32, 30);
            this.btnTestTos.Click += new System.EventHandler(this.btnTestTos_Click);
            // 
            // lblTosApiKey
            // 
            this.lblTosApiKey.Location = new System.Drawing.Point(10, 52);
            this.lblTosApiKey.Size = new System.Drawing.Size(50, 16);
            this.lblTosApiKey.Text = "API key";
            // 
            // txtTosApiKey
            // 
            this.txtTosApiKey.Location = new System.Drawing.Point(65, 49);
            this.txtTosApiKey.Size = new System.Drawing.Size(342, 20);
            // 
            // TOS_check_date
            // 
            this.TOS_check_date.Location = new System.Drawing.Point(10, 77);
            this.TOS_check_date.Size = new System.Drawing.Size(150, 20);
            this.TOS_check_date.Text = "Solo passaggi di oggi";
            // 
            // TOS_receive_old_data
            // 
            this.TOS_receive_old_data.Location = new System.Drawing.Point(165, 77);
            this.TOS_receive_old_data.Size = new System.Drawing.Size(245, 20);
            this.TOS_receive_old_data.Text = "Scarica anche i passaggi già registrati";
            // 
            // grpSirap
            // 
            this.grpSirap.Controls.Add(this.chkSirap);
            this.grpSirap.Controls.Add(this.lblSirapPorta);
            this.grpSirap.Controls.Add(this.SIRAP_server_port);
            this.grpSirap.Controls.Add(this.cmbSirapVersione);
            this.grpSirap.Controls.Add(this.btnTestSirap);
            this.grpSirap.Location = new System.Drawing.Point(10, 260);
            this.grpSirap.Size = new System.Drawing.Size(420, 55);
            this.grpSirap.Text = "Server SIRAP";
            // 
            // chkSirap
            // 
            this.chkSirap.Location = new System.Drawing.Point(10, 20);
            this.chkSirap.Size = new System.Drawing.Size(60, 20);
            this.chkSirap.Text = "Usa";
            // 
            // lblSirapPorta
            // 
            this.lblSirapPorta.Location = new System.Drawing.Point(75, 22);
            this.lblSirapPorta.Size = new System.Drawing.Size(45, 16);
            this.lblSirapPorta.Text = "Porta";
            // 
            // SIRAP_server_port
            // 
            this.SIRAP_server_port.Location = new System.Drawing.Point(120, 19);
            this.SIRAP_server_port.Size = new System.Drawing.Size(70, 20);
            // 
            // cmbSirapVersione
            // 
            this.cmbSirapVersione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbSirapVersione.Items.AddRange(new object[] { "v1", "v2" });
            this.cmbSirapVersione.Location = new System.Drawing.Point(200, 19);
            this.cmbSirapVersione.Size = new System.Drawing.Size(60, 21);
            // 
            // btnTestSirap
            // 
            this.btnTestSirap.Image = global::RadioSender.Properties.Resources.test_connectionicon;
            this.btnTestSirap.Location = new System.Drawing.Point(375, 15);
            this.btnTestSirap.Size = new System.Drawing.Size(32, 30);
            this.btnTestSirap.Click += new System.EventHandler(this.btnTestSirap_Click);
            // 
            // grpMp
            // 
            this.grpMp.Controls.Add(this.chkMp);
            this.grpMp.Controls.Add(this.txtMpCartella);
            this.grpMp.Location = new System.Drawing.Point(10, 320);
            this.grpMp.Size = new System.Drawing.Size(420, 55);
            this.grpMp.Text = "MP (cartella dei file di tempi)";
            // 
            // chkMp
            // 
            this.chkMp.Location = new System.Drawing.Point(10, 20);
            this.chkMp.Size = new System.Drawing.Size(60, 20);
            this.chkMp.Text = "Usa";
            // 
            // txtMpCartella
            // 
            this.txtMpCartella.Location = new System.Drawing.Point(75, 19);
            this.txtMpCartella.Size = new System.Drawing.Size(332, 20);
            // 
            // grpObterex
            // 
            this.grpObterex.Controls.Add(this.send_to_obterex);
            this.grpObterex.Controls.Add(this.chkCercaRete);
            this.grpObterex.Controls.Add(this.cmbServer);
            this.grpObterex.Controls.Add(this.lblPorta);
            this.grpObterex.Controls.Add(this.txtPorta);
            this.grpObterex.Controls.Add(this.chkRiprova);
            this.grpObterex.Controls.Add(this.chkIgnoraErrori);
            this.grpObterex.Location = new System.Drawing.Point(10, 380);
            this.grpObterex.Size = new System.Drawing.Size(420, 100);
            this.grpObterex.Text = "Server Obterex";
            // 
            // send_to_obterex
            // 
            this.send_to_obterex.Location = new System.Drawing.Point(10, 20);
            this.send_to_obterex.Size = new System.Drawing.Size(150, 20);
            this.send_to_obterex.Text = "Invia a Obterex";
            // 
            // chkCercaRete
            // 
            this.chkCercaRete.Location = new System.Drawing.Point(165, 20);
            this.chkCercaRete.Size = new System.Drawing.Size(150, 20);
            this.chkCercaRete.Text = "Cerca PC in rete";
            this.chkCercaRete.CheckedChanged += new System.EventHandler(this.chkCercaRete_CheckedChanged);
            // 
            // cmbServer
            // 
            this.cmbServer.Location = new System.Drawing.Point(10, 47);
            this.cmbServer.Size = new System.Drawing.Size(250, 21);
            // 
            // lblPorta
            // 
            this.lblPorta.Location = new System.Drawing.Point(270, 50);
            this.lblPorta.Size = new System.Drawing.Size(40, 16);
            this.lblPorta.Text = "Porta";
            // 
            // txtPorta
            // 
            this.txtPorta.Location = new System.Drawing.Point(315, 47);
            this.txtPorta.Size = new System.Drawing.Size(60, 20);
            // 
            // chkRiprova
            // 
            this.chkRiprova.Location = new System.Drawing.Point(10, 74);
            this.chkRiprova.Size = new System.Drawing.Size(150, 20);
            this.chkRiprova.Text = "Riprova l'invio";
            // 
            // chkIgnoraErrori
            // 
            this.chkIgnoraErrori.Location = new System.Drawing.Point(165, 74);
            this.chkIgnoraErrori.Size = new System.Drawing.Size(150, 20);
            this.chkIgnoraErrori.Text = "Ignora gli errori";
            // 
            // connect_btn
            // 
            this.connect_btn.Location = new System.Drawing.Point(10, 490);
            this.connect_btn.Size = new System.Drawing.Size(200, 35);
            this.connect_btn.Text = "Connetti";
            this.connect_btn.Click += new System.EventHandler(this.connect_btn_Click);
            // 
            // btnEsportaCsv
            // 
            this.btnEsportaCsv.Image = global::RadioSender.Properties.Resources.icon_csv;
            this.btnEsportaCsv.Location = new System.Drawing.Point(220, 490);
            this.btnEsportaCsv.Size = new System.Drawing.Size(140, 35);
            this.btnEsportaCsv.Text = "Esporta CSV";
            this.btnEsportaCsv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.btnEsportaCsv.Click += new System.EventHandler(this.btnEsportaCsv_Click);
            // 
            // txtLog
            // 
            this.txtLog.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtLog.Location = new System.Drawing.Point(445, 10);
            this.txtLog.Multiline = true;
            this.txtLog.ReadOnly = true;
            this.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.txtLog.Size = new System.Drawing.Size(445, 515);
            // 
            // MainForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(900, 535);
            this.Controls.Add(this.pnlSorgenti);
            this.Controls.Add(this.grpObterex);
            this.Controls.Add(this.connect_btn);
            this.Controls.Add(this.btnEsportaCsv);
            this.Controls.Add(this.txtLog);
            this.Text = "RadioSender";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.MainForm_FormClosing);
            this.pnlSorgenti.ResumeLayout(false);
            this.grpCom.ResumeLayout(false);
            this.grpRoc.ResumeLayout(false);
            this.grpRoc.PerformLayout();
            this.grpTos.ResumeLayout(false);
            this.grpTos.PerformLayout();
            this.grpSirap.ResumeLayout(false);
            this.grpSirap.PerformLayout();
            this.grpMp.ResumeLayout(false);
            this.grpMp.PerformLayout();
            this.grpObterex.ResumeLayout(false);
            this.grpObterex.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Panel pnlSorgenti;
        private System.Windows.Forms.GroupBox grpCom;
        private System.Windows.Forms.ComboBox cmbCom1;
        private System.Windows.Forms.ComboBox cmbCom2;
        private System.Windows.Forms.ComboBox cmbCom3;
        private System.Windows.Forms.Button btnAggiornaCom;
        private System.Windows.Forms.GroupBox grpRoc;
        private System.Windows.Forms.CheckBox chkRoc;
        private System.Windows.Forms.Label lblRocEvento;
        private System.Windows.Forms.TextBox txtRocEvento;
        private System.Windows.Forms.CheckBox chkRocData;
        private System.Windows.Forms.Button btnTestRoc;
        private System.Windows.Forms.Label lblRocUrl;
        private System.Windows.Forms.TextBox txtRocUrl;
        private System.Windows.Forms.GroupBox grpTos;
        private System.Windows.Forms.CheckBox chkTos;
        private System.Windows.Forms.Label lblTosEvento;
        private System.Windows.Forms.TextBox txtTosEvento;
        private System.Windows.Forms.Button btnTestTos;
        private System.Windows.Forms.Label lblTosApiKey;
        private System.Windows.Forms.TextBox txtTosApiKey;
        internal System.Windows.Forms.CheckBox TOS_check_date;
        internal System.Windows.Forms.CheckBox TOS_receive_old_data;
        private System.Windows.Forms.GroupBox grpSirap;
        private System.Windows.Forms.CheckBox chkSirap;
        private System.Windows.Forms.Label lblSirapPorta;
        internal System.Windows.Forms.TextBox SIRAP_server_port;
        private System.Windows.Forms.ComboBox cmbSirapVersione;
        private System.Windows.Forms.Button btnTestSirap;
        private System.Windows.Forms.GroupBox grpMp;
        private System.Windows.Forms.CheckBox chkMp;
        private System.Windows.Forms.TextBox txtMpCartella;
        private System.Windows.Forms.GroupBox grpObterex;
        internal System.Windows.Forms.CheckBox send_to_obterex;
        private System.Windows.Forms.CheckBox chkCercaRete;
        private System.Windows.Forms.ComboBox cmbServer;
        private System.Windows.Forms.Label lblPorta;
        private System.Windows.Forms.TextBox txtPorta;
        private System.Windows.Forms.CheckBox chkRiprova;
        private System.Windows.Forms.CheckBox chkIgnoraErrori;
        internal System.Windows.Forms.Button connect_btn;
        private System.Windows.Forms.Button btnEsportaCsv;
        private System.Windows.Forms.TextBox txtLog;
    }
}
