/*
 * Pettorale is 0 and the default; Callero is 1 and Cognome 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeOrdineStampa
	{
		Pettorale,
		Callero,
		Cognome
	}
}
