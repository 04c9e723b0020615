/*
 * Two members: Ago is 0 and NoAgo is 1.
 */
namespace Obterex.Engine.Enums
{
	public enum CertificatoType
	{
		Ago,
		NoAgo
	}
}
