/*
 * Pairs an error kind with a message; the parameterless constructor leaves both at their defaults.
 */
using Obterex.Engine.Enums;

namespace Obterex.Engine.Dati
{
    public class DatiErrore
    {
        public TypeErrore Tipo { get; set; }
        public string Messaggio { get; set; }

        public DatiErrore()
        {
        }

        public DatiErrore(TypeErrore tipo, string messaggio)
        {
            Tipo = tipo;
            Messaggio = messaggio;
        }
    }
}
