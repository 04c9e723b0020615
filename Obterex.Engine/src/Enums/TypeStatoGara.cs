/*
 * Nine states numbered 0 to 8 in declared order, with FileNonAperto first.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeStatoGara
	{
		FileNonAperto,
		FileNuovo,
		PercorsiInseriti,
		CategorieInserite,
		AtletiInseriti,
		Griglie,
		PreGaraChiuso,
		Partenza,
		GaraChiusa
	}
}
