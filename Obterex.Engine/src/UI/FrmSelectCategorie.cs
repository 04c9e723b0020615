/*
 * Shows a grid of toggle buttons, one per category of the given DatiGara, followed by a select-all
 * button and a confirm button whose label the caller chooses, and returns the chosen categories in
 * Categorie. CaricaControlli lays everything out from the constructor. Select-all only checks
 * every toggle, while confirm rebuilds Categorie from the Tags of the checked toggles. Confirming
 * with nothing checked shows a warning and leaves the form open; otherwise DialogResult becomes
 * OK.
 */
#region
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using Obterex.Engine.Dati;

#endregion

namespace Obterex.Engine.UI
{
    public class frmSelectCategorie : Form
    {
        private const int W = 90, H = 30, SPACE = 5;

        /// <summary>
        /// Filled only by OnButtonClick; empty until the confirm button is pressed with at least
        /// one toggle checked.
        /// </summary>
        public List<DatiCategoria> Categorie { get; private set; }
        private DatiGara Gara;

        /// <summary>
        /// Label for the confirm button; the constructor always overwrites this default with its
        /// argument.
        /// </summary>
        private string FunctionButtonText = "Stampa";

        public frmSelectCategorie(DatiGara gara, string functionButtonText = "Stampa")
        {
            InitializeComponent();
            this.Categorie = new List<DatiCategoria>();
            this.Gara = gara;
            this.FunctionButtonText = functionButtonText;
            CaricaControlli();
        }

        private void CaricaControlli()
        {
            int m;
            
            //Quanti slot mi servono?
            m = (int)Math.Ceiling(Math.Sqrt(Gara.Categorie.Count + 2)) ;

            int r, c;
            r = 0;
            c = 0;

            SuspendLayout();
            
            int t = 0;            
            foreach(var k in Gara.Categorie.Values)
            {
                // t, r and c are shared by ref with CreaBottone so the buttons continue the same
                // tab order and grid cursor.
                CreaCheck(k, m, ref t, ref r, ref c);
            }

            // Created after the toggles so they take the next grid slots and the highest tab
            // indexes.
            Button bTutte = CreaBottone("Tutte", m, ref t, ref r, ref c);
            Button bCustom = CreaBottone(FunctionButtonText, m, ref t, ref r, ref c);
            bCustom.BackColor = Color.LightGreen;
            bTutte.Click += new EventHandler(OnButtonSelAllClick);
            bCustom.Click += new EventHandler(OnButtonClick);

            ResumeLayout(false);

            Width = SPACE + (m * (W+SPACE)) + 15;
            Height = SPACE + (m * (H+SPACE)) + 35;
        }


        private void CreaCheck(DatiCategoria cat, int max, ref int i, ref int row, ref int col)
        {
            System.Windows.Forms.CheckBox button = new System.Windows.Forms.CheckBox();
            button.Location = new System.Drawing.Point(5 + col * (W + SPACE), 5 + row * (H + SPACE));
            button.Name = string.Format("button{0}_{1}", row, col);
            button.Size = new System.Drawing.Size(W, H);
            // Button appearance makes the CheckBox look like a push button that stays pressed
            // while Checked.
            button.Appearance = System.Windows.Forms.Appearance.Button;
            button.TabIndex = i;
            button.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;

            // With a null category the text is left empty; CaricaControlli passes only values of
            // Gara.Categorie here.
            if (cat != null)
            {
                int x;
                if (Int32.TryParse(cat.NomeBreve, out x))
                {
                    button.Text = cat.Nome;
                }
                else
                {
                    button.Text = cat.NomeBreve;
                }
            }
            button.UseVisualStyleBackColor = true;
            // OnButtonClick reads the category back from this Tag.
            button.Tag = cat;

            this.Controls.Add(button);

            col++;
            i++;

            if (col >= max)
            {
                col = 0;
                row++;
            }
        }

        private Button CreaBottone(string txt, int max, ref int i, ref int row, ref int col)
        {
            System.Windows.Forms.Button button = new System.Windows.Forms.Button();
            button.Location = new System.Drawing.Point(SPACE + (col * (W + SPACE)), SPACE + (row * (H + SPACE)));
            button.Name = string.Format("button{0}_{1}", row, col);
            button.Size = new System.Drawing.Size(W, H);
            button.TabIndex = i;
            // Both the fixed select-all label and the caller's label go through the same lookup
            // before display.
            button.Text = MyEngine.Instance.LM.T(txt);
            button.UseVisualStyleBackColor = true;           
            this.Controls.Add(button);

            col++;
            i++;

            if (col >= max)
            {
                col = 0;
                row++;
            }

            return button;

        }

        private void frmSelectCategorie_Load(object sender, EventArgs e)
        {
            MyEngine.Instance.LM.Translate(this);
        }

        private void OnButtonClick(object sender, EventArgs e)
        {            
            // Cleared first so pressing confirm again after the warning or after changing the
            // selection does not duplicate entries.
            Categorie.Clear();

            // Only CheckBox controls with a non-null category Tag count; the two Buttons fail the
            // cast and are skipped.
            foreach(var c in Controls)
            {
                CheckBox cb = c as CheckBox;
                if(cb != null)
                {
                    if(cb.Checked)
                    {
                        DatiCategoria cat = cb.Tag as DatiCategoria;
                        if(cat != null)
                        {
                            Categorie.Add(cat);
                        }
                    }
                }                
            }

            // Nothing checked: warn and return without setting DialogResult, so the form stays
            // open.
            if(Categorie.Count <= 0)
            {
                MessageBox.Show("Selezionare almeno una categoria.", "", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            DialogResult = System.Windows.Forms.DialogResult.OK;
        }

        /// <summary>
        /// Only checks boxes; nothing here unchecks them, and Categorie is not touched until
        /// confirm.
        /// </summary>
        private void OnButtonSelAllClick(object sender, EventArgs e)
        {
            foreach (var c in Controls)
            {
                CheckBox cb = c as CheckBox;
                if (cb != null)
                {
                    cb.Checked = true;
                }
            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSelectCategorie));
            this.SuspendLayout();
            // 
            // frmSelectCategoria
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(328, 163);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmSelectCategorie";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Seleziona Categoria/e";
            this.Load += new System.EventHandler(this.frmSelectCategorie_Load);
            this.ResumeLayout(false);

        }


        #endregion
        private System.ComponentModel.IContainer components;
    }
}
