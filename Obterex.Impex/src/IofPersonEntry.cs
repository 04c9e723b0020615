/*
 * Entry data for one competitor: adds class id and name, a race number list created empty in the
 * constructor, PT and Quota to the IofCompetitor fields.
 */
using System.Collections.Generic;

namespace Obterex.Impex
{
    public class IofPersonEntry : IofCompetitor
    {
        public string ClassId { get; set; }

        public string Class { get; set; }

        public List<int> Races { get; private set; }

        public string PT { get; set; }

        public double Quota { get; set; }

        public IofPersonEntry()
        {
            Races = new List<int>();
        }
    }
}
