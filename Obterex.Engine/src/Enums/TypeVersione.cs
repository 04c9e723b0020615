/*
 * Five editions numbered 0 to 4; Free is 0 and the default.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeVersione
	{
		Free,
		Standard,
		Test,
		Professional,
		Ultimate
	}
}
