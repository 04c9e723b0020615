/*
 * Gives a yes or no setting as a COM-visible value, with set_no as 0 and set_yes as 1.
 */
namespace SI_Comm
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("E9D4EC72-CEC0-403E-9B01-71C985EEC2CE")]
    public enum Set_Type
    {
        set_no = 0,
        set_yes = 1
    }
}
