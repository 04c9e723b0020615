/*
 * Tempo is 0 and the default; Pettorale is 1 and Nome 2.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeOrdineStampaGriglia
    {
        Tempo,
        Pettorale,
        Nome
    }
}
