/*
 * Fills an entry from one XML node. The base class reads its part first, and then each field is
 * read with a default for when it is missing. After that come the numbered day flags and the
 * custom field list. The constructor that takes a node runs the parameterless one first, so both
 * collections exist before FromXml adds to them.
 */
using System;
using System.Xml;

namespace Obterex.Impex
{
    public class OOLEntry : OOLBase
    {
        public int ProfileId { get; set; }
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public int YearOfBirth { get; set; }
        public string NationalId { get; set; }
        public int ClassId { get; set; }
        public int ClubId { get; set; }
        public System.Collections.Generic.List<bool> Entries { get; private set; }
        public string WreId { get; set; }
        public double CustomEntryFee { get; set; }
        public bool IsLocked { get; set; }
        public int ChipNumber { get; set; }
        public DateTime InsertDate { get; set; }
        public DateTime LastChangeDate { get; set; }
        public DateTime PaymentDate { get; set; }
        public System.Collections.Generic.Dictionary<int, string> CustomFields { get; private set; }

        public OOLEntry()
        {
            // Both collections are created only here and later just have items added, since their
            // setters are private and callers cannot replace them.
            Entries = new System.Collections.Generic.List<bool>();
            CustomFields = new System.Collections.Generic.Dictionary<int, string>();
        }

        public OOLEntry(XmlNode node)
            : this()
        {
            // FromXml is an override, so an override of it in a further derived class would run
            // here instead.
            FromXml(node);
        }

        public override void FromXml(XmlNode node)
        {
            base.FromXml(node);
            // A null node stops reading here, after the base call, so the properties below keep
            // the values they already had.
            if (node == null)
                return;
            // Competitor
            Id = GetNodeValue(node, "entryId", 0);
            ProfileId = GetNodeValue(node, "userProfileId", 0);
            FirstName = GetNodeValue(node, "firstName");
            LastName = GetNodeValue(node, "lastName");
            // The name is built as "Last First", so "Rossi Mario".
            Name = string.Format("{0} {1}", LastName, FirstName);
            YearOfBirth = GetNodeValue(node, "yearOfBirth", 0);
            NationalId = GetNodeValue(node, "nationalId");
            ClassId = GetNodeValue(node, "classId", 0);
            ClubId = GetNodeValue(node, "clubId", 0);
            WreId = GetNodeValue(node, "wreId");
            // -1 stands for no custom fee, because 0 is a real fee.
            CustomEntryFee = GetNodeValue(node, "customEntryFee", -1d);
            // Only the value 1 counts as locked; any other number, including the default 0, gives
            // false.
            IsLocked = GetNodeValue(node, "isLocked", 0) == 1;
            ChipNumber = GetNodeValue(node, "chipNumber", 0);
            // Dates that are missing or malformed become DateTime's default value.
            InsertDate = ParseDate(GetNodeValue(node, "insertDate", ""));
            LastChangeDate = ParseDate(GetNodeValue(node, "lastChangeDate", ""));
            PaymentDate = ParseDate(GetNodeValue(node, "paymentDate", ""));

            string tag;
            int i = 1;
            // Entries[k] holds the day k+1 flag; reading stops at the first missing day tag.
            while (true)
            {
                tag = string.Format("day{0}", i);
                if (node.SelectSingleNode(tag) == null)
                    break;
                // As with isLocked, only 1 marks a day as entered, so day1=1 and day2=0 give
                // Entries [true, false].
                Entries.Add(GetNodeValue(node, tag, 0) == 1);
                i++;
            }

            foreach (XmlNode field in node.SelectNodes("customFields/customField"))
            {
                int fieldId = GetNodeValue(field, "fieldId", 0);
                string val = GetNodeValue(field, "value");
                // Fields without a fieldId are skipped, and a repeated id keeps the last value.
                if (fieldId != 0)
                    CustomFields[fieldId] = val;
            }

        }
    }
}
