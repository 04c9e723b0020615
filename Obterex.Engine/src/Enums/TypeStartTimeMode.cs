/*
 * Assegnato is 0 and the default; Start is 1 and StartAutoSend 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeStartTimeMode
	{
		Assegnato,
		Start,
		StartAutoSend
	}
}
