/*
 * No is 0 and the default; Presto is 1 and Tardi 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeGriglia
	{
		No,
		Presto,
		Tardi
	}
}
