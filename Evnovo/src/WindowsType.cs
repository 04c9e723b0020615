/*
 * Numbers Windows releases from 0 upward in release order, and ends with UNKNOWN at 14.
 */
using Microsoft.Win32;
using System.Management;

namespace Evnovo
{
    /// <summary>Lists names of all Windows versions.</summary>
    public enum WindowsType : int
    {
        WIN95 = 0,
        WIN98 = 1,
        WIN98SE = 2,
        WINME = 3,
        WINNT351 = 4,
        WINNT40 = 5,
        WIN2000 = 6,
        WINXP = 7,
        WINVISTA = 8,
        WIN7 = 9,
        WIN8 = 10,
        WIN81 = 11,
        WIN10 = 12,
        WIN11 = 13,
        UNKNOWN = 14
    }
}
