/*
 * Pairs a punch time, as a TimeSpan, with an integer code.
 */
using System;

namespace Obterex.Engine.Dati
{
    public class DatiPunzonatura
    {
        public TimeSpan Tempo { get; set; }
        public int Codice { get; set; }
        public DatiPunzonatura()
        {

        }
    }
}
