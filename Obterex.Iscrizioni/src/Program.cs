using System;
using System.Windows.Forms;

namespace Obterex.Iscrizioni
{
    static class Program
    {
        /// <summary>
        /// Started by Obterex with no arguments; FrmMain asks for the race file and the output folder.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new FrmMain());
        }
    }
}
