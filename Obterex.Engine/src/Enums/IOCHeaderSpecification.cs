/*
 * None is 0 and the default; TestReport is 1 and Revised 2.
 */
namespace Obterex.Engine.Enums
{
	public enum IOCHeaderSpecification
	{
		None,
		TestReport,
		Revised,
	}
}
