/*
 * ManualeCrono is 0 and the default; SportIdent is 1.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeTempoFine
	{
		ManualeCrono,
		SportIdent
	}
}
