/*
 * Base for objects read from XML nodes: FromXml is virtual, so each subclass override first calls
 * this one to read id and name and then reads its own elements. A null node leaves every value at
 * its default.
 */
using System;
using System.Xml;
using Evnovo;

namespace Obterex.Impex
{
    public class OOLBase : ImportBase
    {
        public int Id { get; set; }
        public string Name { get; set; }

        public OOLBase()
        {
        }

        public OOLBase(XmlNode node)
            : this()
        {
            FromXml(node);
        }

        public virtual void FromXml(XmlNode node)
        {
            if (node == null)
                return;

            Id = GetNodeValue(node, "id", 0);
            Name = GetNodeValue(node, "name");
        }

        /// <summary>
        /// Parses day.month.year text. Empty text, or text without exactly three dot parts, gives
        /// the default DateTime; a part that does not convert becomes 1, and values out of range
        /// make the DateTime constructor throw.
        /// </summary>
        protected DateTime ParseDate(string str)
        {
            if (string.IsNullOrEmpty(str))
                return new DateTime();
            string[] toks = str.Split('.');
            if (toks == null || toks.Length != 3)
                return new DateTime();
            return new DateTime(
                Utils.Instance.ConvertTo(toks[2], 1),
                Utils.Instance.ConvertTo(toks[1], 1),
                Utils.Instance.ConvertTo(toks[0], 1));
        }
    }
}
