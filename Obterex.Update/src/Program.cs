using System;
using System.Windows.Forms;

namespace Obterex.Update
{
	static class Program
	{
		/// <summary>
		/// Started by Obterex as "[-noclose] [-beta] -it|-de|-gb": -noclose keeps the window open
		/// when there is no update, -beta offers beta versions, the last switch is the language.
		/// </summary>
		[STAThread]
		static void Main(string[] args)
		{
			bool close = true, beta = false;
			string lang = "IT";
			foreach (string arg in args)
			{
				if (arg == "-noclose") close = false;
				else if (arg == "-beta") beta = true;
				else if (arg.StartsWith("-")) lang = arg.Substring(1).ToUpperInvariant();
			}
			Application.EnableVisualStyles();
			Application.SetCompatibleTextRenderingDefault(false);
			Application.Run(new Form1(close, beta, lang));
		}
	}
}
