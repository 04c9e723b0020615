/*
 * Nessuna is 0 and the default; Lancio is 1 and Griglia 2.
 */
namespace Obterex.Engine.Enums
{
	public enum GrigliaType
	{
		Nessuna,
		Lancio,
		Griglia
	}
}
