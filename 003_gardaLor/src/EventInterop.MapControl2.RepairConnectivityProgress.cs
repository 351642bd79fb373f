/*
 * Bridges COM connection-point events to .NET delegates. One provider wraps a COM object's
 * connection point container. For each subscription it creates a sink helper, advises it on the
 * connection point, and keeps it with its cookie in one shared list. Every add_ accessor finds the
 * connection point through Init on first use. Every remove_ accessor unadvises the first sink
 * whose matching delegate equals the handler, and releases the connection point when the last sink
 * of any kind is gone, so the next add starts over. A second sink class forwards progress
 * callbacks to optional delegates.
 */
namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    internal sealed partial class IMapControlEvents2_EventProvider : IMapControlEvents2_Event, System.IDisposable
    {
        /// <summary>
        /// Source object passed to the constructor. Init asks it for the connection point each time
        /// the provider goes from no subscriptions to one.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one entry per live subscription, mixing sinks for every event kind. It is null
        /// before the first add and after the last remove, and Init creates it together with
        /// m_ConnectionPoint.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means no subscription is active. The add_ accessors test it to decide whether Init
        /// must run, and the remove_ accessors release it and set it to null when the last sink
        /// goes.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the events interface named by the fixed IID and starts
        /// an empty sink list. It runs only under the instance lock, from an add_ accessor, when
        /// m_ConnectionPoint is null. If FindConnectionPoint throws, neither field is assigned and
        /// the next add tries again.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            // The IID handed to FindConnectionPoint; the Guid(byte[]) constructor takes exactly 16
            // bytes.
            System.Guid connectionPointIID = new System.Guid(new byte[] { 161, 188, 61, 66, 230, 183, 213, 17, 169, 222, 0, 16, 75, 182, 252, 28 });
            m_ConnectionPointContainer.FindConnectionPoint(ref connectionPointIID, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // This runs only when m_ConnectionPoint is null, and the remove_ accessors clear both
            // fields together. Each new connection point therefore starts with its own empty list.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Subscribes a mouse-down handler by giving it its own sink helper and its own Advise
        /// call. Adding the same delegate twice produces two sinks and two cookies, and each remove
        /// call takes away one of them.
        /// </summary>
        public void add_OnMouseDown(IMapControlEvents2_OnMouseDownEventHandler handler)
        {
            // Every add_ and remove_ accessor locks this same object, so subscription changes of
            // different event kinds never interleave.
            System.Threading.Monitor.Enter(this);
            try
            {
                // This is the first subscription of any kind, or the first after the last one was
                // removed, so the provider connects now.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                // Advise registers the sink with the COM source and returns the cookie that
                // Unadvise needs later. If it throws, the sink is never stored, and the finally
                // block still releases the lock.
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                // The cookie is kept on the sink itself. The remove_ accessors find sinks by
                // delegate, then use this cookie to end exactly that registration.
                sinkHelper.m_dwCookie = pdwCookie;
                // Only the mouse-down field is set on this sink. Remove accessors for other event
                // kinds skip it, because their delegate field on it is null.
                sinkHelper.m_OnMouseDownDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                // Exit sits in finally, so the lock is released even when Init or Advise throws.
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes one mouse-down handler. It scans the shared list for the first sink whose
        /// mouse-down delegate equals the handler, then removes and unadvises only that sink. A
        /// handler that was never added, a null handler, or a call made before any add does
        /// nothing.
        /// </summary>
        public void remove_OnMouseDown(IMapControlEvents2_OnMouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The list is null until the first add and again after the last remove, so this
                // check guards calls that have nothing to remove.
                if (m_aEventSinkHelpers != null)
                {
                    // The count is taken before any removal. The loop breaks right after removing,
                    // so the shrinking list never lets the index run past its end.
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        // Delegate equality compares target and method. A handler built again from
                        // the same instance method therefore matches the one originally added.
                        if ((sinkHelper.m_OnMouseDownDelegate != null) && (sinkHelper.m_OnMouseDownDelegate.Equals(handler)))
                        {
                            // The sink leaves the list first; its cookie then ends the COM
                            // registration.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // limit is the count before RemoveAt, so a value of 1 means the list
                            // is now empty. Example: with one mouse-down sink and one key-up sink,
                            // limit is 2 here and the connection point stays. Removing the key-up
                            // sink afterwards sees limit 1 and releases it.
                            if (limit == 1)
                            {
                                // ReleaseComObject drops the wrapper's reference to the connection
                                // point. Setting both fields to null then makes the next add run
                                // Init and obtain a new connection point.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Only the first match is removed. If the same handler was added
                            // twice, a second remove call is needed for the second sink.
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_OnMouseDown (connect if needed, create a sink, Advise,
        /// record the cookie, store the sink), keeping the handler in m_OnMouseUpDelegate.
        /// </summary>
        public void add_OnMouseUp(IMapControlEvents2_OnMouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                // This is set after Advise, with the cookie already recorded, so the list only
                // receives sinks whose Advise call returned.
                sinkHelper.m_OnMouseUpDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_OnMouseUpDelegate only. A mouse-down sink holding the same delegate object
        /// is left alone.
        /// </summary>
        public void remove_OnMouseUp(IMapControlEvents2_OnMouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnMouseUpDelegate != null) && (sinkHelper.m_OnMouseUpDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Each call adds one sink and one COM registration. Subscribing three mouse-move handlers
        /// leaves three sinks and three cookies in the list.
        /// </summary>
        public void add_OnMouseMove(IMapControlEvents2_OnMouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnMouseMoveDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the mouse-move sink for this handler. Example: with three mouse-move sinks and
        /// nothing else, limit is 3, so the connection point is kept after this call.
        /// </summary>
        public void remove_OnMouseMove(IMapControlEvents2_OnMouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnMouseMoveDelegate != null) && (sinkHelper.m_OnMouseMoveDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a double-click handler. When no connection point exists yet, Init runs first
        /// under the same lock, so two threads adding at the same moment still end up sharing one
        /// connection point.
        /// </summary>
        public void add_OnDoubleClick(IMapControlEvents2_OnDoubleClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnDoubleClickDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a double-click handler. Called before any add, it finds m_aEventSinkHelpers
        /// null and returns without touching the COM object.
        /// </summary>
        public void remove_OnDoubleClick(IMapControlEvents2_OnDoubleClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnDoubleClickDelegate != null) && (sinkHelper.m_OnDoubleClickDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a selection-changed handler with a newly advised sink of its own, stored with
        /// its cookie in the shared list.
        /// </summary>
        public void add_OnSelectionChanged(IMapControlEvents2_OnSelectionChangedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnSelectionChangedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The search runs from the front. If the same handler was subscribed twice, the earlier
        /// sink is the one unadvised.
        /// </summary>
        public void remove_OnSelectionChanged(IMapControlEvents2_OnSelectionChangedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnSelectionChangedDelegate != null) && (sinkHelper.m_OnSelectionChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a view-refreshed handler. The sink joins the same list as every other event
        /// kind, so it also counts toward keeping the connection point alive.
        /// </summary>
        public void add_OnViewRefreshed(IMapControlEvents2_OnViewRefreshedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnViewRefreshedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a view-refreshed handler. Only sinks with a non-null
        /// m_OnViewRefreshedDelegate are compared, so sinks made for other events are passed over.
        /// </summary>
        public void remove_OnViewRefreshed(IMapControlEvents2_OnViewRefreshedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnViewRefreshedDelegate != null) && (sinkHelper.m_OnViewRefreshedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a before-screen-draw handler by advising a new sink and storing its cookie,
        /// in the same order as the other add_ accessors.
        /// </summary>
        public void add_OnBeforeScreenDraw(IMapControlEvents2_OnBeforeScreenDrawEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnBeforeScreenDrawDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a before-screen-draw handler. If it is the only sink left, the connection
        /// point is released as part of the same call.
        /// </summary>
        public void remove_OnBeforeScreenDraw(IMapControlEvents2_OnBeforeScreenDrawEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnBeforeScreenDrawDelegate != null) && (sinkHelper.m_OnBeforeScreenDrawDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes an after-screen-draw handler. A failing Advise leaves the list unchanged, but
        /// a connection point found by Init just before stays in place for later adds.
        /// </summary>
        public void add_OnAfterScreenDraw(IMapControlEvents2_OnAfterScreenDrawEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnAfterScreenDrawDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes an after-screen-draw handler. Example: with two after-screen-draw sinks for
        /// handlers A and B, removing B skips index 0, removes index 1 and keeps the connection
        /// point, because limit was 2.
        /// </summary>
        public void remove_OnAfterScreenDraw(IMapControlEvents2_OnAfterScreenDrawEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnAfterScreenDrawDelegate != null) && (sinkHelper.m_OnAfterScreenDrawDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes an after-draw handler by advising a newly created sink and keeping it in the
        /// list with its cookie.
        /// </summary>
        public void add_OnAfterDraw(IMapControlEvents2_OnAfterDrawEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnAfterDrawDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes an after-draw handler, matching by delegate equality and ending only that
        /// sink's COM registration.
        /// </summary>
        public void remove_OnAfterDraw(IMapControlEvents2_OnAfterDrawEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnAfterDrawDelegate != null) && (sinkHelper.m_OnAfterDrawDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes an extent-updated handler. Every call performs its own Advise, even when a
        /// sink for another event kind already exists.
        /// </summary>
        public void add_OnExtentUpdated(IMapControlEvents2_OnExtentUpdatedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnExtentUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes an extent-updated handler. A handler that is not found leaves both the list
        /// and the connection point as they were.
        /// </summary>
        public void remove_OnExtentUpdated(IMapControlEvents2_OnExtentUpdatedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnExtentUpdatedDelegate != null) && (sinkHelper.m_OnExtentUpdatedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a full-extent-updated handler by advising a new sink of its own and recording
        /// its cookie.
        /// </summary>
        public void add_OnFullExtentUpdated(IMapControlEvents2_OnFullExtentUpdatedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnFullExtentUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a full-extent-updated handler. RemoveAt happens before Unadvise, and the
        /// loop stops after the first match.
        /// </summary>
        public void remove_OnFullExtentUpdated(IMapControlEvents2_OnFullExtentUpdatedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnFullExtentUpdatedDelegate != null) && (sinkHelper.m_OnFullExtentUpdatedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes an OLE drop handler, connecting lazily if no subscription is active.
        /// </summary>
        public void add_OnOleDrop(IMapControlEvents2_OnOleDropEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnOleDropDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes an OLE drop handler. Example: if it is the single entry, limit is 1, so
        /// after Unadvise the connection point is released and both fields become null.
        /// </summary>
        public void remove_OnOleDrop(IMapControlEvents2_OnOleDropEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnOleDropDelegate != null) && (sinkHelper.m_OnOleDropDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a key-down handler. The sink is created before Advise because the COM source
        /// needs an object to call back.
        /// </summary>
        public void add_OnKeyDown(IMapControlEvents2_OnKeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnKeyDownDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a key-down handler. Key-up sinks are separate objects with their own
        /// cookies, so they stay registered.
        /// </summary>
        public void remove_OnKeyDown(IMapControlEvents2_OnKeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnKeyDownDelegate != null) && (sinkHelper.m_OnKeyDownDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a key-up handler, storing it in m_OnKeyUpDelegate on its own newly advised
        /// sink.
        /// </summary>
        public void add_OnKeyUp(IMapControlEvents2_OnKeyUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnKeyUpDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a key-up handler by delegate equality, removing at most one sink per call.
        /// </summary>
        public void remove_OnKeyUp(IMapControlEvents2_OnKeyUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnKeyUpDelegate != null) && (sinkHelper.m_OnKeyUpDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Subscribes a map-replaced handler by the same lazy-connect, Advise and store sequence
        /// used by every add_ accessor.
        /// </summary>
        public void add_OnMapReplaced(IMapControlEvents2_OnMapReplacedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IMapControlEvents2_SinkHelper sinkHelper = new IMapControlEvents2_SinkHelper();

                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OnMapReplacedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unsubscribes a map-replaced handler. Once the last sink of any kind is gone, the next
        /// add of any event calls Init again.
        /// </summary>
        public void remove_OnMapReplaced(IMapControlEvents2_OnMapReplacedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int limit = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < limit; index++)
                    {
                        IMapControlEvents2_SinkHelper sinkHelper = (IMapControlEvents2_SinkHelper)m_aEventSinkHelpers[index];
                        if ((sinkHelper.m_OnMapReplacedDelegate != null) && (sinkHelper.m_OnMapReplacedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (limit == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Only stores the source; no COM call is made until the first add. The cast to
        /// IConnectionPointContainer fails here with InvalidCastException for an object that
        /// doesn't support that interface, while a null container only fails later, inside Init.
        /// </summary>
        public IMapControlEvents2_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Hands teardown to Finalize, then calls GC.SuppressFinalize so the garbage collector does
        /// not run the finalizer again for this instance.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Receives the callbacks of the repair connectivity progress events interface and forwards
    /// each one to its own delegate field, ignoring callbacks whose delegate is null. FHidden marks
    /// the class hidden in the type library. ClassInterfaceType.None means COM sees only the
    /// implemented event interface, not a generated class interface.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class IRepairConnectivityProgressEvents_SinkHelper : ESRI.ArcGIS.Geodatabase.IRepairConnectivityProgressEvents
    {
        /// <summary>
        /// The delegate fields are public and set directly by the code that advises this sink; any
        /// combination of them may be null.
        /// </summary>
        public IRepairConnectivityProgressEvents_PutMessageEventHandler m_PutMessageDelegate;
        public IRepairConnectivityProgressEvents_MaxFeaturesEventHandler m_MaxFeaturesDelegate;
        public IRepairConnectivityProgressEvents_StepValueEventHandler m_StepValueDelegate;
        public IRepairConnectivityProgressEvents_StepEventHandler m_StepDelegate;
        /// <summary>
        /// IsCancelled consults this field; when it is null, the sink answers false.
        /// </summary>
        public IRepairConnectivityProgressEvents_IsCancelledEventHandler m_IsCancelledDelegate;
        /// <summary>
        /// Cookie from the Advise call that registered this sink, needed for Unadvise; it stays 0
        /// until set.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Passes the message text through unchanged, null included.
        /// </summary>
        public void PutMessage(string Message)
        {
            if (this.m_PutMessageDelegate != null)
            {
                this.m_PutMessageDelegate(Message);
            }
        }

        /// <summary>
        /// Passes the count through as received. No range check is made, so zero or negative values
        /// reach the handler unchanged.
        /// </summary>
        public void MaxFeatures(int MaxFeatures)
        {
            if (this.m_MaxFeaturesDelegate != null)
            {
                this.m_MaxFeaturesDelegate(MaxFeatures);
            }
        }

        /// <summary>
        /// Forwards the step size unchanged; without a subscriber the call does nothing.
        /// </summary>
        public void StepValue(int StepValue)
        {
            if (this.m_StepValueDelegate != null)
            {
                this.m_StepValueDelegate(StepValue);
            }
        }

        /// <summary>
        /// A parameterless progress tick, forwarded only when a handler is attached.
        /// </summary>
        public void Step()
        {
            if (this.m_StepDelegate != null)
            {
                this.m_StepDelegate();
            }
        }

        /// <summary>
        /// Returns the subscriber's answer. With no subscriber it returns default(bool), which is
        /// false, so cancellation is never reported.
        /// </summary>
        public bool IsCancelled()
        {
            if (this.m_IsCancelledDelegate != null)
            {
                return this.m_IsCancelledDelegate();
            }
            return default(bool);
        }

        /// <summary>
        /// Internal, so only this assembly can create the sink. Each field is reset explicitly to
        /// the same values the runtime would give it anyway.
        /// </summary>
        internal IRepairConnectivityProgressEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_PutMessageDelegate = null;
            this.m_MaxFeaturesDelegate = null;
            this.m_StepValueDelegate = null;
            this.m_StepDelegate = null;
            this.m_IsCancelledDelegate = null;
        }
    }
}
