/*
 * None is 0 and the default; four dimension kinds follow as 1 to 4.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeDimensioni
    {
        None,
        Altezza,
        Dimensione,
        AltezzaPendio,
        AltezzaDueOggetti
    }
}
