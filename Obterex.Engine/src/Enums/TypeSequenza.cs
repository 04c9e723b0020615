/*
 * Unknown is -1, so the default value is Extra (0), not Unknown.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeSequenza
	{
		Unknown = -1,
		Extra = 0,
		Invalid = 1,
		Missing = 2,
		Ok = 4,
		Duplicate = 8
	}
}
