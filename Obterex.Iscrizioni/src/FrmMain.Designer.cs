namespace Obterex.Iscrizioni
{
    partial class FrmMain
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
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmMain));
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.GridAtleti = new SourceGrid.DataGrid();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.label1 = new System.Windows.Forms.Label();
            this.cmdSalva = new System.Windows.Forms.Button();
            this.cmdApri = new System.Windows.Forms.Button();
            this.cmdCancella = new System.Windows.Forms.Button();
            this.cmdAggiungi = new System.Windows.Forms.Button();
            this.cmdConfig = new System.Windows.Forms.Button();
            this.GridAtletiAll = new SourceGrid.DataGrid();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.cmdInfo = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.cmdExit = new System.Windows.Forms.Button();
            this.cmdBackup = new System.Windows.Forms.Button();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.cmdCard = new System.Windows.Forms.Button();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(0, 0);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.GridAtleti);
            this.splitContainer1.Panel1.Controls.Add(this.groupBox2);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.GridAtletiAll);
            this.splitContainer1.Panel2.Controls.Add(this.groupBox1);
            this.splitContainer1.Size = new System.Drawing.Size(784, 362);
            this.splitContainer1.SplitterDistance = 399;
            this.splitContainer1.TabIndex = 0;
            // 
            // GridAtleti
            // 
            this.GridAtleti.DeleteQuestionMessage = "Are you sure to delete all the selected rows?";
            this.GridAtleti.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GridAtleti.EnableSort = false;
            this.GridAtleti.FixedRows = 1;
            this.GridAtleti.Location = new System.Drawing.Point(0, 77);
            this.GridAtleti.MinimumSize = new System.Drawing.Size(274, 274);
            this.GridAtleti.Name = "GridAtleti";
            this.GridAtleti.SelectionMode = SourceGrid.GridSelectionMode.Row;
            this.GridAtleti.Size = new System.Drawing.Size(399, 285);
            this.GridAtleti.TabIndex = 2;
            this.GridAtleti.TabStop = true;
            this.GridAtleti.ToolTipText = "";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.cmdCard);
            this.groupBox2.Controls.Add(this.label1);
            this.groupBox2.Controls.Add(this.cmdSalva);
            this.groupBox2.Controls.Add(this.cmdApri);
            this.groupBox2.Controls.Add(this.cmdCancella);
            this.groupBox2.Controls.Add(this.cmdAggiungi);
            this.groupBox2.Controls.Add(this.cmdConfig);
            this.groupBox2.Dock = System.Windows.Forms.DockStyle.Top;
            this.groupBox2.Location = new System.Drawing.Point(0, 0);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(399, 77);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.Location = new System.Drawing.Point(6, 58);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(209, 16);
            this.label1.TabIndex = 5;
            this.label1.Text = "Atleti in attesa di salvataggio";
            // 
            // cmdSalva
            // 
            this.cmdSalva.Image = ((System.Drawing.Image)(resources.GetObject("cmdSalva.Image")));
            this.cmdSalva.Location = new System.Drawing.Point(190, 9);
            this.cmdSalva.Name = "cmdSalva";
            this.cmdSalva.Size = new System.Drawing.Size(40, 40);
            this.cmdSalva.TabIndex = 4;
            this.toolTip1.SetToolTip(this.cmdSalva, "Salva");
            this.cmdSalva.UseVisualStyleBackColor = true;
            this.cmdSalva.Click += new System.EventHandler(this.cmdSalva_Click);
            // 
            // cmdApri
            // 
            this.cmdApri.Image = ((System.Drawing.Image)(resources.GetObject("cmdApri.Image")));
            this.cmdApri.Location = new System.Drawing.Point(144, 9);
            this.cmdApri.Name = "cmdApri";
            this.cmdApri.Size = new System.Drawing.Size(40, 40);
            this.cmdApri.TabIndex = 3;
            this.toolTip1.SetToolTip(this.cmdApri, "Modifica");
            this.cmdApri.UseVisualStyleBackColor = true;
            this.cmdApri.Click += new System.EventHandler(this.cmdApri_Click);
            // 
            // cmdCancella
            // 
            this.cmdCancella.Image = ((System.Drawing.Image)(resources.GetObject("cmdCancella.Image")));
            this.cmdCancella.Location = new System.Drawing.Point(98, 9);
            this.cmdCancella.Name = "cmdCancella";
            this.cmdCancella.Size = new System.Drawing.Size(40, 40);
            this.cmdCancella.TabIndex = 2;
            this.toolTip1.SetToolTip(this.cmdCancella, "Cancella");
            this.cmdCancella.UseVisualStyleBackColor = true;
            this.cmdCancella.Click += new System.EventHandler(this.cmdCancella_Click);
            // 
            // cmdAggiungi
            // 
            this.cmdAggiungi.Image = ((System.Drawing.Image)(resources.GetObject("cmdAggiungi.Image")));
            this.cmdAggiungi.Location = new System.Drawing.Point(52, 9);
            this.cmdAggiungi.Name = "cmdAggiungi";
            this.cmdAggiungi.Size = new System.Drawing.Size(40, 40);
            this.cmdAggiungi.TabIndex = 1;
            this.toolTip1.SetToolTip(this.cmdAggiungi, "Aggiungi");
            this.cmdAggiungi.UseVisualStyleBackColor = true;
            this.cmdAggiungi.Click += new System.EventHandler(this.cmdAggiungi_Click);
            // 
            // cmdConfig
            // 
            this.cmdConfig.Image = ((System.Drawing.Image)(resources.GetObject("cmdConfig.Image")));
            this.cmdConfig.Location = new System.Drawing.Point(6, 9);
            this.cmdConfig.Name = "cmdConfig";
            this.cmdConfig.Size = new System.Drawing.Size(40, 40);
            this.cmdConfig.TabIndex = 0;
            this.toolTip1.SetToolTip(this.cmdConfig, "Configurazione");
            this.cmdConfig.UseVisualStyleBackColor = true;
            this.cmdConfig.Click += new System.EventHandler(this.cmdConfig_Click);
            // 
            // GridAtletiAll
            // 
            this.GridAtletiAll.DeleteQuestionMessage = "Are you sure to delete all the selected rows?";
            this.GridAtletiAll.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GridAtletiAll.EnableSort = false;
            this.GridAtletiAll.FixedRows = 1;
            this.GridAtletiAll.Location = new System.Drawing.Point(0, 77);
            this.GridAtletiAll.MinimumSize = new System.Drawing.Size(274, 274);
            this.GridAtletiAll.Name = "GridAtletiAll";
            this.GridAtletiAll.SelectionMode = SourceGrid.GridSelectionMode.Row;
            this.GridAtletiAll.Size = new System.Drawing.Size(381, 285);
            this.GridAtletiAll.TabIndex = 3;
            this.GridAtletiAll.TabStop = true;
            this.GridAtletiAll.ToolTipText = "";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.cmdInfo);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.cmdExit);
            this.groupBox1.Controls.Add(this.cmdBackup);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Top;
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(381, 77);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            // 
            // cmdInfo
            // 
            this.cmdInfo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdInfo.Image = ((System.Drawing.Image)(resources.GetObject("cmdInfo.Image")));
            this.cmdInfo.Location = new System.Drawing.Point(289, 9);
            this.cmdInfo.Name = "cmdInfo";
            this.cmdInfo.Size = new System.Drawing.Size(40, 40);
            this.cmdInfo.TabIndex = 8;
            this.toolTip1.SetToolTip(this.cmdInfo, "Info");
            this.cmdInfo.UseVisualStyleBackColor = true;
            this.cmdInfo.Click += new System.EventHandler(this.cmdInfo_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label2.Location = new System.Drawing.Point(6, 58);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(119, 16);
            this.label2.TabIndex = 7;
            this.label2.Text = "Atleti già salvati";
            // 
            // cmdExit
            // 
            this.cmdExit.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdExit.Image = ((System.Drawing.Image)(resources.GetObject("cmdExit.Image")));
            this.cmdExit.Location = new System.Drawing.Point(335, 10);
            this.cmdExit.Name = "cmdExit";
            this.cmdExit.Size = new System.Drawing.Size(40, 40);
            this.cmdExit.TabIndex = 6;
            this.toolTip1.SetToolTip(this.cmdExit, "Esci");
            this.cmdExit.UseVisualStyleBackColor = true;
            this.cmdExit.Click += new System.EventHandler(this.cmdExit_Click);
            // 
            // cmdBackup
            // 
            this.cmdBackup.Image = ((System.Drawing.Image)(resources.GetObject("cmdBackup.Image")));
            this.cmdBackup.Location = new System.Drawing.Point(6, 10);
            this.cmdBackup.Name = "cmdBackup";
            this.cmdBackup.Size = new System.Drawing.Size(40, 40);
            this.cmdBackup.TabIndex = 5;
            this.toolTip1.SetToolTip(this.cmdBackup, "Salva file di backup");
            this.cmdBackup.UseVisualStyleBackColor = true;
            this.cmdBackup.Click += new System.EventHandler(this.cmdBackup_Click);
            // 
            // cmdCard
            // 
            this.cmdCard.Image = ((System.Drawing.Image)(resources.GetObject("cmdCard.Image")));
            this.cmdCard.Location = new System.Drawing.Point(236, 9);
            this.cmdCard.Name = "cmdCard";
            this.cmdCard.Size = new System.Drawing.Size(40, 40);
            this.cmdCard.TabIndex = 6;
            this.toolTip1.SetToolTip(this.cmdCard, "Lettura CalleRo");
            this.cmdCard.UseVisualStyleBackColor = true;
            this.cmdCard.Click += new System.EventHandler(this.cmdCard_Click);
            // 
            // FrmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(784, 362);
            this.Controls.Add(this.splitContainer1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(800, 400);
            this.Name = "FrmMain";
            this.Text = "Obterex Iscrizioni";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.FrmMain_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FrmMain_FormClosing);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.SplitContainer splitContainer1;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Button cmdApri;
        private System.Windows.Forms.Button cmdCancella;
        private System.Windows.Forms.Button cmdAggiungi;
        private System.Windows.Forms.Button cmdConfig;
        private System.Windows.Forms.Button cmdSalva;
        private System.Windows.Forms.ToolTip toolTip1;
        private System.Windows.Forms.Button cmdExit;
        private System.Windows.Forms.Button cmdBackup;
        internal SourceGrid.DataGrid GridAtleti;
        internal SourceGrid.DataGrid GridAtletiAll;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button cmdInfo;
        private System.Windows.Forms.Button cmdCard;
    }
}
