/*
 * Holds a name with athlete and vacancy counts, plus nested per-course breakdowns of the same
 * shape keyed by string.
 */
using System.Collections.Generic;

namespace Obterex.Engine.Helpers
{
    public class StatCategoria
    {
        public string Nome { get; set; }
        public int Atleti { get; set; }
        public int Vacanti { get; set; }
        public Dictionary<string, StatCategoria> Percorsi { get; private set; }

        public StatCategoria(string nome)
        {
            Percorsi = new Dictionary<string, StatCategoria>();
            Nome = nome;
        }
    }
}
