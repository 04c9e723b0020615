namespace SI_Comm
{
    /// <summary>
    /// a is the command code of the reply or message the station sent, e.g. "E5" or "83".
    /// </summary>
    public delegate void __SiComm_ReceiveCompleteEventHandler(ref string a);
}
