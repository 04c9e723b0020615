/*
 * Relativo is 0 and the default; Assoluto is 1 and Intestazione 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeStampaPartenza
	{
		Relativo,
		Assoluto,
		Intestazione
	}
}
