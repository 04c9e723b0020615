/*
 * No is 0 and the default; WebServer is 1 and File 2.
 */
namespace Obterex.Engine.Enums
{
	public enum TypeStartInvio
	{
		No,
        WebServer,
        File
    }
}
