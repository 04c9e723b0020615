/*
 * Five race types numbered 0 to 4; Normale is the default.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeGara
	{
		Normale,
		Score,
		SequenzaLibera,
		Staffetta,
		Trail
	}
}
