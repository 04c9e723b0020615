/*
 * Griglia is 0 and the default; PartenzaLibera is 1.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeStartMode
	{
		Griglia,
        PartenzaLibera
    }
}
