/*
 * Holds text rows in a list created empty; no send string of its own.
 */
using System.Collections.Generic;

namespace Obterex.Net
{
    public class WSData : GenericData
    {
        public List<string> Rows { get; private set; }

        public WSData()
        {
            Rows = new List<string>();
        }
    }
}
