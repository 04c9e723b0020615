/*
 * Four grouping choices numbered 0 to 3; Societa is the default.
 */
namespace Obterex.Engine.Enums
{
    public enum FiltroGruppoSI
    {
        Societa,
        atleta,
        Categoria,
        Percorso
    }
}
