/*
 * Nessuno is 0 through Misto at 5; TypeSistemaEx repeats these values.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeSistema
	{
		Nessuno,
		SportIdent,
		SFR,
		LearnJoy,
		ObterexTS,
		Misto
	}
}
