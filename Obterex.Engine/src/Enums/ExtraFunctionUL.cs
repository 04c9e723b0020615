/*
 * Each member has an explicit six-digit value, with None as zero. Renaming or reordering members
 * keeps their values, and the type is not marked Flags, so members are not meant to be combined.
 */
namespace Obterex.Engine.Enums
{
    public enum ExtraFunctionUL
    {
        None = 000000,
        ArgeAlp = 222222,
        ISF = 444445,
        Reader = 325683,
        Branevan = 213213,
        Extreme = 281979,
        Insider = 229992,
        StaffettaFrazioni = 444447,
        Videobrick = 444844,
        Tv = 331233,
        TDR = 444448,
        Upgrade4 = 733444,
        Oris = 333555,
        Upgrade3 = 733443,
        AlertMonitor = 733442,
        Caen = 111223
    }
}
