/*
 * Finale is 0, Staffetta 1 and Individuale 2, matching TypeClassificaTrofeoRegioni.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeClassificaArgeAlp
	{
		Finale,
		Staffetta,
		Individuale
	}
}
