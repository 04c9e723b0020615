/*
 * Tutto is 0 and the default; SoloPercorsi is 1 and SoloCategorie 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeImportaPercorsi
	{
		Tutto,
		SoloPercorsi,
		SoloCategorie
	}
}
