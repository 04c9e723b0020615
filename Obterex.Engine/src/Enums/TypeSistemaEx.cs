/*
 * The first six members share TypeSistema's values 0 to 5; Emit is 100 and ToeTouch 101.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeSistemaEx : int
    {
        Nessuno,
        SportIdent,
        SFR,
        LearnJoy,
        ObterexTS,
        Misto,
		Emit = 100,
        ToeTouch = 101
    }
}
