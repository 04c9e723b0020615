/*
 * Chooses the baud setting, where 0 selects set_4800 and 1 selects set_34800.
 */
namespace SI_Comm
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("B9114B39-603F-45C1-BCD8-E299A70478E4")]
    public enum Set_Baud
    {
        set_34800 = 1,
        set_4800 = 0
    }
}
