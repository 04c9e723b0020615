/*
 * Enumerates the CardX read modes: 0 and 1 pick a block, 8 selects auto-send, and the negative
 * values select the punch and P variants.
 */
namespace SI_Comm
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("67B7E3EC-1187-42C9-B16F-183ECD2C76F1")]
    public enum CardXCardRead_Type
    {
        CardX_AutoSend_Blocks = 8,
        CardX_block_0 = 0,
        CardX_block_1 = 1,
        CardX_BlocksP = -3,
        CardX_Punch_Blocks = -2,
        CardX_Punch_BlocksP = -1
    }
}
