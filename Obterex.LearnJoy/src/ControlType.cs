/*
 * Kinds of punch record; Control maps 98 to Start, 99 to Finish.
 */
namespace Obterex.LearnJoy
{
    public enum ControlType
    {
        Start,
        Finish,
        Control
    }
}
