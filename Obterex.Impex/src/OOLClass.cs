/*
 * Reads a class from XML: besides the base id and name, a single-day registration flag and two fee
 * lists taken from numbered tags.
 */
using System.Xml;

namespace Obterex.Impex
{
    public class OOLClass : OOLBase
    {
        public bool RegisterIndividualDay { get; set; }
        public System.Collections.Generic.List<double> AllDaysFees { get; set; }
        public System.Collections.Generic.List<double> OneDayFees { get; set; }

        public OOLClass()
        {
            AllDaysFees = new System.Collections.Generic.List<double>();
            OneDayFees = new System.Collections.Generic.List<double>();
        }

        /// <summary>
        /// Runs the parameterless constructor first so the fee lists exist before FromXml appends
        /// to them.
        /// </summary>
        public OOLClass(XmlNode node)
            : this()
        {
            FromXml(node);
        }

        public override void FromXml(XmlNode node)
        {
            base.FromXml(node);
            if (node == null)
                return;

            // True only for the value 1.
            RegisterIndividualDay = GetNodeValue(node, "mayRegisterIndividualDay", 0) == 1;

            string tag;
            int i = 1;
            // Reads dateAllDaysFee1, dateAllDaysFee2 and so on until the first missing tag, so a
            // gap ends the list: with tags 1, 2 and 4 only two fees are read. A second FromXml
            // call appends to the existing lists.
            while (true)
            {
                tag = string.Format("dateAllDaysFee{0}", i);
                if (node.SelectSingleNode(tag) == null)
                    break;
                AllDaysFees.Add(GetNodeValue(node, tag, 0d));
                i++;
            }

            i = 1;
            while (true)
            {
                tag = string.Format("dateOneDayFee{0}", i);
                if (node.SelectSingleNode(tag) == null)
                    break;
                OneDayFees.Add(GetNodeValue(node, tag, 0d));
                i++;
            }
        }
    }
}
