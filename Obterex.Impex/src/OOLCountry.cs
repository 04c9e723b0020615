/*
 * Reads a country from XML, keeping the base id and taking the name and short name from
 * countryName and countryShortName.
 */
using System.Xml;

namespace Obterex.Impex
{
    public class OOLCountry : OOLBase
    {
        public string ShortName { get; set; }
        public OOLCountry()
        {
        }

        public OOLCountry(XmlNode node)
            : this()
        {
            FromXml(node);
        }

        public override void FromXml(XmlNode node)
        {
            base.FromXml(node);
            if (node == null)
                return;
            // Replaces the value the base read from the name element.
            Name = GetNodeValue(node, "countryName");
            ShortName = GetNodeValue(node, "countryShortName");
        }
    }
}
