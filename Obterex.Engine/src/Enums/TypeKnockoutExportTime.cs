/*
 * No is 0 and the default; LastTime is 1 and Time01 2.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeKnockoutExportTime
    {
        No,
        LastTime,
        Time01
    }
}
