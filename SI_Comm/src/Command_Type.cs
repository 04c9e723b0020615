/*
 * Selects the command form: SI_Standard is 0 and Character is 2, with no value 1.
 */
namespace SI_Comm
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("2441B8BD-9D2F-4AA1-AAFB-BDB32F955C0A")]
    public enum Command_Type
    {
        Character = 2,
        SI_Standard = 0
    }
}
