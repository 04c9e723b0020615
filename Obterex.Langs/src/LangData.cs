/*
 * Holds one catalogue entry and maps it to and from a Lang XML element whose attributes are type,
 * file, ver, code, desc and author.
 */
using System;
using System.Xml;
using Evnovo.Xml;

namespace Obterex.Langs
{
    public class LangData
    {
        public string Type { get; set; }
        public string Code { get; set; }
        public string Desc { get; set; }
        public string File { get; set; }
        public string Version { get; set; }
        public string Author { get; set; }

        public LangData() { }

        /// <summary>
        /// Reads the same attribute names that ToXml writes, so a saved entry reloads with the same
        /// values.
        /// </summary>
        public void FromXml(XmlNode node)
        {
            Type = XmlLib.GetAttr(node, "type", "");
            File = XmlLib.GetAttr(node, "file", "");
            Version = XmlLib.GetAttr(node, "ver", "");
            Code = XmlLib.GetAttr(node, "code", "");
            Desc = XmlLib.GetAttr(node, "desc", "");
            Author = XmlLib.GetAttr(node, "author", "");
        }

        public void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("Lang");
            writer.WriteAttributeString("type", Type);
            writer.WriteAttributeString("file", File);
            writer.WriteAttributeString("ver", Version);
            writer.WriteAttributeString("code", Code);
            writer.WriteAttributeString("desc", Desc);
            writer.WriteAttributeString("author", Author);
            writer.WriteEndElement();
        }

        /// <summary>
        /// String conversion yields the description rather than the type name.
        /// </summary>
        public override string ToString()
        {
            return Desc;
        }
    }
}
