/*
 * Notifica is 0 and the default; NonImportare is 1 and ImportaTutto 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeImportaIscrizioni
	{
		Notifica,
		NonImportare,
		ImportaTutto
	}
}
