/*
 * Shows a modal lookup that turns an athlete name into a card number. On load, the text box is
 * given autocomplete suggestions from every athlete name in the current race. Pressing Enter
 * copies the matching athlete's number into the card box, where it can still be edited. Cerca
 * converts and checks that number, and only on success sets DialogResult to OK, which closes the
 * dialog and leaves the result in Callero.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Evnovo;

namespace Obterex.Reader.Forms {
	public class FrmCercaCallero : Form {

		private IContainer components = null;
		private Button cmdCerca;
		private Label lblNome;
		private TextBox txtNome;
		private Label label1;
		private TextBox txtCallero;

		/// <summary>
		/// Assigned before validation, so after a refused entry it can hold 0 or a negative value;
		/// callers should read it only when the dialog returned OK.
		/// </summary>
		public int Callero { get; private set; }

		public FrmCercaCallero() {
			InitializeComponent();
		}

		private void FrmCercaCallero_Load( object sender, EventArgs e ) {

			MyEngine.Instance.LM.Translate( this );

			this.txtNome.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
			this.txtNome.AutoCompleteSource = AutoCompleteSource.CustomSource;

			var source = new AutoCompleteStringCollection();

			// Suggestions are built once per load, so athletes added while the dialog is open are
			// not offered.
			foreach (var item in MyEngine.Instance.Gara.Atleti.Values) {
				source.Add(item.GetNome());
			}

			this.txtNome.AutoCompleteCustomSource = source;
		}

		private void txtNome_KeyUp( object sender, KeyEventArgs e ) {

			// Only Enter triggers a lookup; typing and autocomplete selection alone leave the card
			// box as it is.
			if (e.KeyCode == Keys.Enter) {

				foreach (var item in MyEngine.Instance.Gara.Atleti.Values) {

					// Exact, case-sensitive match; the first athlete with that name wins, and no
					// match leaves the card box unchanged.
					if (item.GetNome() == this.txtNome.Text) {
						this.txtCallero.Text = item.CalleRo.ToString();
						break;
					}
				}
			}
		}

		private void cmdCerca_Click( object sender, EventArgs e ) {

			// Text with only spaces is not caught here and goes on to conversion.
			if (string.IsNullOrEmpty(this.txtCallero.Text)) {
				MessageBox.Show("Selezionare un numero di callero", "Cerca", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return;
			}

			this.Callero = Utils.Instance.ConvertTo(this.txtCallero.Text, 0);

			// Zero and negative numbers are refused here, including the 0 passed to ConvertTo as
			// the default.
			if (this.Callero <= 0) {
				MessageBox.Show("Numero di callero non valido", "Cerca", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return;
			}

			// Setting DialogResult closes the modal dialog; Callero is meaningful only on OK.
			this.DialogResult = DialogResult.OK;
		}

		protected override void Dispose(bool disposing) {
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// The form has no Cancel button; closing it with the window's close box ends the modal
		/// dialog with DialogResult.Cancel.
		/// </summary>
		private void InitializeComponent() {
			ComponentResourceManager resources = new ComponentResourceManager(typeof(FrmCercaCallero));
			this.cmdCerca = new Button();
			this.lblNome = new Label();
			this.txtNome = new TextBox();
			this.label1 = new Label();
			this.txtCallero = new TextBox();
			this.SuspendLayout();
			//
			// cmdCerca
			//
			this.cmdCerca.Location = new Point(256, 57);
			this.cmdCerca.Name = "cmdCerca";
			this.cmdCerca.Size = new Size(75, 23);
			this.cmdCerca.TabIndex = 0;
			this.cmdCerca.Text = "Cerca";
			this.cmdCerca.UseVisualStyleBackColor = true;
			this.cmdCerca.Click += new EventHandler(this.cmdCerca_Click);
			//
			// lblNome
			//
			this.lblNome.AutoSize = true;
			this.lblNome.Location = new Point(23, 22);
			this.lblNome.Name = "lblNome";
			this.lblNome.Size = new Size(35, 13);
			this.lblNome.TabIndex = 1;
			this.lblNome.Text = "Nome";
			//
			// txtNome
			//
			this.txtNome.Location = new Point(77, 19);
			this.txtNome.Name = "txtNome";
			this.txtNome.Size = new Size(254, 20);
			this.txtNome.TabIndex = 2;
			this.txtNome.KeyUp += new KeyEventHandler(this.txtNome_KeyUp);
			//
			// label1
			//
			this.label1.AutoSize = true;
			this.label1.Location = new Point(26, 63);
			this.label1.Name = "label1";
			this.label1.Size = new Size(37, 13);
			this.label1.TabIndex = 3;
			this.label1.Text = "Callero";
			//
			// txtCallero
			//
			this.txtCallero.Location = new Point(77, 60);
			this.txtCallero.Name = "txtCallero";
			this.txtCallero.Size = new Size(83, 20);
			this.txtCallero.TabIndex = 4;
			//
			// FrmCercaCallero
			//
			this.AutoScaleDimensions = new SizeF(6F, 13F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new Size(345, 90);
			this.Controls.Add(this.txtCallero);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.txtNome);
			this.Controls.Add(this.lblNome);
			this.Controls.Add(this.cmdCerca);
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.Icon = (Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FrmCercaCallero";
			this.Text = "Cerca Callero";
			this.Load += new EventHandler(this.FrmCercaCallero_Load);
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
