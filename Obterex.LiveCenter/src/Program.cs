using System;
using System.IO;
using System.Windows.Forms;
using Obterex.Engine.Dati;

namespace Obterex.LiveCenter
{
    static class Program
    {
        /// <summary>
        /// Obterex.LiveCenter.exe: the Live Center on its own, its settings kept in the data
        /// folder's Cfg/LiveCenter.xml (saved when the window closes).
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            string file = Path.Combine(MyEngine.Instance.CartellaCfg, "LiveCenter.xml");
            var config = new DatiLiveConfig();
            config.Apri(file);
            Application.Run(new FrmMainLiveCenter(config, true));
            config.Salva(file);
        }
    }
}
