/*
 * Twelve types numbered 0 to 11; Unknown is 0 and therefore the default.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeCalleRo
	{
		Unknown,
		CalleRo5,
		CalleRo6,
		CalleRo6S,
		CalleRo8,
		CalleRo9,
		PCard,
		TCard,
		FCard,
		CalleRo10,
		CalleRo11,
		Siac1
	}
}
