/*
 * Names four relay colours, Red to Blue, numbered 0 to 3.
 */
using Obterex.Engine;
using Obterex.Engine.Dati;

namespace Obterex.Impex
{
    public enum OrisRelayColor
    {
        Red, Green, Yellow, Blue
    }
}
