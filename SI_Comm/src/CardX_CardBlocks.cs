/*
 * Names the two CardX blocks, 0 and 1, as a COM-visible enumeration.
 */
namespace SI_Comm
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("77ECBBD3-35F5-4458-B941-101A402BE046")]
    public enum CardX_CardBlocks
    {
        block0 = 0,
        block1 = 1
    }
}
