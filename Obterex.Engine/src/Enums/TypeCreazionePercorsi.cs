/*
 * CancellaTutto is 0, so an unset value means CancellaTutto.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeCreazionePercorsi
	{
		CancellaTutto,
		Sovrascrivi,
		CreaNuovo
	}
}
