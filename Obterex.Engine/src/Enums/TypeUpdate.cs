/*
 * Error is -1 and None is 0, so the default value reads None.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeUpdate
    {
        Error = -1,
        None = 0,
        Minor = 1,
        Major = 2
    }
}
