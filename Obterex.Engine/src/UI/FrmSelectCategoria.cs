/*
 * Shows a modal grid of buttons, one per category of the given DatiGara plus an optional extra
 * button whose category is null, and returns the clicked one through Categoria. The constructor
 * builds the grid after InitializeComponent. The grid is a square whose side is derived from the
 * number of buttons. Each click stores the button's Tag and sets DialogResult to OK, which closes
 * the form when it is shown with ShowDialog.
 */
#region
using System;
using System.Windows.Forms;
using Obterex.Engine.Dati;

#endregion

namespace Obterex.Engine.UI
{
	public class frmSelectCategoria : Form
    {
        /// <summary>
        /// Button width, height and gap in pixels; both the button positions and the final form
        /// size are derived from them.
        /// </summary>
        private const int W = 90, H = 30, SPACE = 5;

        /// <summary>
        /// Null until a button is clicked, and also null after clicking the extra button added when
        /// all is true.
        /// </summary>
        public DatiCategoria Categoria { get; private set; }
        private DatiGara Gara;
        
        public frmSelectCategoria(DatiGara gara) : this(gara, false)
        {

        }

        public frmSelectCategoria(DatiGara gara, bool all)
        {
            InitializeComponent();
            this.Gara = gara;
            CaricaControlli(all);
        }

        private void CaricaControlli(bool all)
        {
            int m;

            //Quanti slot mi servono?
            m = Gara.Categorie.Count;
            if (all) m++;
            // Columns per row are the smallest m with m*m >= slots, so the rows never exceed m:
            // e.g. 5 categories plus the extra button give 6 slots, sqrt ≈ 2.45, m = 3. With no
            // categories and all false, m is 0 and no button is created.
            m = (int)Math.Ceiling(Math.Sqrt(m));

            int col, row;
            row = 0;
            col = 0;

            SuspendLayout();

			int i = 0;
            foreach(var c in Gara.Categorie.Values)
            {
                // i, row and col are passed by ref so each call advances the shared tab index and
                // grid cursor.
                CreaBottone(c, m, ref i, ref row, ref col);
			}
			if (all) CreaBottone(null, m, ref i, ref row, ref col);

			ResumeLayout(false);

            // For m = 3 the width is 5 + 3*95 + 15 = 305 and the height is 5 + 3*35 + 35 = 145.
            Width = SPACE + (m * (W+SPACE)) + 15;
            Height = SPACE + (m * (H+SPACE)) + 35;
        }

		private void CreaBottone(DatiCategoria cat, int max, ref int i, ref int row, ref int col)
        {
            System.Windows.Forms.Button button = new System.Windows.Forms.Button();
            button.Location = new System.Drawing.Point(5 + col * (W + SPACE), 5 + row * (H + SPACE));
            button.Name = string.Format("button{0}_{1}", row, col);
            button.Size = new System.Drawing.Size(W, H);
            button.TabIndex = i;

            if (cat != null)
            {
                int x;
                // A purely numeric short name is replaced by the full name on the button.
                if (Int32.TryParse(cat.NomeBreve, out x))
                {
                    button.Text = cat.Nome;
                }
                else
                {
                    button.Text = cat.NomeBreve;
                }
            }
			else
			{
                button.Text = MyEngine.Instance.LM.T("Tutte");
            }
            button.UseVisualStyleBackColor = true;
            // The Tag carries the category back to OnButtonClick; it is null for the extra button.
            button.Tag = cat;
            
            button.Click += new EventHandler(OnButtonClick);
            this.Controls.Add(button);
			
			col++;
			i++;

			// Wrap to the next row once max buttons fill the current one.
			if (col >= max)
            {
                col = 0;
                row++;
            }
        }

		private void frmSelectCategoria_Load(object sender, EventArgs e)
		{
			MyEngine.Instance.LM.Translate(this);
		}

		private void OnButtonClick(object sender, EventArgs e)
        {
            Button bCat = sender as Button;
            Categoria = bCat.Tag as DatiCategoria;
            DialogResult = System.Windows.Forms.DialogResult.OK;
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
			var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSelectCategoria));
			this.SuspendLayout();
			// 
			// frmSelectCategoria
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(328, 163);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmSelectCategoria";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Seleziona Categoria";
            this.Load += new System.EventHandler(this.frmSelectCategoria_Load);
			this.ResumeLayout(false);

		}


		#endregion
		private System.ComponentModel.IContainer components;
	}
}
