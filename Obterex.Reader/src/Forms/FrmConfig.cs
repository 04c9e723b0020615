using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace Obterex.Reader.Forms {

	/// <summary>
	/// Chooses the race file to open and the output folder (the root of the Iscrizioni and Backup
	/// folders) of the entries program. OK closes only with an existing race file and a folder.
	/// </summary>
	public class FrmConfig : Form {

		private TextBox txtFileGara;
		private TextBox txtOutput;

		public string FileGara { get { return txtFileGara.Text; } }
		public string Output { get { return txtOutput.Text; } }

		public FrmConfig( string filegara, string output ) {
			InitializeComponent();
			txtFileGara.Text = filegara ?? "";
			txtOutput.Text = output ?? "";
			MyEngine.Instance.LM.Translate(this);
		}

		private void cmdFileGara_Click( object sender, EventArgs e ) {
			var open = new OpenFileDialog { Filter = "Obterex (*.og4)|*.og4", FileName = txtFileGara.Text };
			if (open.ShowDialog() == DialogResult.OK)
				txtFileGara.Text = open.FileName;
		}

		private void cmdOutput_Click( object sender, EventArgs e ) {
			var folder = new FolderBrowserDialog { SelectedPath = txtOutput.Text };
			if (folder.ShowDialog() == DialogResult.OK)
				txtOutput.Text = folder.SelectedPath;
		}

		private void cmdOk_Click( object sender, EventArgs e ) {
			if (!File.Exists(FileGara) || string.IsNullOrEmpty(Output)) {
				MessageBox.Show(MyEngine.Instance.LM.T("Selezionare il file gara e la cartella di destinazione"), Text, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				return;
			}
			DialogResult = DialogResult.OK;
		}

		private void InitializeComponent() {
			txtFileGara = new TextBox { Name = "txtFileGara", Location = new Point(120, 12), Size = new Size(300, 20) };
			txtOutput = new TextBox { Name = "txtOutput", Location = new Point(120, 40), Size = new Size(300, 20) };
			var cmdFileGara = new Button { Name = "cmdFileGara", Text = "...", Location = new Point(426, 11), Size = new Size(30, 22) };
			var cmdOutput = new Button { Name = "cmdOutput", Text = "...", Location = new Point(426, 39), Size = new Size(30, 22) };
			var cmdOk = new Button { Name = "cmdOk", Text = "Ok", Location = new Point(300, 72), Size = new Size(75, 23) };
			var cmdAnnulla = new Button { Name = "cmdAnnulla", Text = "Annulla", Location = new Point(381, 72), Size = new Size(75, 23), DialogResult = DialogResult.Cancel };
			cmdFileGara.Click += cmdFileGara_Click;
			cmdOutput.Click += cmdOutput_Click;
			cmdOk.Click += cmdOk_Click;
			Controls.AddRange(new Control[] {
				new Label { Name = "lblFileGara", Text = "File gara", Location = new Point(12, 15), AutoSize = true },
				new Label { Name = "lblOutput", Text = "Cartella iscrizioni", Location = new Point(12, 43), AutoSize = true },
				txtFileGara, cmdFileGara, txtOutput, cmdOutput, cmdOk, cmdAnnulla });
			AcceptButton = cmdOk;
			CancelButton = cmdAnnulla;
			ClientSize = new Size(468, 105);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MaximizeBox = false;
			MinimizeBox = false;
			Name = "FrmConfig";
			StartPosition = FormStartPosition.CenterScreen;
			Text = "Configurazione";
		}
	}
}
