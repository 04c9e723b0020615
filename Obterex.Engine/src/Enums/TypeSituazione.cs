/*
 * Ten statuses numbered 0 to 9; PAR is 0 and the default.
 */
namespace Obterex.Engine.Enums
{
    public enum TypeSituazione
    {
        PAR,
        CLA,
        FTM,
        NPA,
        ERR,
        MAN,
        RIT,
        SQU,
        DIS,
        GAR
    }
}
