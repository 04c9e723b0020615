/*
 * Deletes three configuration folders under the user's roaming application data after a Yes/No
 * prompt; a first argument of -m exits without asking or deleting.
 */
using System;
using System.Windows.Forms;
using System.IO;
namespace Obterex.Unistall
{
	class Program
	{
		static void Main(string[] args)
		{
			bool delete = true;

			if (args != null && args.Length > 0)
			{
				// Only an exact -m disables deletion; any other argument keeps it on.
				delete = (args[0] != "-m");
			}

			if (!delete || MessageBox.Show("Cancellare tutti file di configurazione? Delete all configuration files?", "Unistall",MessageBoxButtons.YesNo,MessageBoxIcon.Question)==DialogResult.No) 	
			{
					return;
			}

			string path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);

			path = Path.Combine(path, "Evnovo");

			try
			{
				// Separate try blocks let a missing or locked folder be logged without stopping
				// the remaining deletes.
				Directory.Delete(Path.Combine(path, "Reader4"), true);
			}
			catch (Exception ex)
			{
				Console.WriteLine(ex.ToString());
			}

			try
			{
				Directory.Delete(Path.Combine(path, "Obterex4"),true);
			}
			catch (Exception ex)
			{
				Console.WriteLine(ex.ToString());
			}

			try
			{
				Directory.Delete(Path.Combine(path, "Crono4"), true);
			}
			catch (Exception ex)
			{
				Console.WriteLine(ex.ToString());
			}

		}

	}
}
