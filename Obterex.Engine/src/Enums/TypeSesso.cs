/*
 * U is 0, so an unset TypeSesso reads U.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeSesso
	{
		U,
		F,
		M
	}
}
