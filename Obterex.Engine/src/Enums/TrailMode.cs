/*
 * PreO is 0, TempO 1, Relay 2 and Sprint 3; PreO is the default.
 */
namespace Obterex.Engine.Enums
{
	public enum TrailMode
	{
		PreO,
		TempO,
		Relay,
		Sprint
	}
}
