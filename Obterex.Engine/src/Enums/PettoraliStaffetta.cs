/*
 * Numero is 0 and the default; three patterned formats follow as 1 to 3.
 */
namespace Obterex.Engine.Enums
{
    public enum PettoraliStaffetta
    {
        Numero,
        S_XXX,
        XXX_S,
        OcadXXXS
    }
}
