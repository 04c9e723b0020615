/*
 * Bridges the ReceiveComplete and Error events of a COM object to .NET delegates through its
 * connection point. Each added handler gets its own sink helper, which is advised on the
 * connection point and kept in a list together with its cookie. The connection point is looked up
 * lazily on the first subscription and released when the last helper is removed, so a later
 * subscription starts over. The add and remove methods lock on this instance, so subscriptions
 * from several threads cannot interleave.
 */
namespace SI_Comm
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Threading;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed class __SiComm_EventProvider : __SiComm_Event, IDisposable
    {
        /// <summary>
        /// Holds one sink helper per subscribed handler; it is null before the first add and again
        /// after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Set once in the constructor and kept for the object's lifetime, so Init can look up the
        /// connection point again after a release.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Looks up the connection point for the event interface whose IID is built from these
        /// bytes, then starts an empty helper list; it is only called under the lock when no
        /// connection point is held.
        /// </summary>
        private void Init()
        {
            IConnectionPoint point = null;
            Guid riid = new Guid(new byte[] { 0x35, 6, 0x41, 120, 0x9c, 0x20, 0x4b, 0x4c, 0xbc, 0x66, 0xf3, 0x99, 0xab, 90, 0xbd, 0x92 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out point);
            this.m_ConnectionPoint = point;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public void add_ReceiveComplete(__SiComm_ReceiveCompleteEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // A null connection point means nothing is subscribed, either because no handler
                // was ever added or because the last one was removed.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // Each handler gets its own sink, so its cookie can later be passed to Unadvise
                // without affecting other handlers.
                __SiComm_SinkHelper helper = new __SiComm_SinkHelper();
                int pdwCookie = 0;
                // If Advise throws, the exception leaves the method before the helper is added to
                // the list.
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ReceiveCompleteDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose ReceiveComplete delegate equals the handler; a handler
        /// that was never added is ignored.
        /// </summary>
        public void remove_ReceiveComplete(__SiComm_ReceiveCompleteEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // The count is taken before removal, and the loop breaks right after RemoveAt,
                    // so the shifted indices are never read.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __SiComm_SinkHelper helper = (__SiComm_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ReceiveCompleteDelegate != null) && helper.m_ReceiveCompleteDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The count is the size before removal, so a count of 1 means the list
                            // has just become empty; clearing both fields makes the next add call
                            // Init again.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Works like add_ReceiveComplete but stores the handler as the Error delegate, sharing the
        /// same list and connection point.
        /// </summary>
        public void add_Error(__SiComm_ErrorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __SiComm_SinkHelper helper = new __SiComm_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ErrorDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Works like remove_ReceiveComplete, but it matches on the Error delegate, so a
        /// ReceiveComplete helper is never removed here.
        /// </summary>
        public void remove_Error(__SiComm_ErrorEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        __SiComm_SinkHelper helper = (__SiComm_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ErrorDelegate != null) && helper.m_ErrorDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The cast runs at construction, so an object that does not implement
        /// IConnectionPointContainer fails here instead of at the first subscription.
        /// </summary>
        public __SiComm_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) connectionPointContainer;
        }

        /// <summary>
        /// Calls Finalize through reflection, then suppresses finalization so the garbage collector
        /// does not run it a second time.
        /// </summary>
        public void Dispose()
        {
            MethodInfo finalizer = this.GetType().GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic);
            finalizer.Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
}
