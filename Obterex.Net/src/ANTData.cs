/*
 * Carries a list of text rows, created empty, and keeps the base class's empty send string.
 */
#region Using directives

using System.Collections.Generic;

#endregion

namespace Obterex.Net
{
    public class ANTData : GenericData
    {
        public List<string> Rows { get; private set; }

        public ANTData()
        {
            Rows = new List<string>();
        }
    }
}
