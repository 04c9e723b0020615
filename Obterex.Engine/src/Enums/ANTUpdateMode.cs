/*
 * Two modes; Full is 0 and therefore the default value.
 */
namespace Obterex.Engine.Enums
{
	public enum ANTUpdateMode
	{
		Full,
		Incremental
	}
}
