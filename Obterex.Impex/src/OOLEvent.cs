/*
 * Holds one imported event: version, competition data, custom fields, classes, countries and clubs
 * in int-keyed dictionaries, the list of entries and an error message. The constructor creates
 * every collection and the setters are private, so callers fill them in place.
 */
using System.Collections.Generic;

namespace Obterex.Impex
{
    public class OOLEvent
    {
        public string Version { get; set; }
        public OOLCompetitionData CompetitionData { get; set; }
        public Dictionary<int, OOLCustomField> CustomFields { get; private set; }
        public Dictionary<int, OOLClass> Classes { get; private set; }
        public Dictionary<int, OOLCountry> Countries { get; private set; }
        public Dictionary<int, OOLClub> Clubs { get; private set; }
        public List<OOLEntry> Entries { get; private set; }
        public string ErrorMessage { get; set; }

        public OOLEvent()
        {
            CustomFields = new Dictionary<int, OOLCustomField>();
            Classes = new Dictionary<int, OOLClass>();
            Countries = new Dictionary<int, OOLCountry>();
            Clubs = new Dictionary<int, OOLClub>();
            Entries = new List<OOLEntry>();
        }
    }
}
