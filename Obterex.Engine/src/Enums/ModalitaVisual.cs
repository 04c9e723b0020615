/*
 * Gara is 0 and the default; the two Multidays modes follow.
 */
namespace Obterex.Engine.Enums
{
	public enum ModalitaVisual
	{
		Gara,
		MultidaysTempo,
		MultidaysPunti
	}
}
