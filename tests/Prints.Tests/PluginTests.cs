using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Obterex.Engine.Dati;
using Obterex.Engine.Plugins;
using Xunit;

namespace Prints.Tests
{
    [Collection("engine")]
    public class PluginTests
    {
        public PluginTests()
        {
            TestEnv.Init();
        }

        [Fact]
        public void PluginFromItsFolderIsListedInTheMenuAndRunsOnTheOpenRace()
        {
            DatiGara g = TestEnv.NuovaGara();
            DatiAtleta primo = TestEnv.Atleta(g, "Verdi", 102, 14, 35);
            DatiAtleta secondo = TestEnv.Atleta(g, "Rossi", 101, 12, 40);
            g.GetPosizioni(g.GetCategoria("M21"), false);
            string dir = TestEnv.File("plugins");
            Directory.CreateDirectory(dir);
            string dll = Path.Combine(dir, "NorviRel.dll");
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorviRel.dll"), dll, true);

            // Configured as FrmPlugins does on closing, read back as at the program's start.
            PluginManager pm = PluginManager.Instance;
            pm.Plugins.Clear();
            pm.Plugins.Add(new DatiPlugin { Dll = dll, Classe = "NorviRel.ObterexPlugins.Punteggi", Descrizione = "Punteggi" });
            pm.SalvaConfig();
            pm.Plugins.Clear();
            pm.ApriConfig();
            ToolStripMenuItem menu = new ToolStripMenuItem("Plugins");
            menu.DropDownItems.Add("Configurazione...");
            menu.DropDownItems.Add(new ToolStripSeparator());
            pm.UpdateMenu(menu);
            pm.UpdateMenu(menu);

            Assert.Equal(3, menu.DropDownItems.Count);
            ToolStripItem voce = menu.DropDownItems[2];
            Assert.Equal("Punteggi", voce.Text);

            // The plug-in ends with a message box: closed as soon as it shows.
            using (Timer timer = new Timer { Interval = 200 })
            {
                timer.Tick += (s, e) => Application.OpenForms.Cast<Form>().ToList().ForEach(f => f.Close());
                timer.Start();
                voce.PerformClick();
            }
            Assert.Equal(120, primo.Punti);
            Assert.Equal(119, secondo.Punti);
        }
    }
}
