namespace SI_Comm
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The add and remove accessors of the control's two events, as __SiComm_EventProvider
    /// implements them.
    /// </summary>
    [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __SiComm_Event
    {
        void add_ReceiveComplete(__SiComm_ReceiveCompleteEventHandler handler);

        void remove_ReceiveComplete(__SiComm_ReceiveCompleteEventHandler handler);

        void add_Error(__SiComm_ErrorEventHandler handler);

        void remove_Error(__SiComm_ErrorEventHandler handler);
    }
}
