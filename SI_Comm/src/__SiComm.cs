namespace SI_Comm
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The control's event (source) interface; __SiComm_SinkHelper implements it and
    /// __SiComm_EventProvider advises it by this Guid.
    /// </summary>
    [Guid("78410635-209C-4C4B-BC66-F399AB5ABD92"), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __SiComm
    {
        void ReceiveComplete(ref string a);

        void Error(ref string a, ref string b);
    }
}
