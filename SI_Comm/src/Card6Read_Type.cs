namespace SI_Comm
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Values 0 to 7 name one block, 8 auto-send, and the negatives punch modes.
    /// Card6BasicRead (012) and Rd6_ControlRemove (025) are names of other versions of the control.
    /// </summary>
    [Guid("1AD18513-3B7C-49F1-86A1-9BA3FD1E278D")]
    public enum Card6Read_Type
    {
        AutoSend_Blocks = 8,
        block_0 = 0,
        block_1 = 1,
        block_2 = 2,
        block_3 = 3,
        block_4 = 4,
        block_5 = 5,
        block_6 = 6,
        block_7 = 7,
        Punch_0_blocks = -2,
        Punch_1_blocks = -1,
        Card6BasicRead = -3,
        Rd6_ControlRemove = -4
    }
}
