/*
 * Auto has value 0, so an unset ANTImportMode field reads Auto.
 */
namespace Obterex.Engine.Enums
{
	public enum ANTImportMode
	{
		Auto,
        TC,
        CP,
        PS,
        SS,
        FS
	}
}
