/*
 * Kinds of punch control station, with Unknown as the zero default.
 */
namespace Obterex.Net{
    public enum PunchControlType{
        Unknown=0,
        Control=1,
        Finish=2,
        Clear=3,
        Check=4,
        Start=5
    }
}
