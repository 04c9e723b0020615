/*
 * Same names and values as TypeClassificaArgeAlp, with Finale as 0.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeClassificaTrofeoRegioni
	{
		Finale,
		Staffetta,
		Individuale
	}
}
