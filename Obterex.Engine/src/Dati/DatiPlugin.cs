/*
 * Stores a plugin entry (Dll, Classe and Descrizione) that is written as a "plugin" element and
 * listed by its Descrizione.
 */
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiPlugin : DatiSalvaBase
    {
        #region Proprietà
        [SaveXml]
        public string Dll { get; set; }
        [SaveXml]
        public string Classe { get; set; }
        [SaveXml]
        public string Descrizione { get; set; }
        #endregion
        #region Create and Destroy
        public DatiPlugin()
        {
        }
        /// <summary>
        /// Unlike the parameterless constructor, this one fills the properties straight from the
        /// given node via FromXml.
        /// </summary>
        public DatiPlugin(XmlNode node)
        {
            FromXml(node);
        }
        #endregion
        #region Funzioni

        public override void ToXml(System.Xml.XmlWriter writer)
        {
            writer.WriteStartElement("plugin");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            return Descrizione;
        }
        #endregion
    }
}
