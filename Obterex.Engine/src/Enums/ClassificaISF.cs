/*
 * Three modes numbered 0 to 2; Selezioni is the default.
 */
namespace Obterex.Engine.Enums
{
	public enum ClassificaISF
	{
		Selezioni,
		Scuole,
		Aggregata
	}
}
