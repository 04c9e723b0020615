/*
 * SingleDay is 0 and the default; MultiDays is 1.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeProgetto
    {
        SingleDay,
        MultiDays
    }
}
