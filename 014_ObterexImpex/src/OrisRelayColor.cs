using Obterex.Engine;
using Obterex.Engine.Dati;
using Obterex.Engine.Logger;
using Obterex.Engine.Utils;

namespace Obterex.Impex
{
    public enum OrisRelayColor
    {
        Red, Green, Yellow, Blue
    }
}
