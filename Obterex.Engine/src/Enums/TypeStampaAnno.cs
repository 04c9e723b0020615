/*
 * Five print choices numbered 0 to 4; Anno is 0 and the default.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeStampaAnno
    {
        Anno,
        Data,
        Eta,
        NonStampare,
        Pettorale
    }
}
