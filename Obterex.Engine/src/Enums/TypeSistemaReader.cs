/*
 * Values 1 to 4 match the same-named TypeSistema members; the value 0 has no name.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeSistemaReader
	{
		SportIdent = 1,
		SFR = 2,
		Learnjoy = 3,
		ObterexTS = 4
	}
}
