/*
 * Normal is 0, Score 1 and SequenzaLibera 2; Trial is set to 4, so no member has 3.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeLista
    {
		Normal,
		Score,
        SequenzaLibera,
        Trial = 4
	}
}
