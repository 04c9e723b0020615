/*
 * Saves and loads a list of operations under an "operazioni" root, with no version attribute.
 * ToXml writes the inherited content and then each operation inside its own wrapper element.
 * LoadXml clears the list, restores the root's own content with FromXml, then rebuilds one
 * DatiOperazione from each wrapper.
 */
using System.Collections.Generic;
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class FileOperazioni : DatiSalvaBase
    {
        public List<DatiOperazione> Operazioni { get; set; }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("operazioni");
            base.ToXml(writer);
            // One "operazione" element per operation, as LoadXml reads them.
            foreach (var dati in Operazioni)
            {
                writer.WriteStartElement("operazione");
                dati.ToXml(writer);
                writer.WriteEndElement();
            }
            writer.WriteEndElement();

        }

        public FileOperazioni()
        {
            Operazioni = new List<DatiOperazione>();
        }

        /// <summary>
        /// The list is cleared before loading, so a file that fails to parse, or lacks the root,
        /// gives an empty list and no error.
        /// </summary>
        public void LoadXml(string file)
        {
            Operazioni.Clear();
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch
            {
                return;
            }

            var node = doc.SelectSingleNode("operazioni");
            if (node == null)
            {
                return;
            }

            FromXml(node);

            foreach (XmlNode subNode in node.SelectNodes("operazione"))
            {
                DatiOperazione dt = new DatiOperazione();
                dt.FromXml(subNode);
                Operazioni.Add(dt);
            }

        }
    }
}
