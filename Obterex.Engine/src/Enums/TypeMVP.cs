/*
 * None is 0 through Gold at 3, with values rising in declared order.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeMVP
    {
        None,
        Bronze,
        Silver,
        Gold
    }
}
