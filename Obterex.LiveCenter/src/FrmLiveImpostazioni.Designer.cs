namespace Obterex.LiveCenter
{
    partial class FrmLiveImpostazioni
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

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmLiveImpostazioni));
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.chkUsb5 = new System.Windows.Forms.CheckBox();
            this.chkUsb4 = new System.Windows.Forms.CheckBox();
            this.chkUsb3 = new System.Windows.Forms.CheckBox();
            this.chkUsb2 = new System.Windows.Forms.CheckBox();
            this.chkUsb1 = new System.Windows.Forms.CheckBox();
            this.cmbSerialPort5 = new System.Windows.Forms.ComboBox();
            this.cmbSerialPort4 = new System.Windows.Forms.ComboBox();
            this.cmbSerialPort3 = new System.Windows.Forms.ComboBox();
            this.cmbSerialPort2 = new System.Windows.Forms.ComboBox();
            this.cmbSerialPort1 = new System.Windows.Forms.ComboBox();
            this.groupSportidentLive = new System.Windows.Forms.GroupBox();
            this.chkRecuperaDatiVecchi = new System.Windows.Forms.CheckBox();
            this.udFiltroControllo = new System.Windows.Forms.NumericUpDown();
            this.label3 = new System.Windows.Forms.Label();
            this.txtEventId = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.txtAPIkey = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.chkSportidentLive = new System.Windows.Forms.CheckBox();
            this.groupSirap = new System.Windows.Forms.GroupBox();
            this.txtSirapPort = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.chkSirap = new System.Windows.Forms.CheckBox();
            this.groupObterex = new System.Windows.Forms.GroupBox();
            this.chkSendObterex = new System.Windows.Forms.CheckBox();
            this.txtObterexPort = new System.Windows.Forms.TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.txtObterexAddress = new System.Windows.Forms.TextBox();
            this.label5 = new System.Windows.Forms.Label();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.chkBeep = new System.Windows.Forms.CheckBox();
            this.cmdOk = new System.Windows.Forms.Button();
            this.cmdAnnulla = new System.Windows.Forms.Button();
            this.chkROC = new System.Windows.Forms.CheckBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.chkROCOldData = new System.Windows.Forms.CheckBox();
            this.txtROCEventId = new System.Windows.Forms.TextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.chkSendSirap = new System.Windows.Forms.CheckBox();
            this.txtSendSirapPort = new System.Windows.Forms.TextBox();
            this.label8 = new System.Windows.Forms.Label();
            this.txtSendSirapAddress = new System.Windows.Forms.TextBox();
            this.label9 = new System.Windows.Forms.Label();
            this.groupBox5 = new System.Windows.Forms.GroupBox();
            this.chkLearnjoyLocalTime = new System.Windows.Forms.CheckBox();
            this.udLearnjoyFiltroControllo = new System.Windows.Forms.NumericUpDown();
            this.label13 = new System.Windows.Forms.Label();
            this.txtLearnjoyFiltroDispositivi = new System.Windows.Forms.TextBox();
            this.label12 = new System.Windows.Forms.Label();
            this.chkLearnjoyServer = new System.Windows.Forms.CheckBox();
            this.txtLearnjoyIndirizzo = new System.Windows.Forms.TextBox();
            this.label11 = new System.Windows.Forms.Label();
            this.groupBox1.SuspendLayout();
            this.groupSportidentLive.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.udFiltroControllo)).BeginInit();
            this.groupSirap.SuspendLayout();
            this.groupObterex.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.groupBox5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.udLearnjoyFiltroControllo)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.chkUsb5);
            this.groupBox1.Controls.Add(this.chkUsb4);
            this.groupBox1.Controls.Add(this.chkUsb3);
            this.groupBox1.Controls.Add(this.chkUsb2);
            this.groupBox1.Controls.Add(this.chkUsb1);
            this.groupBox1.Controls.Add(this.cmbSerialPort5);
            this.groupBox1.Controls.Add(this.cmbSerialPort4);
            this.groupBox1.Controls.Add(this.cmbSerialPort3);
            this.groupBox1.Controls.Add(this.cmbSerialPort2);
            this.groupBox1.Controls.Add(this.cmbSerialPort1);
            this.groupBox1.Location = new System.Drawing.Point(22, 12);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(379, 162);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Sportident USB";
            // 
            // chkUsb5
            // 
            this.chkUsb5.AutoSize = true;
            this.chkUsb5.Location = new System.Drawing.Point(8, 129);
            this.chkUsb5.Name = "chkUsb5";
            this.chkUsb5.Size = new System.Drawing.Size(32, 17);
            this.chkUsb5.TabIndex = 107;
            this.chkUsb5.Text = "5";
            this.chkUsb5.UseVisualStyleBackColor = true;
            // 
            // chkUsb4
            // 
            this.chkUsb4.AutoSize = true;
            this.chkUsb4.Location = new System.Drawing.Point(8, 102);
            this.chkUsb4.Name = "chkUsb4";
            this.chkUsb4.Size = new System.Drawing.Size(32, 17);
            this.chkUsb4.TabIndex = 106;
            this.chkUsb4.Text = "4";
            this.chkUsb4.UseVisualStyleBackColor = true;
            // 
            // chkUsb3
            // 
            this.chkUsb3.AutoSize = true;
            this.chkUsb3.Location = new System.Drawing.Point(8, 75);
            this.chkUsb3.Name = "chkUsb3";
            this.chkUsb3.Size = new System.Drawing.Size(32, 17);
            this.chkUsb3.TabIndex = 105;
            this.chkUsb3.Text = "3";
            this.chkUsb3.UseVisualStyleBackColor = true;
            // 
            // chkUsb2
            // 
            this.chkUsb2.AutoSize = true;
            this.chkUsb2.Location = new System.Drawing.Point(8, 48);
            this.chkUsb2.Name = "chkUsb2";
            this.chkUsb2.Size = new System.Drawing.Size(32, 17);
            this.chkUsb2.TabIndex = 104;
            this.chkUsb2.Text = "2";
            this.chkUsb2.UseVisualStyleBackColor = true;
            // 
            // chkUsb1
            // 
            this.chkUsb1.AutoSize = true;
            this.chkUsb1.Location = new System.Drawing.Point(8, 21);
            this.chkUsb1.Name = "chkUsb1";
            this.chkUsb1.Size = new System.Drawing.Size(32, 17);
            this.chkUsb1.TabIndex = 103;
            this.chkUsb1.Text = "1";
            this.chkUsb1.UseVisualStyleBackColor = true;
            // 
            // cmbSerialPort5
            // 
            this.cmbSerialPort5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbSerialPort5.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.cmbSerialPort5.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.cmbSerialPort5.FormattingEnabled = true;
            this.cmbSerialPort5.Location = new System.Drawing.Point(50, 127);
            this.cmbSerialPort5.Name = "cmbSerialPort5";
            this.cmbSerialPort5.Size = new System.Drawing.Size(316, 21);
            this.cmbSerialPort5.TabIndex = 102;
            // 
            // cmbSerialPort4
            // 
            this.cmbSerialPort4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbSerialPort4.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.cmbSerialPort4.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.cmbSerialPort4.FormattingEnabled = true;
            this.cmbSerialPort4.Location = new System.Drawing.Point(50, 100);
            this.cmbSerialPort4.Name = "cmbSerialPort4";
            this.cmbSerialPort4.Size = new System.Drawing.Size(316, 21);
            this.cmbSerialPort4.TabIndex = 101;
            // 
            // cmbSerialPort3
            // 
            this.cmbSerialPort3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbSerialPort3.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.cmbSerialPort3.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.cmbSerialPort3.FormattingEnabled = true;
            this.cmbSerialPort3.Location = new System.Drawing.Point(50, 73);
            this.cmbSerialPort3.Name = "cmbSerialPort3";
            this.cmbSerialPort3.Size = new System.Drawing.Size(316, 21);
            this.cmbSerialPort3.TabIndex = 100;
            // 
            // cmbSerialPort2
            // 
            this.cmbSerialPort2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbSerialPort2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.cmbSerialPort2.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.cmbSerialPort2.FormattingEnabled = true;
            this.cmbSerialPort2.Location = new System.Drawing.Point(50, 46);
            this.cmbSerialPort2.Name = "cmbSerialPort2";
            this.cmbSerialPort2.Size = new System.Drawing.Size(316, 21);
            this.cmbSerialPort2.TabIndex = 99;
            // 
            // cmbSerialPort1
            // 
            this.cmbSerialPort1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbSerialPort1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.cmbSerialPort1.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.cmbSerialPort1.FormattingEnabled = true;
            this.cmbSerialPort1.Location = new System.Drawing.Point(50, 19);
            this.cmbSerialPort1.Name = "cmbSerialPort1";
            this.cmbSerialPort1.Size = new System.Drawing.Size(316, 21);
            this.cmbSerialPort1.TabIndex = 98;
            // 
            // groupSportidentLive
            // 
            this.groupSportidentLive.Controls.Add(this.chkRecuperaDatiVecchi);
            this.groupSportidentLive.Controls.Add(this.udFiltroControllo);
            this.groupSportidentLive.Controls.Add(this.label3);
            this.groupSportidentLive.Controls.Add(this.txtEventId);
            this.groupSportidentLive.Controls.Add(this.label2);
            this.groupSportidentLive.Controls.Add(this.txtAPIkey);
            this.groupSportidentLive.Controls.Add(this.label1);
            this.groupSportidentLive.Controls.Add(this.chkSportidentLive);
            this.groupSportidentLive.Location = new System.Drawing.Point(22, 181);
            this.groupSportidentLive.Name = "groupSportidentLive";
            this.groupSportidentLive.Size = new System.Drawing.Size(379, 120);
            this.groupSportidentLive.TabIndex = 1;
            this.groupSportidentLive.TabStop = false;
            // 
            // chkRecuperaDatiVecchi
            // 
            this.chkRecuperaDatiVecchi.AutoSize = true;
            this.chkRecuperaDatiVecchi.Location = new System.Drawing.Point(8, 86);
            this.chkRecuperaDatiVecchi.Name = "chkRecuperaDatiVecchi";
            this.chkRecuperaDatiVecchi.Size = new System.Drawing.Size(131, 17);
            this.chkRecuperaDatiVecchi.TabIndex = 7;
            this.chkRecuperaDatiVecchi.Text = "Recupera dati vecchi ";
            this.chkRecuperaDatiVecchi.UseVisualStyleBackColor = true;
            // 
            // udFiltroControllo
            // 
            this.udFiltroControllo.Location = new System.Drawing.Point(248, 52);
            this.udFiltroControllo.Maximum = new decimal(new int[] {
            1024,
            0,
            0,
            0});
            this.udFiltroControllo.Name = "udFiltroControllo";
            this.udFiltroControllo.Size = new System.Drawing.Size(51, 20);
            this.udFiltroControllo.TabIndex = 6;
            this.udFiltroControllo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(155, 54);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(73, 13);
            this.label3.TabIndex = 5;
            this.label3.Text = "Filtro Controllo";
            // 
            // txtEventId
            // 
            this.txtEventId.Location = new System.Drawing.Point(67, 51);
            this.txtEventId.Name = "txtEventId";
            this.txtEventId.Size = new System.Drawing.Size(63, 20);
            this.txtEventId.TabIndex = 4;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(7, 54);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(49, 13);
            this.label2.TabIndex = 3;
            this.label2.Text = "Event ID";
            // 
            // txtAPIkey
            // 
            this.txtAPIkey.Location = new System.Drawing.Point(67, 21);
            this.txtAPIkey.Name = "txtAPIkey";
            this.txtAPIkey.Size = new System.Drawing.Size(299, 20);
            this.txtAPIkey.TabIndex = 2;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(7, 24);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(44, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "API key";
            // 
            // chkSportidentLive
            // 
            this.chkSportidentLive.AutoSize = true;
            this.chkSportidentLive.Location = new System.Drawing.Point(8, 0);
            this.chkSportidentLive.Name = "chkSportidentLive";
            this.chkSportidentLive.Size = new System.Drawing.Size(97, 17);
            this.chkSportidentLive.TabIndex = 0;
            this.chkSportidentLive.Text = "Sportident Live";
            this.chkSportidentLive.UseVisualStyleBackColor = true;
            // 
            // groupSirap
            // 
            this.groupSirap.Controls.Add(this.txtSirapPort);
            this.groupSirap.Controls.Add(this.label4);
            this.groupSirap.Controls.Add(this.chkSirap);
            this.groupSirap.Location = new System.Drawing.Point(22, 312);
            this.groupSirap.Name = "groupSirap";
            this.groupSirap.Size = new System.Drawing.Size(381, 64);
            this.groupSirap.TabIndex = 2;
            this.groupSirap.TabStop = false;
            // 
            // txtSirapPort
            // 
            this.txtSirapPort.Location = new System.Drawing.Point(67, 22);
            this.txtSirapPort.Name = "txtSirapPort";
            this.txtSirapPort.Size = new System.Drawing.Size(63, 20);
            this.txtSirapPort.TabIndex = 6;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(7, 25);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(32, 13);
            this.label4.TabIndex = 5;
            this.label4.Text = "Porta";
            // 
            // chkSirap
            // 
            this.chkSirap.AutoSize = true;
            this.chkSirap.Location = new System.Drawing.Point(6, -1);
            this.chkSirap.Name = "chkSirap";
            this.chkSirap.Size = new System.Drawing.Size(105, 17);
            this.chkSirap.TabIndex = 3;
            this.chkSirap.Text = "Sirap Server (v2)";
            this.chkSirap.UseVisualStyleBackColor = true;
            // 
            // groupObterex
            // 
            this.groupObterex.Controls.Add(this.chkSendObterex);
            this.groupObterex.Controls.Add(this.txtObterexPort);
            this.groupObterex.Controls.Add(this.label6);
            this.groupObterex.Controls.Add(this.txtObterexAddress);
            this.groupObterex.Controls.Add(this.label5);
            this.groupObterex.Location = new System.Drawing.Point(425, 313);
            this.groupObterex.Name = "groupObterex";
            this.groupObterex.Size = new System.Drawing.Size(381, 63);
            this.groupObterex.TabIndex = 13;
            this.groupObterex.TabStop = false;
            // 
            // chkSendObterex
            // 
            this.chkSendObterex.AutoSize = true;
            this.chkSendObterex.Location = new System.Drawing.Point(8, -1);
            this.chkSendObterex.Name = "chkSendObterex";
            this.chkSendObterex.Size = new System.Drawing.Size(111, 17);
            this.chkSendObterex.TabIndex = 5;
            this.chkSendObterex.Text = "Invia dati a Obterex";
            this.chkSendObterex.UseVisualStyleBackColor = true;
            // 
            // txtObterexPort
            // 
            this.txtObterexPort.Location = new System.Drawing.Point(303, 26);
            this.txtObterexPort.Name = "txtObterexPort";
            this.txtObterexPort.Size = new System.Drawing.Size(63, 20);
            this.txtObterexPort.TabIndex = 8;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(245, 26);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(32, 13);
            this.label6.TabIndex = 7;
            this.label6.Text = "Porta";
            // 
            // txtObterexAddress
            // 
            this.txtObterexAddress.Location = new System.Drawing.Point(84, 26);
            this.txtObterexAddress.Name = "txtObterexAddress";
            this.txtObterexAddress.Size = new System.Drawing.Size(120, 20);
            this.txtObterexAddress.TabIndex = 6;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(7, 29);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(45, 13);
            this.label5.TabIndex = 5;
            this.label5.Text = "Indirizzo";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.chkBeep);
            this.groupBox3.Location = new System.Drawing.Point(425, 382);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(381, 63);
            this.groupBox3.TabIndex = 14;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Impostazioni";
            // 
            // chkBeep
            // 
            this.chkBeep.AutoSize = true;
            this.chkBeep.Location = new System.Drawing.Point(10, 28);
            this.chkBeep.Name = "chkBeep";
            this.chkBeep.Size = new System.Drawing.Size(135, 17);
            this.chkBeep.TabIndex = 0;
            this.chkBeep.Text = "Beep alla ricezione dati";
            this.chkBeep.UseVisualStyleBackColor = true;
            // 
            // cmdOk
            // 
            this.cmdOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.cmdOk.Location = new System.Drawing.Point(611, 454);
            this.cmdOk.Name = "cmdOk";
            this.cmdOk.Size = new System.Drawing.Size(93, 32);
            this.cmdOk.TabIndex = 20;
            this.cmdOk.Text = "Ok";
            this.cmdOk.UseVisualStyleBackColor = true;
            this.cmdOk.Click += new System.EventHandler(this.cmdOk_Click);
            // 
            // cmdAnnulla
            // 
            this.cmdAnnulla.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdAnnulla.Location = new System.Drawing.Point(710, 454);
            this.cmdAnnulla.Name = "cmdAnnulla";
            this.cmdAnnulla.Size = new System.Drawing.Size(95, 32);
            this.cmdAnnulla.TabIndex = 22;
            this.cmdAnnulla.Text = "Annulla";
            this.cmdAnnulla.UseVisualStyleBackColor = true;
            // 
            // chkROC
            // 
            this.chkROC.AutoSize = true;
            this.chkROC.Location = new System.Drawing.Point(6, 0);
            this.chkROC.Name = "chkROC";
            this.chkROC.Size = new System.Drawing.Size(49, 17);
            this.chkROC.TabIndex = 4;
            this.chkROC.Text = "ROC";
            this.chkROC.UseVisualStyleBackColor = true;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.chkROC);
            this.groupBox2.Controls.Add(this.chkROCOldData);
            this.groupBox2.Controls.Add(this.txtROCEventId);
            this.groupBox2.Controls.Add(this.label7);
            this.groupBox2.Location = new System.Drawing.Point(20, 382);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(381, 63);
            this.groupBox2.TabIndex = 4;
            this.groupBox2.TabStop = false;
            // 
            // chkROCOldData
            // 
            this.chkROCOldData.AutoSize = true;
            this.chkROCOldData.Location = new System.Drawing.Point(188, 28);
            this.chkROCOldData.Name = "chkROCOldData";
            this.chkROCOldData.Size = new System.Drawing.Size(128, 17);
            this.chkROCOldData.TabIndex = 8;
            this.chkROCOldData.Text = "Recupera dati vecchi";
            this.chkROCOldData.UseVisualStyleBackColor = true;
            // 
            // txtROCEventId
            // 
            this.txtROCEventId.Location = new System.Drawing.Point(69, 26);
            this.txtROCEventId.Name = "txtROCEventId";
            this.txtROCEventId.Size = new System.Drawing.Size(63, 20);
            this.txtROCEventId.TabIndex = 6;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(13, 29);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(44, 13);
            this.label7.TabIndex = 5;
            this.label7.Text = "EventId";
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.chkSendSirap);
            this.groupBox4.Controls.Add(this.txtSendSirapPort);
            this.groupBox4.Controls.Add(this.label8);
            this.groupBox4.Controls.Add(this.txtSendSirapAddress);
            this.groupBox4.Controls.Add(this.label9);
            this.groupBox4.Location = new System.Drawing.Point(425, 232);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(381, 63);
            this.groupBox4.TabIndex = 12;
            this.groupBox4.TabStop = false;
            // 
            // chkSendSirap
            // 
            this.chkSendSirap.AutoSize = true;
            this.chkSendSirap.Location = new System.Drawing.Point(8, -1);
            this.chkSendSirap.Name = "chkSendSirap";
            this.chkSendSirap.Size = new System.Drawing.Size(96, 17);
            this.chkSendSirap.TabIndex = 5;
            this.chkSendSirap.Text = "Invia dati Sirap";
            this.chkSendSirap.UseVisualStyleBackColor = true;
            // 
            // txtSendSirapPort
            // 
            this.txtSendSirapPort.Location = new System.Drawing.Point(303, 26);
            this.txtSendSirapPort.Name = "txtSendSirapPort";
            this.txtSendSirapPort.Size = new System.Drawing.Size(63, 20);
            this.txtSendSirapPort.TabIndex = 8;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(245, 26);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(32, 13);
            this.label8.TabIndex = 7;
            this.label8.Text = "Porta";
            // 
            // txtSendSirapAddress
            // 
            this.txtSendSirapAddress.Location = new System.Drawing.Point(84, 26);
            this.txtSendSirapAddress.Name = "txtSendSirapAddress";
            this.txtSendSirapAddress.Size = new System.Drawing.Size(120, 20);
            this.txtSendSirapAddress.TabIndex = 6;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(7, 29);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(45, 13);
            this.label9.TabIndex = 5;
            this.label9.Text = "Indirizzo";
            // 
            // groupBox5
            // 
            this.groupBox5.Controls.Add(this.chkLearnjoyLocalTime);
            this.groupBox5.Controls.Add(this.udLearnjoyFiltroControllo);
            this.groupBox5.Controls.Add(this.label13);
            this.groupBox5.Controls.Add(this.txtLearnjoyFiltroDispositivi);
            this.groupBox5.Controls.Add(this.label12);
            this.groupBox5.Controls.Add(this.chkLearnjoyServer);
            this.groupBox5.Controls.Add(this.txtLearnjoyIndirizzo);
            this.groupBox5.Controls.Add(this.label11);
            this.groupBox5.Location = new System.Drawing.Point(424, 16);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(381, 158);
            this.groupBox5.TabIndex = 11;
            this.groupBox5.TabStop = false;
            // 
            // chkLearnjoyLocalTime
            // 
            this.chkLearnjoyLocalTime.AutoSize = true;
            this.chkLearnjoyLocalTime.Location = new System.Drawing.Point(243, 129);
            this.chkLearnjoyLocalTime.Name = "chkLearnjoyLocalTime";
            this.chkLearnjoyLocalTime.Size = new System.Drawing.Size(125, 17);
            this.chkLearnjoyLocalTime.TabIndex = 13;
            this.chkLearnjoyLocalTime.Text = "Converti in ora locale";
            this.chkLearnjoyLocalTime.UseVisualStyleBackColor = true;
            // 
            // udLearnjoyFiltroControllo
            // 
            this.udLearnjoyFiltroControllo.Location = new System.Drawing.Point(105, 127);
            this.udLearnjoyFiltroControllo.Maximum = new decimal(new int[] {
            1024,
            0,
            0,
            0});
            this.udLearnjoyFiltroControllo.Name = "udLearnjoyFiltroControllo";
            this.udLearnjoyFiltroControllo.Size = new System.Drawing.Size(51, 20);
            this.udLearnjoyFiltroControllo.TabIndex = 12;
            this.udLearnjoyFiltroControllo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.Location = new System.Drawing.Point(12, 129);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(73, 13);
            this.label13.TabIndex = 11;
            this.label13.Text = "Filtro Controllo";
            // 
            // txtLearnjoyFiltroDispositivi
            // 
            this.txtLearnjoyFiltroDispositivi.Location = new System.Drawing.Point(12, 75);
            this.txtLearnjoyFiltroDispositivi.Multiline = true;
            this.txtLearnjoyFiltroDispositivi.Name = "txtLearnjoyFiltroDispositivi";
            this.txtLearnjoyFiltroDispositivi.Size = new System.Drawing.Size(354, 42);
            this.txtLearnjoyFiltroDispositivi.TabIndex = 10;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(8, 59);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(216, 13);
            this.label12.TabIndex = 9;
            this.label12.Text = "Filtro dispositivi (separare con il carattere \' ; \')";
            // 
            // chkLearnjoyServer
            // 
            this.chkLearnjoyServer.AutoSize = true;
            this.chkLearnjoyServer.Location = new System.Drawing.Point(8, -1);
            this.chkLearnjoyServer.Name = "chkLearnjoyServer";
            this.chkLearnjoyServer.Size = new System.Drawing.Size(124, 17);
            this.chkLearnjoyServer.TabIndex = 5;
            this.chkLearnjoyServer.Text = "Learnjoy SSE Server";
            this.chkLearnjoyServer.UseVisualStyleBackColor = true;
            // 
            // txtLearnjoyIndirizzo
            // 
            this.txtLearnjoyIndirizzo.Location = new System.Drawing.Point(84, 26);
            this.txtLearnjoyIndirizzo.Name = "txtLearnjoyIndirizzo";
            this.txtLearnjoyIndirizzo.Size = new System.Drawing.Size(282, 20);
            this.txtLearnjoyIndirizzo.TabIndex = 6;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(7, 29);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(45, 13);
            this.label11.TabIndex = 5;
            this.label11.Text = "Indirizzo";
            // 
            // FrmLiveImpostazioni
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(817, 494);
            this.Controls.Add(this.groupBox5);
            this.Controls.Add(this.groupBox4);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.cmdAnnulla);
            this.Controls.Add(this.cmdOk);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupObterex);
            this.Controls.Add(this.groupSirap);
            this.Controls.Add(this.groupSportidentLive);
            this.Controls.Add(this.groupBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FrmLiveImpostazioni";
            this.Text = "Impostazioni";
            this.Load += new System.EventHandler(this.FrmLiveImpostazioni_Load);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupSportidentLive.ResumeLayout(false);
            this.groupSportidentLive.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.udFiltroControllo)).EndInit();
            this.groupSirap.ResumeLayout(false);
            this.groupSirap.PerformLayout();
            this.groupObterex.ResumeLayout(false);
            this.groupObterex.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox4.ResumeLayout(false);
            this.groupBox4.PerformLayout();
            this.groupBox5.ResumeLayout(false);
            this.groupBox5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.udLearnjoyFiltroControllo)).EndInit();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.CheckBox chkUsb5;
        private System.Windows.Forms.CheckBox chkUsb4;
        private System.Windows.Forms.CheckBox chkUsb3;
        private System.Windows.Forms.CheckBox chkUsb2;
        private System.Windows.Forms.CheckBox chkUsb1;
        internal System.Windows.Forms.ComboBox cmbSerialPort5;
        internal System.Windows.Forms.ComboBox cmbSerialPort4;
        internal System.Windows.Forms.ComboBox cmbSerialPort3;
        internal System.Windows.Forms.ComboBox cmbSerialPort2;
        internal System.Windows.Forms.ComboBox cmbSerialPort1;
        private System.Windows.Forms.GroupBox groupSportidentLive;
        private System.Windows.Forms.TextBox txtEventId;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox txtAPIkey;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox chkSportidentLive;
        private System.Windows.Forms.CheckBox chkRecuperaDatiVecchi;
        private System.Windows.Forms.NumericUpDown udFiltroControllo;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.GroupBox groupSirap;
        private System.Windows.Forms.CheckBox chkSirap;
        private System.Windows.Forms.TextBox txtSirapPort;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.GroupBox groupObterex;
        private System.Windows.Forms.CheckBox chkSendObterex;
        private System.Windows.Forms.TextBox txtObterexAddress;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.CheckBox chkBeep;
        private System.Windows.Forms.Button cmdOk;
        private System.Windows.Forms.Button cmdAnnulla;
        private System.Windows.Forms.TextBox txtObterexPort;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.CheckBox chkROC;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.CheckBox chkROCOldData;
        private System.Windows.Forms.TextBox txtROCEventId;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.GroupBox groupBox4;
        private System.Windows.Forms.CheckBox chkSendSirap;
        private System.Windows.Forms.TextBox txtSendSirapPort;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.TextBox txtSendSirapAddress;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.GroupBox groupBox5;
        private System.Windows.Forms.TextBox txtLearnjoyFiltroDispositivi;
        private System.Windows.Forms.Label label12;
        private System.Windows.Forms.CheckBox chkLearnjoyServer;
        private System.Windows.Forms.TextBox txtLearnjoyIndirizzo;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.NumericUpDown udLearnjoyFiltroControllo;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.CheckBox chkLearnjoyLocalTime;
    }
}
