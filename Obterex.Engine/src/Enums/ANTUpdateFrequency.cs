/*
 * Values run 0 to 5 in declared order; Manual is the default.
 */
namespace Obterex.Engine.Enums
{
	public enum ANTUpdateFrequency
	{
		Manual,
		Automatic,
		After5,
		After10,
		After15,
		After20
	}
}
