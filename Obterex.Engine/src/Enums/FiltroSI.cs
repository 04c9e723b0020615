/*
 * Eight filters numbered 0 to 7; Tutti is the default.
 */
namespace Obterex.Engine.Enums
{
    public enum FiltroSI
    {
        Tutti,
        DaControllare,
        Arrivati,
        NonArrivati,
        StatoPM,
        StatoSQ,
        StatoPE,
        StatoRI
    }
}
