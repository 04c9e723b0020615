/*
 * Libera is 0 and the default; Prenotazione is 1.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeChiamata
	{
		Libera,
		Prenotazione
	}
}
