/*
 * Acts as the COM event sink for one subscription, forwarding ReceiveComplete and Error calls to
 * whichever delegate it holds. Calls with no delegate set are ignored, so a helper created for one
 * event does nothing on the other.
 */
namespace SI_Comm
{
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class __SiComm_SinkHelper : __SiComm
    {
        public __SiComm_ReceiveCompleteEventHandler m_ReceiveCompleteDelegate;
        public __SiComm_ErrorEventHandler m_ErrorDelegate;
        /// <summary>
        /// Holds the cookie returned by Advise, which Unadvise needs to detach this sink.
        /// </summary>
        public int m_dwCookie;

        public void ReceiveComplete(ref string a)
        {
            if (this.m_ReceiveCompleteDelegate != null)
            {
                this.m_ReceiveCompleteDelegate(ref a);
            }
        }

        public void Error(ref string a, ref string b)
        {
            if (this.m_ErrorDelegate != null)
            {
                this.m_ErrorDelegate(ref a, ref b);
            }
        }

        internal __SiComm_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ReceiveCompleteDelegate = null;
            this.m_ErrorDelegate = null;
        }
    }
}
