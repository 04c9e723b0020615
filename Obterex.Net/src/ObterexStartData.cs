/*
 * Holds a list of SLChange items, created empty; the send string stays the base's empty one.
 */
#region Using directives

using Obterex.Impex;
using System.Collections.Generic;

#endregion

namespace Obterex.Net
{
    public class ObterexStartData : GenericData
    {
        public List<SLChange> Changes { get; set; }

        public ObterexStartData()
        {
            Changes = new List<SLChange>();
        }
    }
}
