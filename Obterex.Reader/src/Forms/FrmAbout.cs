using System.Drawing;
using System.Windows.Forms;

namespace Obterex.Reader.Forms {

	/// <summary>
	/// The program's name and version, the engine version and the licence name.
	/// </summary>
	public class FrmAbout : Form {

		public FrmAbout() {
			var lm = MyEngine.Instance.LM;
			var cmdOk = new Button { Name = "cmdOk", Text = "Ok", Location = new Point(197, 100), Size = new Size(75, 23), DialogResult = DialogResult.OK };
			Controls.AddRange(new Control[] {
				new Label { Name = "lblTitolo", Text = Application.ProductName, Location = new Point(12, 12), AutoSize = true, Font = new Font(Font.FontFamily, 12F, FontStyle.Bold) },
				new Label { Name = "lblVersione", Text = string.Format("{0} {1} (Engine {2})", lm.T("Versione"), Application.ProductVersion, MyEngine.VERSIONE), Location = new Point(12, 42), AutoSize = true },
				new Label { Name = "lblLicenza", Text = string.Format("{0}: {1}", lm.T("Licenza"), MyEngine.Instance.GetNomeChiave()), Location = new Point(12, 62), AutoSize = true },
				cmdOk });
			AcceptButton = cmdOk;
			ClientSize = new Size(284, 135);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MaximizeBox = false;
			MinimizeBox = false;
			Name = "FrmAbout";
			StartPosition = FormStartPosition.CenterParent;
			Text = lm.T("Informazioni");
		}
	}
}
