/*
 * Bianco is 0 through Nero at 3, the same order as PunteggioPercorsoType.
 */
namespace Obterex.Engine.Enums
{
	public enum PercorsoTourTrev
	{
		Bianco,
		Giallo,
		Rosso,
		Nero
	}
}
