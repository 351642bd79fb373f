/*
 * Routes the host's document events (active view change, context menu, new, open and close
 * document) to .NET delegates, one COM sink per added handler. The provider finds the connection
 * point lazily through the container given to its constructor, advises each new sink and keeps it
 * with its cookie in a list. A remove unadvises the first sink holding an equal delegate and, once
 * the list empties, releases the connection point. The context-menu event reports back through a
 * by-reference flag instead of a return value. All add and remove calls serialize on a lock taken
 * on the provider.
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
    public sealed class IGxDocumentEvents_SinkHelper : ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents
    {
        /// <summary>
        /// Created only by the add methods, each of which assigns one delegate after advising the
        /// sink.
        /// </summary>
        internal IGxDocumentEvents_SinkHelper()
        {
            m_dwCookie = 0;

            m_ActiveViewChangedDelegate = null;
            m_OnContextMenuDelegate = null;
            m_NewDocumentDelegate = null;
            m_OpenDocumentDelegate = null;
            m_CloseDocumentDelegate = null;
        }

        public void ActiveViewChanged()
        {
            // Sinks made for other events have this delegate null and let the call fall through.
            if (m_ActiveViewChangedDelegate != null)
            {
                m_ActiveViewChangedDelegate();
                return;
            }
        }

        /// <summary>
        /// handled is passed on as an out argument, so the handler must assign it, and that value goes
        /// back to the host. With no handler, handled keeps what the host passed in.
        /// </summary>
        public void OnContextMenu(int x, int y, ref bool handled)
        {
            if (m_OnContextMenuDelegate != null)
            {
                m_OnContextMenuDelegate(x, y, out handled);
                return;
            }
        }

        public void NewDocument()
        {
            // Only a sink made by add_NewDocument has this delegate. The host's call to every
            // other sink does nothing.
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

        #region Sink Helper Data
        /// <summary>
        /// Per sink, only the field matching the add method that created it is ever set.
        /// </summary>
        public IGxDocumentEvents_ActiveViewChangedEventHandler m_ActiveViewChangedDelegate;
        public IGxDocumentEvents_OnContextMenuEventHandler m_OnContextMenuDelegate;
        public IGxDocumentEvents_NewDocumentEventHandler m_NewDocumentDelegate;
        public IGxDocumentEvents_OpenDocumentEventHandler m_OpenDocumentDelegate;
        public IGxDocumentEvents_CloseDocumentEventHandler m_CloseDocumentDelegate;
        /// <summary>
        /// Zero until Advise returns. Remove passes it to Unadvise.
        /// </summary>
        public int m_dwCookie;
        #endregion
    }

    //------------------------------------------------------------------------------------
    // Default Event Provider
    //------------------------------------------------------------------------------------
    internal sealed partial class IGxDocumentEvents_EventProvider : ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_Event, IDisposable
    {
        #region "Member Variables" Code

        /// <summary>
        /// Assigned once in the constructor and used by Init whenever the connection point must be
        /// found again.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null until the first add and again after the last sink is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// A null value here is what makes the next add call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only when no connection point is held. It replaces the sink list with a new, empty
        /// one.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // Interface ID of the outgoing event interface looked up on the container.
            Guid guid = new Guid(new byte[] { 0x9c,0xb6, 0xa4, 0xc7, 0xe7, 0x62, 0xd2, 0x11, 0x8d, 0x47, 0x8, 0x0, 0x9, 0xee, 0x4e, 0x51});

            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }
        #endregion

        #region "Implement Event " Code
        public void add_ActiveViewChanged(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_ActiveViewChangedEventHandler handler)
        {
			// One lock on the provider guards both the connection point and the sink list across
			// all adds and removes.
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEvents_SinkHelper aSinkHelper = new IGxDocumentEvents_SinkHelper();
            int cookie;
            // The host may call the sink as soon as this returns. The cookie is kept on the sink
            // for Unadvise.
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            aSinkHelper.m_ActiveViewChangedDelegate += handler;
            // Two adds of one handler give two sinks, so the handler runs twice per event until
            // both are removed.
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        /// <summary>
        /// Removes only the first sink whose handler equals the one given. An unknown handler, or a remove
        /// before any add, leaves everything as it was.
        /// </summary>
        public void remove_ActiveViewChanged(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_ActiveViewChangedEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEvents_SinkHelper aSinkHelper = (IGxDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];

                if ((aSinkHelper.m_ActiveViewChangedDelegate != null) && (aSinkHelper.m_ActiveViewChangedDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    // Count was taken before RemoveAt, so 1 means the last sink just left. The
                    // connection point is released and both fields are nulled.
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
        /// handler, each call with its own handled argument.
        /// </summary>
        public void add_OnContextMenu(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_OnContextMenuEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEvents_SinkHelper aSinkHelper = new IGxDocumentEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // A null handler leaves the delegate null, so that sink forwards nothing and remove
            // never matches it.
            aSinkHelper.m_OnContextMenuDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_OnContextMenu(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_OnContextMenuEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEvents_SinkHelper aSinkHelper = (IGxDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];

                // Sinks for other events carry a null context-menu delegate and are skipped.
                if ((aSinkHelper.m_OnContextMenuDelegate != null) && (aSinkHelper.m_OnContextMenuDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    if (count == 1)
                    { 
						// Released only after Unadvise of the last sink, so no connection is left
						// open on it.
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

        public void add_NewDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_NewDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEvents_SinkHelper aSinkHelper = new IGxDocumentEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // Only the new-document delegate is assigned, so this sink ignores every other event.
            aSinkHelper.m_NewDocumentDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_NewDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_NewDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEvents_SinkHelper aSinkHelper = (IGxDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];

                // The first equal delegate wins. With duplicates, later sinks for the same handler
                // stay advised.
                if ((aSinkHelper.m_NewDocumentDelegate != null) && (aSinkHelper.m_NewDocumentDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    if (count == 1)
                    { 
						// If other sinks remain, count exceeds 1 and the connection point is kept
						// for them.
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

        public void add_OpenDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_OpenDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEvents_SinkHelper aSinkHelper = new IGxDocumentEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // The sink is listed only after Advise succeeds, so each listed sink holds a valid
            // cookie.
            aSinkHelper.m_OpenDocumentDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_OpenDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_OpenDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEvents_SinkHelper aSinkHelper = (IGxDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];

                if ((aSinkHelper.m_OpenDocumentDelegate != null) && (aSinkHelper.m_OpenDocumentDelegate.Equals(handler)))
                {
                    // RemoveAt comes before Unadvise. The loop then breaks, so the shrunken list
                    // is never indexed again.
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    if (count == 1)
                    { 
						// After this, a later add calls Init and looks up the connection point
						// afresh.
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

        public void add_CloseDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_CloseDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
            if (m_ConnectionPoint == null)
                Init();

            IGxDocumentEvents_SinkHelper aSinkHelper = new IGxDocumentEvents_SinkHelper();
            int cookie;
            m_ConnectionPoint.Advise(aSinkHelper, out cookie);
            aSinkHelper.m_dwCookie = cookie;
            // Three close-document handlers mean three sinks, and the host calls CloseDocument on
            // each.
            aSinkHelper.m_CloseDocumentDelegate += handler;
            m_aEventSinkHelpers.Add(aSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
        }

        public void remove_CloseDocument(ESRI.ArcGIS.ArcCatalog.IGxDocumentEvents_CloseDocumentEventHandler handler)
        {
			System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
            int count = m_aEventSinkHelpers.Count;
            for (int i = 0; i < count; i++)
            {
                IGxDocumentEvents_SinkHelper aSinkHelper = (IGxDocumentEvents_SinkHelper)m_aEventSinkHelpers[i];

                // Only sinks made by add_CloseDocument can match here.
                if ((aSinkHelper.m_CloseDocumentDelegate != null) && (aSinkHelper.m_CloseDocumentDelegate.Equals(handler)))
                {
                    m_aEventSinkHelpers.RemoveAt(i);
                    m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);
                    if (count == 1)
                    { 
						// The field is nulled right after the release so no later call reaches the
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
        /// The argument must implement IConnectionPointContainer or the cast throws.
        /// </summary>
        public IGxDocumentEvents_EventProvider(Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        public void Dispose()
        {
                // C# code cannot call Finalize directly, so it is invoked by reflection.
                // SuppressFinalize then stops the garbage collector from finalizing this object
                // again.
                typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
                System.GC.SuppressFinalize(this);
        }

        #endregion
    }
}
