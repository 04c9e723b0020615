/*
 * Lets the user pick one entry of MyEngine.Instance.Progetto.Gare from a list box, returning it in
 * Gara when OK or a double-click confirms. The list is filled on Load in the same order as Gare,
 * so a SelectedIndex maps directly to a Gare index.
 */
#region
using System;
using System.Windows.Forms;
using Obterex.Engine.Dati;

#endregion

namespace Obterex.Engine.Ui
{
    public class frmSelectGara : Form
    {
        private System.ComponentModel.IContainer components = null;

        private Button cmdOk;
        private Button cmdAnnulla;
        private ListBox lstGare;

        /// <summary>
        /// Stays null when the form is closed with Annulla, whose DialogResult is Cancel.
        /// </summary>
        public DatiGaraHeader Gara { get; private set; }

        public frmSelectGara()
        {
            InitializeComponent();
        }

        private void FrmSelectGaraLoad(object sender, EventArgs e)
        {
            MyEngine.Instance.LM.Translate(this);
            var div = 1;

            foreach (var gh in MyEngine.Instance.Progetto.Gare)
            {
                // Lines are numbered from 1, e.g. "1 - <short date> - <description>"; the list
                // order must stay equal to Gare for the index lookups below.
                var t = string.Format("{0} - {1} - {2}", div, gh.DataGara.ToString("d"), gh.DescrizioneGara);
                lstGare.Items.Add(t);
                div++;
            }
            // With no entries a placeholder line is added and OK is disabled, so list index 0 then
            // matches no entry of Gare.
            if (lstGare.Items.Count <= 0)
            {
                cmdOk.Enabled = false;
                lstGare.Items.Add(MyEngine.Instance.LM.T("NESSUNA GARA PRESENTE"));
            }
        }

        private void LstGareDoubleClick(object sender, EventArgs e)
        {
            // The Enabled check stops a double-click on the placeholder from indexing an empty
            // Gare.
            if (lstGare.SelectedIndex < 0 || !cmdOk.Enabled) return;
            Gara = MyEngine.Instance.Progetto.Gare[lstGare.SelectedIndex];
            DialogResult = DialogResult.OK;
        }

        private void CmdOkClick(object sender, EventArgs e)
        {
            // The placeholder case cannot reach here because OK is disabled whenever it is shown.
            if (lstGare.SelectedIndex < 0)
            {
                MessageBox.Show("Selezionare una gara.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            Gara = MyEngine.Instance.Progetto.Gare[lstGare.SelectedIndex];
            DialogResult = DialogResult.OK;
        }

        /// <summary>
        ///     Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        ///     This method is required for Windows Forms designer support.
        ///     Do not change the method contents inside the source code editor. The Forms designer might
        ///     not be able to load this method if it was changed manually.
        /// </summary>
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSelectGara));
            lstGare = new ListBox();
            cmdOk = new Button();
            cmdAnnulla = new Button();
            SuspendLayout();
            // 
            // lstGare
            // 
            lstGare.FormattingEnabled = true;
            lstGare.Location = new System.Drawing.Point(13, 13);
            lstGare.Name = "lstGare";
            lstGare.Size = new System.Drawing.Size(362, 134);
            lstGare.TabIndex = 0;
            lstGare.DoubleClick += new EventHandler(LstGareDoubleClick);
            // 
            // cmdOk
            // 
            cmdOk.Location = new System.Drawing.Point(219, 153);
            cmdOk.Name = "cmdOk";
            cmdOk.Size = new System.Drawing.Size(75, 23);
            cmdOk.TabIndex = 1;
            cmdOk.Text = "Ok";
            cmdOk.UseVisualStyleBackColor = true;
            cmdOk.Click += new EventHandler(CmdOkClick);
            // 
            // cmdAnnulla
            // 
            cmdAnnulla.DialogResult = DialogResult.Cancel;
            cmdAnnulla.Location = new System.Drawing.Point(300, 153);
            cmdAnnulla.Name = "cmdAnnulla";
            cmdAnnulla.Size = new System.Drawing.Size(75, 23);
            cmdAnnulla.TabIndex = 2;
            cmdAnnulla.Text = "Annulla";
            cmdAnnulla.UseVisualStyleBackColor = true;
            // 
            // frmSelectGara
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(387, 182);
            Controls.Add(cmdAnnulla);
            Controls.Add(cmdOk);
            Controls.Add(lstGare);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "frmSelectGara";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Seleziona Gara";
            Load += new EventHandler(FrmSelectGaraLoad);
            ResumeLayout(false);
        }
    }
}
