/*
 * Maps CardX card series names to their numeric codes, which are neither consecutive nor ordered
 * by name.
 */
namespace SI_Comm
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("C22363E3-91E2-4E68-8234-95ABD3915BFE")]
    public enum CardX_CardSeries
    {
        Card8 = 2,
        Card9 = 1,
        pCard = 4,
        SIAC = 15,
        tCard = 6
    }
}
