/*
 * Reads competition details from XML: location, organizer, stage count, start and end dates, chip
 * rent fees, and the entry deadlines taken from numbered entryDate tags and parsed as
 * day.month.year.
 */
using System;
using System.Xml;

namespace Obterex.Impex
{
    public class OOLCompetitionData : OOLBase
    {
        public string Location { get; set; }
        public string Organizer { get; set; }
        public int Stages { get; set; }
        public string Url { get; set; }

        public DateTime StartDate { get; set; }
        public DateTime EndDate { get; set; }
        public double OneDayChipRentFee { get; set; }
        public double AllDaysChipRentFee { get; set; }

        /// <summary>
        /// Filled only by FromXml, which appends to whatever the list already holds.
        /// </summary>
        public System.Collections.Generic.List<DateTime> EntryDates { get; private set; }

        public OOLCompetitionData()
        {
            EntryDates = new System.Collections.Generic.List<DateTime>();
        }

        public OOLCompetitionData(XmlNode node)
            : this()
        {
            FromXml(node);
        }

        public override void FromXml(XmlNode node)
        {
            base.FromXml(node);
            if (node == null)
                return;

            // Repeats the base class read of id and name, with the same result.
            Id = GetNodeValue(node, "id", 0);
            Name = GetNodeValue(node, "name");

            Location = GetNodeValue(node, "location");
            Organizer = GetNodeValue(node, "organizer");
            Stages = GetNodeValue(node, "numberOfStages", 0);

            Url = GetNodeValue(node, "url");
            StartDate = GetNodeValue(node, "competitionStartDate", new DateTime());
            EndDate = GetNodeValue(node, "competitionEndDate", new DateTime());
            OneDayChipRentFee = GetNodeValue(node, "oneDayChipRentFee", 0d);
            AllDaysChipRentFee = GetNodeValue(node, "allDaysChipRentFee", 0d);

            string tag;
            int i = 1;
            // Reads entryDate1, entryDate2 and so on until the first missing tag; ParseDate turns
            // text with a wrong shape into the default DateTime instead of stopping the loop.
            while (true)
            {
                tag = string.Format("entryDate{0}", i);
                if (node.SelectSingleNode(tag) == null)
                    break;
                EntryDates.Add(ParseDate(GetNodeValue(node, tag, "")));
                i++;
            }
        }
    }
}
