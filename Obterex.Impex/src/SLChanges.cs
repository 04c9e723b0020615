/*
 * Names the kinds of start-list change, from None (0) to StartTime.
 */
using Obterex.Engine.Dati;

namespace Obterex.Impex
{
    public enum SLChanges
    {
        None,
        Event,
        Date,
        StartStatus,
        ChipNumber,
        ChipNumber2,
        Class,
        StartTime
    }
}
