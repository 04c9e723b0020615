/*
 * Atleta is 0 and the default; Societa is 1.
 */
namespace Obterex.Engine.Enums
{
    public enum RicevutaType
    {
        Atleta,
        Societa
    }
}
