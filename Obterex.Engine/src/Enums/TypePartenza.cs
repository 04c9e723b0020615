/*
 * Griglia is 0 and the default; Sportident is 1 and SportidentGriglia 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypePartenza
	{
		Griglia,
		Sportident,
		SportidentGriglia
	}
}
