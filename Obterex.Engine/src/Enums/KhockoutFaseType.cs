/*
 * Phases are numbered 0 to 2 in declared order, with Quarti first.
 */
namespace Obterex.Engine.Enums
{
	public enum KhockoutFaseType
	{
		Quarti,
		Semifinali,
		Finale
	}
}
