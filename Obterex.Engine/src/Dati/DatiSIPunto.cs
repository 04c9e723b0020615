using System;
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// A punch (or a course control) in a punch-sequence check.
    /// </summary>
    public class DatiSIPunto
    {
        public int CodicePunto { get; set; }
        public TimeSpan Tempo { get; set; }
        /// <summary>The punch counts for the course.</summary>
        public bool Corretto { get; set; }
        public TypeSequenza Stato { get; set; }
    }
}
