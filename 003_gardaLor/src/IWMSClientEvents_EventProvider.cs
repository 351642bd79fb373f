/*
 * Lets managed code subscribe to the WMS client's COM events through a connection point. The first
 * add_ looks up the connection point for the event interface in the container, and every add_ then
 * advises a fresh sink helper that holds one delegate and its cookie. A remove_ finds the first
 * helper whose delegate equals the handler and unadvises its cookie. Once the last helper is gone,
 * it releases the connection point, so the next add_ looks it up again. All of this runs under
 * lock(this).
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

	internal sealed partial class IWMSClientEvents_EventProvider : IWMSClientEvents_Event, IDisposable
	{
        /// <summary>
        /// Set once by the constructor and kept afterwards, so Init can run again after the
        /// connection point has been released.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per add_, for both event types together; it is null before the
        /// first add_ and again after the last remove_.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only while m_ConnectionPoint is null. FindConnectionPoint reports failure by
        /// throwing, in which case nothing is assigned and the next add_ tries again.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP = null;
            Guid guid = new System.Guid(0x4ee28878,
                                        0x3a87,  
                                        0x40e5,  
                                        0xb2,0x5d,0x6f,0xcc,0x4d,0x68,0x3e,0x8c);  // DIID of this event interface

            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new ArrayList();
        }

        public void add_WMSRequest(IWMSClientEvents_WMSRequestEventHandler handler)
        {
            // lock(this) makes the lazy Init, the Advise call and the list update happen as one
            // step against concurrent adds and removes.
            lock(this)
            {
                if(m_ConnectionPoint == null) Init();

                IWMSClientEvents_SinkHelper helper = new IWMSClientEvents_SinkHelper();
                int iCookie;
                // Each subscription gets its own sink and cookie, so adding the same handler twice
                // advises twice and needs two removes.
                m_ConnectionPoint.Advise(helper, out iCookie);
                helper.m_dwCookie = iCookie;
                helper.m_WMSRequestDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_WMSRequest(IWMSClientEvents_WMSRequestEventHandler handler)
        {
            lock(this)
            {
                // Either nothing was ever added or everything has already been removed, so there
                // is nothing to unadvise.
                if(m_aEventSinkHelpers == null) return;

                int iCount = m_aEventSinkHelpers.Count;
                for(int i = 0; i < iCount; i++)
                {
                    IWMSClientEvents_SinkHelper helper = (IWMSClientEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Only the first matching helper is removed; a handler that matches none
                    // leaves both the list and the connection untouched.
                    if(helper.m_WMSRequestDelegate != null && helper.m_WMSRequestDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                        // iCount is the count before RemoveAt, so 1 means the list just became
                        // empty. For example, with one WMSRequest and one WMSException helper,
                        // removing either one keeps the connection, and removing the second one
                        // releases it.
                        if(iCount == 1)
                        {
                            // Release COM object for thread safety.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }                
                }
            }
        }

        public void add_WMSException(IWMSClientEvents_WMSExceptionEventHandler handler)
        {
            lock(this)
            {
                if(m_ConnectionPoint == null) Init();

                IWMSClientEvents_SinkHelper helper = new IWMSClientEvents_SinkHelper();
                int iCookie;
                m_ConnectionPoint.Advise(helper, out iCookie);
                helper.m_dwCookie = iCookie;
                helper.m_WMSExceptionDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }

        public void remove_WMSException(IWMSClientEvents_WMSExceptionEventHandler handler)
        {
            lock(this)
            {
                if(m_aEventSinkHelpers == null) return;

                int iCount = m_aEventSinkHelpers.Count;
                for(int i = 0; i < iCount; i++)
                {
                    IWMSClientEvents_SinkHelper helper = (IWMSClientEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if(helper.m_WMSExceptionDelegate != null && helper.m_WMSExceptionDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                        if(iCount == 1)
                        {
                            // Release COM object for thread safety.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }                
                }
            }
        }


        /// <summary>
        /// The cast throws InvalidCastException if the object does not implement
        /// IConnectionPointContainer.
        /// </summary>
        public IWMSClientEvents_EventProvider(object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        } // Constructor

        /// <summary>
        /// Runs Finalize directly, then suppresses the garbage collector's own finalization so that
        /// cleanup does not run a second time.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);                
        }
	}
}
