using System.Drawing;
using System.Windows.Forms;
namespace Obterex.Reader
{
    partial class ucPunto
    {
        /// <summary> 
        /// Variabile di progettazione necessaria.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Pulire le risorse in uso.
        /// </summary>
        /// <param name="disposing">ha valore true se le risorse gestite devono essere eliminate, false in caso contrario.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Codice generato da Progettazione componenti

        /// <summary> 
        /// Metodo necessario per il supporto della finestra di progettazione. Non modificare 
        /// il contenuto del metodo con l'editor di codice.
        /// </summary>
        private void InitializeComponent()
        {
            cmdPunto = new Button();
            SuspendLayout();
            // 
            // cmdPunto
            // 
            cmdPunto.Font = new Font("Microsoft Sans Serif", 6.75F, FontStyle.Bold, GraphicsUnit.Point, 0);
            cmdPunto.ForeColor = SystemColors.ControlText;
            cmdPunto.Location = new Point(0, 0);
            cmdPunto.Name = "cmdPunto";
            cmdPunto.Size = new Size(40, 20);
            cmdPunto.TabIndex = 0;
            cmdPunto.Text = "100";
            cmdPunto.UseVisualStyleBackColor = true;
            // 
            // ucPunto
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            Controls.Add(cmdPunto);
            Name = "ucPunto";
            Size = new Size(40, 20);
            ResumeLayout(false);
        }

        #endregion

        private Button cmdPunto;
    }
}
