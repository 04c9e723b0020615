namespace SI_Comm
{
    /// <summary>
    /// The master/slave choice of Initialize. 020 passes ms_no, 012 NoneAutoDetect, the name a
    /// later version of the control gives its default; the stand-in station reads neither.
    /// </summary>
    public enum ms_Type
    {
        ms_no = 0,
        NoneAutoDetect = 0
    }
}
