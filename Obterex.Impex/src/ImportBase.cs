using System;
using System.Globalization;
using System.Xml;

namespace Obterex.Impex
{
    /// <summary>
    /// Base of the importers and of the records they read: the text of a child element, turned
    /// into the type of the default given, which is returned when the child is missing, empty or
    /// does not parse.
    /// </summary>
    public class ImportBase
    {
        protected string GetNodeValue(XmlNode node, string name)
        {
            return GetNodeValue(node, name, string.Empty);
        }

        protected string GetNodeValue(XmlNode node, string name, string def)
        {
            XmlNode child = node == null ? null : node.SelectSingleNode(name);
            return child == null ? def : child.InnerText;
        }

        protected int GetNodeValue(XmlNode node, string name, int def)
        {
            int value;
            return int.TryParse(GetNodeValue(node, name, string.Empty).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out value) ? value : def;
        }

        protected double GetNodeValue(XmlNode node, string name, double def)
        {
            double value;
            return double.TryParse(GetNodeValue(node, name, string.Empty).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out value) ? value : def;
        }

        /// <summary>
        /// ISO dates ("2026-12-14", with or without a time) or "14.12.2026".
        /// </summary>
        protected DateTime GetNodeValue(XmlNode node, string name, DateTime def)
        {
            DateTime value;
            string text = GetNodeValue(node, name, string.Empty).Trim();
            if (DateTime.TryParseExact(text, "d.M.yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, out value))
                return value;
            return DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, out value) ? value : def;
        }
    }
}
