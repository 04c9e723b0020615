/*
 * StessoNome is 0 and the default; Pettorale is 1.
 */
namespace Obterex.Engine.Enums
{
    public enum AggregaAtletiMode
    {
        StessoNome,
        Pettorale
    }
}
