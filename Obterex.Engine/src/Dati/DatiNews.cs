/*
 * Holds an update notice (id, link, version and custom message) that is written as a news element
 * and can be read back from a file.
 */
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiNews : DatiSalvaBase
    {
        [SaveXml]
        public int Id { get; set; }

        [SaveXml]
        public string Link { get; set; }

        [SaveXml]
        public string Version { get; set; }

        [SaveXml]
        public string CustomMessage { get; set; }


        public DatiNews()
        {
            Id = 0;
            Link = @"https://www.youtube.com/@obterex";
            Version = "";
            CustomMessage = "";
        }

        public DatiNews(XmlNode node)
        {
            FromXml(node);
        }

        /// <summary>
        /// Any exception from loading the file or reading the news element is caught and discarded,
        /// so a missing or malformed file never throws to the caller.
        /// </summary>
        public void LoadFromXml(string file)
        {
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(file);
                XmlNode nodo = doc.SelectSingleNode("news");
                FromXml(nodo);
            }
            catch { }
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("news");

            base.ToXml(writer);

            writer.WriteEndElement();
        }
    }
}
