/*
 * Pairs the bytes byDruck and byAsc, packed sequentially with no padding so the struct marshals as
 * exactly two bytes.
 */
namespace SI_Comm
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("6CAC5108-EC82-4FCF-BE8A-503DE80038A2"), StructLayout(LayoutKind.Sequential, Pack=1)]
    public struct Conv_STRUC
    {
        public byte byDruck;
        public byte byAsc;
    }
}
