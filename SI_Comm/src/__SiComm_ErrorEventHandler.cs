namespace SI_Comm
{
    /// <summary>
    /// a is the error number, b its description.
    /// </summary>
    public delegate void __SiComm_ErrorEventHandler(ref string a, ref string b);
}
