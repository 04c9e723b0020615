/*
 * NonIscritto is 0 and the default; Iscritto is 3.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeStatoIscrizione
	{
		NonIscritto,
		DaIscrivere,
		DaCancellare,
		Iscritto
	}
}
