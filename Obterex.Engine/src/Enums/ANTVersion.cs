/*
 * Versions are numbered 0 to 2 in declared order; v48 is the default.
 */
namespace Obterex.Engine.Enums
{
	public enum ANTVersion
	{
		v48,
		v49,
		v410
	}
}
