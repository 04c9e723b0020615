
/*
 * Lists timed, course, punching and toe-punch kinds; Unknown comes first, so it is the default
 * value.
 */
namespace Obterex.Impex
{
    public enum ANTTypeFile410
    {
        Unknown,
        TimedControl,
        CoursePart,
        PunchingStart,
        PunchingControl,
        PunchingFinish,
        ToePunchStart,
        ToePunchControl,
        ToePunchFinish,
    }
}
