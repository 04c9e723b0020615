/*
 * Unico is 0 and the default; Cancelli is 1.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeStartIngresso
	{
		Unico,
        Cancelli
    }
}
