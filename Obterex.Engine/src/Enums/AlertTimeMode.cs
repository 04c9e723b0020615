/*
 * Disable is 0, so a zero-initialized setting reads Disable.
 */
namespace Obterex.Engine.Enums
{
	public enum AlertTimeMode
	{
		Disable,
		Automatic,
		Manual,
		Fixed
	}
}
