/*
 * CalleRo is 0 and the default; Categoria is 1 and Percorso 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeModifica
	{
		CalleRo,
		Categoria,
		Percorso
	}
}
