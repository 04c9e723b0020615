/*
 * Pairs a region code and name, shown as "code - name".
 */
using System;

namespace Obterex.Engine.Dati
{
    public class ElencoRegione
    {
        public String Codice { get; set; }
        public String Nome { get; set; }

        public override string ToString()
        {
            return String.Format("{0} - {1}", Codice, Nome);
        }

    }
}
