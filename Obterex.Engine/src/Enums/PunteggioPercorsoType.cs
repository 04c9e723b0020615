/*
 * Same names and values as PercorsoTourTrev, from Bianco 0 to Nero 3.
 */
namespace Obterex.Engine.Enums
{
	public enum PunteggioPercorsoType
	{
		Bianco,
		Giallo,
		Rosso,
		Nero
	}
}
