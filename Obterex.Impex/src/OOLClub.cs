/*
 * Reads a club from XML, keeping the base id but replacing the base name with the longName
 * element.
 */
using System.Xml;

namespace Obterex.Impex
{
    public class OOLClub : OOLBase
    {
        public string ShortName { get; set; }
        public int CountryId { get; set; }
        public double CustomEntryFee { get; set; }
        public bool IsIndividuals { get; set; }
        public string PaymentNote { get; set; }

        public OOLClub()
        {
        }

        public OOLClub(XmlNode node)
            : this()
        {
            FromXml(node);
        }

        public override void FromXml(XmlNode node)
        {
            base.FromXml(node);
            if (node == null)
                return;
            // Competitor club
            Name = GetNodeValue(node, "longName");
            ShortName = GetNodeValue(node, "shortName");
            CountryId = GetNodeValue(node, "countryId", 0);
            CustomEntryFee = GetNodeValue(node, "customEntryFee", 0d);
            // True only for the value 1.
            IsIndividuals = GetNodeValue(node, "isIndividuals", 0) == 1;
            PaymentNote = GetNodeValue(node, "paymentNote");
        }
    }
}
