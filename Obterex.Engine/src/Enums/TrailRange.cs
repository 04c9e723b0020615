/*
 * Six ranges numbered 0 to 5; A is the default.
 */
namespace Obterex.Engine.Enums
{
	public enum TrailRange
	{
		A,
		AB,
		AC,
		AD,
		AE,
		AF
	}
}
