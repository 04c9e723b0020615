/*
 * ATempo is 0, APunti 1 and Cirtuito 2; ATempo is the default.
 */
namespace Obterex.Engine.Enums
{
	public enum ClassificaMD
	{
		ATempo,
		APunti,
		Cirtuito
	}
}
