/*
 * Reads a custom entry field from XML: type, description, order, a fee flag and, when a checkField
 * child exists, its default check state and the fees for checked and unchecked.
 */
using System.Xml;

namespace Obterex.Impex
{
    public class OOLCustomField : OOLBase
    {
        public int Type { get; set; }
        public string Description { get; set; }
        public int Order { get; set; }
        public bool ApplyFee { get; set; }

        public bool DefaultCheckValue { get; set; }
        public double FeeChecked { get; set; }
        public double FeeUnchecked { get; set; }

        public OOLCustomField()
        {
        }

        public OOLCustomField(XmlNode node)
            : this()
        {
            FromXml(node);
        }

        public override void FromXml(XmlNode node)
        {
            base.FromXml(node);
            if (node == null)
                return;
            Type = GetNodeValue(node, "type", 0);
            Description = GetNodeValue(node, "description");
            Order = GetNodeValue(node, "order", 0);
            // True only for the value 1.
            ApplyFee = GetNodeValue(node, "applyFee", 0) == 1;

            // Without a checkField child the three check values keep their defaults, false and 0.
            XmlNode check = node.SelectSingleNode("checkField");
            if (check != null)
            {
                DefaultCheckValue = GetNodeValue(check, "defaultCheckValue", 0) == 1;
                FeeChecked = GetNodeValue(check, "feeChecked", 0d);
                FeeUnchecked = GetNodeValue(check, "feeUnchecked", 0d);
            }
        }
    }
}
