/*
 * Normal is 0 through Trial at 4; Normal is the default.
 */
namespace Obterex.Engine.Enums
{
    public enum TypePunto
    {
        Normal,
        Start,
        Special,
        Finish,
        Trial
    }
}
