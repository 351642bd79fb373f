/*
 * Routes the host's document events (active view change, context menu, new, open and close
 * document, VBA reset) to .NET delegates through one COM sink per added handler. Each add creates
 * a sink with a single delegate field assigned. The sink is advised on a connection point found
 * lazily through the container given to the constructor, then stored with its cookie. Each remove
 * finds the first sink holding an equal delegate, unadvises it and, if it was the last, releases
 * the connection point. Every sink implements the whole event interface, so the host calls each
 * sink for every event, and sinks without the matching delegate do nothing.
 */
namespace ESRI.ArcGIS.ArcCatalog
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using ESRI.ArcGIS;

    //------------------------------------------------------------------------------------
    // Default Sink Helper
    //------------------------------------------------------------------------------------
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class IGxDocumentEventsDisp_SinkHelper : ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp
    {
        /// <summary>
        /// Built only by the add methods. All delegates start null and the cookie is zero until
        /// Advise assigns one.
        /// </summary>
        internal IGxDocumentEventsDisp_SinkHelper()
        {
            m_dwCookie = 0;

            m_ActiveViewChangedDelegate = null;
            m_OnContextMenuDelegate = null;
            m_NewDocumentDelegate = null;
            m_OpenDocumentDelegate = null;
            m_CloseDocumentDelegate = null;
            m_VBAResetDelegate = null;
        }

        public void ActiveViewChanged()
        {
            // A sink made for another event has this delegate null, so it ignores the call.
            if (m_ActiveViewChangedDelegate != null)
            {
                m_ActiveViewChangedDelegate();
                return;
            }
        }

        /// <summary>
        /// The handler's answer goes back to the host. Each sink answers separately, so two
        /// context-menu handlers produce two answers.
        /// </summary>
        public bool OnContextMenu(int x, int y)
        {
            if (m_OnContextMenuDelegate != null)
                return m_OnContextMenuDelegate(x, y);

            // Every sink advised for some other event returns false when the host raises the
            // context menu.
            return false;
        }

        public void NewDocument()
        {
            if (m_NewDocumentDelegate != null)
            {
                m_NewDocumentDelegate();
                return;
            }
        }

        public void OpenDocument()
        {
            if (m_OpenDocumentDelegate != null)
            {
                m_OpenDocumentDelegate();
                return;
            }
        }

        public void CloseDocument()
        {
            if (m_CloseDocumentDelegate != null)
            {
                m_CloseDocumentDelegate();
                return;
            }
        }

        public void VBAReset()
        {
            // Forwarded only if this sink was created by add_VBAReset. Otherwise the call does
            // nothing.
            if (m_VBAResetDelegate != null)
            {
                m_VBAResetDelegate();
                return;
            }
        }

        #region Sink Helper Data
        /// <summary>
        /// Per sink, only the field for the event its add method handled is assigned, and remove
        /// compares against that field.
        /// </summary>
        public IGxDocumentEventsDisp_ActiveViewChangedEventHandler m_ActiveViewChangedDelegate;
        public IGxDocumentEventsDisp_OnContextMenuEventHandler m_OnContextMenuDelegate;
        public IGxDocumentEventsDisp_NewDocumentEventHandler m_NewDocumentDelegate;
        public IGxDocumentEventsDisp_OpenDocumentEventHandler m_OpenDocumentDelegate;
        public IGxDocumentEventsDisp_CloseDocumentEventHandler m_CloseDocumentDelegate;
        public IGxDocumentEventsDisp_VBAResetEventHandler m_VBAResetDelegate;
        /// <summary>
        /// Cookie from Advise, which remove passes to Unadvise to detach this sink alone.
        /// </summary>
        public int m_dwCookie;
        #endregion
    }

    //------------------------------------------------------------------------------------
    // Default Event Provider
    //------------------------------------------------------------------------------------
    internal sealed partial class IGxDocumentEventsDisp_EventProvider : ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_Event, IDisposable
    {
        #region "Member Variables" Code

        /// <summary>
        /// Set once by the constructor. Only Init reads it, each time the connection point has to
        /// be looked up again.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sinks in the order they were added. Null before the first add and after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null before the first add and after the last remove. Add tests it to decide whether Init
        /// must run.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Both fields are reset together, so a new list is created each time the connection point
        /// is reopened.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // Interface ID the host is asked about in FindConnectionPoint.
            Guid guid = new Guid(new byte[] { 0xe7,0xd4, 0xd, 0x9d, 0xe7, 0x62, 0xd2, 0x11, 0x8d, 0x47, 0x8, 0x0, 0x9, 0xee, 0x4e, 0x51});

            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }
        #endregion

        #region "Implement Event " Code
        public void add_ActiveViewChanged(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_ActiveViewChangedEventHandler handler)
        {
			// Every add and remove here takes this same lock, so the sink list and the connection
			// point change together.
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEventsDisp_SinkHelper aSinkHelper = new IGxDocumentEventsDisp_SinkHelper();
            int cookie;
            // If Advise throws, the finally still releases the lock and the sink never enters the
            // list.
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // Only the active-view delegate is set, so this sink reacts to no other event.
            aSinkHelper.m_ActiveViewChangedDelegate += handler;
            // Adding the same handler twice gives two sinks and two calls per event. Each remove
            // detaches one of them.
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        /// <summary>
        /// Detaches the first sink whose handler equals the one given. Delegate equality compares target and
        /// method, so a new delegate for the same method matches. Removing a handler that was never
        /// added, or removing before any add, does nothing.
        /// </summary>
        public void remove_ActiveViewChanged(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_ActiveViewChangedEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            // Count is read before removal. The loop stops at the first match, so no index shifts
            // under it.
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEventsDisp_SinkHelper aSinkHelper = (IGxDocumentEventsDisp_SinkHelper)m_aEventSinkHelpers[i];

                if ((aSinkHelper.m_ActiveViewChangedDelegate != null) && (aSinkHelper.m_ActiveViewChangedDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    // A count of 1 means the removed sink was the last. The connection point is
                    // released and both fields are nulled, so the next add calls Init again.
                    if (count == 1)
                    { 
						System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						}
                    break;
                }
            }
            }//if (m_aEventSinkHelpers != null)
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        /// <summary>
        /// Each context-menu handler gets its own sink, so the host calls OnContextMenu once per
        /// handler.
        /// </summary>
        public void add_OnContextMenu(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_OnContextMenuEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEventsDisp_SinkHelper aSinkHelper = new IGxDocumentEventsDisp_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // The handler's bool return becomes the sink's return value to the host.
            aSinkHelper.m_OnContextMenuDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_OnContextMenu(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_OnContextMenuEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            // Sinks for other events hold a null context-menu delegate and are skipped, so only a
            // sink made by add_OnContextMenu can match.
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEventsDisp_SinkHelper aSinkHelper = (IGxDocumentEventsDisp_SinkHelper)m_aEventSinkHelpers[i];

                if ((aSinkHelper.m_OnContextMenuDelegate != null) && (aSinkHelper.m_OnContextMenuDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    // Unadvise uses the cookie kept on the sink and runs before any release of the
                    // connection point.
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    if (count == 1)
                    { 
						System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						}
                    break;
                }
            }
            }//if (m_aEventSinkHelpers != null)
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void add_NewDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_NewDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEventsDisp_SinkHelper aSinkHelper = new IGxDocumentEventsDisp_SinkHelper();
            int cookie;
            // The delegate is assigned only after Advise returns, so an event the host raises in
            // that gap finds no handler.
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            aSinkHelper.m_NewDocumentDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_NewDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_NewDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEventsDisp_SinkHelper aSinkHelper = (IGxDocumentEventsDisp_SinkHelper)m_aEventSinkHelpers[i];

                // Only sinks created by add_NewDocument carry this delegate, so handlers for other
                // events are never detached here.
                if ((aSinkHelper.m_NewDocumentDelegate != null) && (aSinkHelper.m_NewDocumentDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    // When sinks for other events remain, count is above 1 and the shared
                    // connection point stays open for them.
                    if (count == 1)
                    { 
						System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						}
                    break;
                }
            }
            }//if (m_aEventSinkHelpers != null)
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void add_OpenDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_OpenDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEventsDisp_SinkHelper aSinkHelper = new IGxDocumentEventsDisp_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // The sink enters the list only after Advise succeeds, so the list holds only sinks
            // with a valid cookie.
            aSinkHelper.m_OpenDocumentDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_OpenDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_OpenDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEventsDisp_SinkHelper aSinkHelper = (IGxDocumentEventsDisp_SinkHelper)m_aEventSinkHelpers[i];

                if ((aSinkHelper.m_OpenDocumentDelegate != null) && (aSinkHelper.m_OpenDocumentDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    // Removing the sole remaining open-document sink also ends every connection
                    // this provider holds, because the list is then empty.
                    if (count == 1)
                    { 
						System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						}
                    break;
                }
            }
            }//if (m_aEventSinkHelpers != null)
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void add_CloseDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_CloseDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEventsDisp_SinkHelper aSinkHelper = new IGxDocumentEventsDisp_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // One sink per call: three close-document handlers mean three advised sinks and three
            // host calls per close.
            aSinkHelper.m_CloseDocumentDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_CloseDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_CloseDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEventsDisp_SinkHelper aSinkHelper = (IGxDocumentEventsDisp_SinkHelper)m_aEventSinkHelpers[i];

                if ((aSinkHelper.m_CloseDocumentDelegate != null) && (aSinkHelper.m_CloseDocumentDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    // The sink is already out of the list and unadvised here, whether or not the
                    // connection point is released.
                    if (count == 1)
                    { 
						System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						}
                    break;
                }
            }
            }//if (m_aEventSinkHelpers != null)
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void add_VBAReset(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_VBAResetEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEventsDisp_SinkHelper aSinkHelper = new IGxDocumentEventsDisp_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // Same pattern as the other adds, setting only the VBA-reset delegate.
            aSinkHelper.m_VBAResetDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_VBAReset(ESRI.ArcGIS.ArcCatalog.IGxDocumentEventsDisp_VBAResetEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEventsDisp_SinkHelper aSinkHelper = (IGxDocumentEventsDisp_SinkHelper)m_aEventSinkHelpers[i];

                if ((aSinkHelper.m_VBAResetDelegate != null) && (aSinkHelper.m_VBAResetDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    if (count == 1)
                    { 
						// ReleaseComObject drops the runtime's reference to the connection point,
						// and the field is nulled right after so no later call reaches the
						// released wrapper.
						System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
						m_ConnectionPoint = null;
						m_aEventSinkHelpers = null;
						}
                    break;
                }
            }
            }//if (m_aEventSinkHelpers != null)
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }


        #endregion

        #region Constructor, Destructor, and Dispose
        /// <summary>
        /// The argument must implement IConnectionPointContainer or the cast throws InvalidCastException.
        /// Nothing is connected to the host until the first add.
        /// </summary>
        public IGxDocumentEventsDisp_EventProvider(Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        public void Dispose()
        {
                // Finalize is invoked through reflection, then finalization is suppressed so the
                // garbage collector does not run it a second time.
                typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
                System.GC.SuppressFinalize(this);
        }

        #endregion
    }
}
