using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using Evnovo.Plugins;
using Obterex.Engine.Dati;

namespace Obterex.Engine.Plugins
{
    /// <summary>
    /// The plug-ins named in the configuration (Cfg/Plugins.xml): listed in the program's plug-in
    /// menus and run, each from its assembly, on the open race.
    /// </summary>
    public class PluginManager
    {
        public static PluginManager Instance { get; } = new PluginManager();

        public List<DatiPlugin> Plugins { get; } = new List<DatiPlugin>();

        private string FileConfig => Path.Combine(MyEngine.Instance.CartellaCfg, "Plugins.xml");

        public void ApriConfig()
        {
            Plugins.Clear();
            if (!File.Exists(FileConfig)) return;
            XmlDocument doc = new XmlDocument();
            doc.Load(FileConfig);
            foreach (XmlNode node in doc.SelectNodes("plugins/plugin"))
                Plugins.Add(new DatiPlugin(node));
        }

        public void SalvaConfig()
        {
            using (XmlWriter writer = new DatiPlugin().GetWriter(FileConfig))
            {
                writer.WriteStartElement("plugins");
                foreach (DatiPlugin p in Plugins) p.ToXml(writer);
                writer.WriteEndElement();
            }
        }

        /// <summary>
        /// After the menu's separator (below "Configurazione..."), one item a plug-in that runs it.
        /// </summary>
        public void UpdateMenu(ToolStripMenuItem menu)
        {
            ToolStripItemCollection items = menu.DropDownItems;
            int first = items.IndexOf(items.OfType<ToolStripSeparator>().First()) + 1;
            while (items.Count > first) items.RemoveAt(first);
            foreach (DatiPlugin p in Plugins)
                items.Add(p.Descrizione, null, (s, e) => Esegui(p));
        }

        public void Esegui(DatiPlugin plugin)
        {
            IObterexPlugin p = (IObterexPlugin)new LoadDll().GetInstanceFromFile(plugin.Dll, plugin.Classe);
            p.Esegui(MyEngine.Instance.Gara);
        }
    }
}
