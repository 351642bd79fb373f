/*
 * Subscribes .NET delegates to a COM control's event interface by giving each subscriber its own
 * sink helper, which is advised at the control's connection point and kept in a list together with
 * the cookie that Advise returns. The connection point is looked up on the first add call through
 * Init, using the container stored by the constructor. Each remove call finds a helper by its
 * delegate, unadvises it, and drops it from the list. When the last helper goes, the connection
 * point is released and both fields are nulled, so the next add call starts over from Init. Every
 * add and remove method locks on the provider instance. Dispose calls Finalize directly and then
 * suppresses the finalizer.
 */
namespace gardaLor
{
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;

    // Provides access to class AR View Events
    sealed partial class IARControlEvents_EventProvider : IARControlEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Container managing connection points for external components
        /// </summary>
        /// <remarks>Provides access to the container the provider "wraps"</remarks>
        private IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// List of EventSinkHelpers monitoring connections for external components
        /// </summary>
        /// <remarks>
        /// ArrayList containing the EventSinkHelpers, each registered at the connection point
        /// with its own cookie and holding the delegate of one subscriber
        /// </remarks>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// The connection point connecting to the external component
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Method that "initializes" our provider: it looks up the connection point for the
        /// event interface in the container and creates the list of sink helpers.
        /// This method is called by the add methods when no connection point is held yet.
        /// </summary>
        private void Init()
        {
            // The variable starts null only as a placeholder. FindConnectionPoint fills it through
            // its out parameter, so this initial value is never read.
            IConnectionPoint pConnectionPoint = null; ;
            // IID of the event dispinterface
            System.Guid IID_IARControlEvents = new System.Guid(0x75a015aa, 0x613a, 0x42f9, 0xb1, 0xc5, 0x27, 0xc3, 0xd5, 0xf, 0xe9, 0x5e);
            // The IID goes by ref because the interop signature takes it that way, and the
            // container returns the connection point for that outgoing interface. If this call
            // throws, the two assignments below never run, so m_ConnectionPoint stays null and the
            // next add call tries Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_IARControlEvents, out pConnectionPoint);

            // The add methods test this field against null to decide whether to run Init. It is
            // set together with a fresh list, so the two fields are either both set or both null,
            // and the remove methods rely on this when they test only the list.
            m_ConnectionPoint = pConnectionPoint;
            // Init creates a new, empty list every time it runs. After the last subscriber is
            // removed, both fields are nulled, and a later add comes back here and starts again
            // from zero helpers.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Adds a new delegate of type <see cref="IARControlEvents_OnMouseDownEventHandler"/> to the list of EventSinkHelpers.
        /// </summary>
        /// <param name="handler">delegate of type <see cref="IARControlEvents_OnMouseDownEventHandler"/></param>
        public void add_OnMouseDown(IARControlEvents_OnMouseDownEventHandler handler)
        {
            // Locking the instance makes the null check, Init, Advise and the list append one step
            // for other add and remove calls. Without the lock, two first subscribers could both
            // run Init, and the list of one of them would be replaced together with its helper.
            lock (this)
            {
                // The setup is lazy: the connection point is looked up only when the first handler
                // of any event is added, so a provider with no subscribers holds no connection
                // point.
                if (m_ConnectionPoint == null) Init();
                // Establish a connection to the connection point
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                // Advise returns the cookie through its out parameter, so this zero is
                // overwritten.
                int iCookie = 0;
                // Each subscriber gets its own sink object and its own Advise call, so the control
                // holds one connection per handler. Adding three handlers, for any mix of events,
                // gives three helpers with three cookies in the list, all on the same connection
                // point.
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                // The cookie is kept on the helper because Unadvise needs it to end this
                // connection and no other when the handler is removed.
                pSinkHelper.m_dwCookie = iCookie;
                // Only this event's delegate field is filled on the new helper. The remove methods
                // match helpers by that field, so removing a mouse-down handler never matches a
                // helper created for another event.
                pSinkHelper.m_OnMouseDownDelegate = handler;
                // The helper is added only after Advise has returned. If Advise throws, the list
                // does not change, although Init may already have run.
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This method removes a delegate of type <see cref="IARControlEvents_OnMouseDownEventHandler"/>
        /// </summary>
        /// <param name="handler">Delegate of type <see cref="IARControlEvents_OnMouseDownEventHandler"/></param>
        public void remove_OnMouseDown(IARControlEvents_OnMouseDownEventHandler handler)
        {
            // This takes the same lock as the add methods, so a removal cannot run while an add is
            // between Advise and the list append.
            lock (this)
            {
                // A null list means that no handler has been added since construction, or since
                // the last one was removed. The call then does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    // The count is read once, before the loop. The loop breaks right after its one
                    // RemoveAt, so the old bound is never used on the shortened list.
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        // Every entry is a helper created by one of the add methods, so the cast
                        // holds.
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate equality compares the target object and the method, so a new
                        // delegate built from the same instance and method as the one added still
                        // matches. Only the first match is removed, so a handler that was added
                        // twice needs two remove calls.
                        if ((pSink.m_OnMouseDownDelegate != null) && (pSink.m_OnMouseDownDelegate.Equals(handler)))
                        {
                            // Unsubscribe the delegate
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise uses the cookie from the matching Advise and ends only this
                            // helper's connection. The other helpers on the same connection point
                            // stay advised.
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            // If the arrayList is now empty we will release the connectionPoint
                            // and set our members to be null
                            if (iCount == 1)
                            {
                                // iCount is the size before the removal, so 1 means the list is
                                // now empty. The COM reference to the connection point is released
                                // here, and the container kept by the constructor lets a later add
                                // find the connection point again through Init.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                // Nulling the connection point makes the next add call run Init.
                                // Nulling the list makes the remove methods return at once until
                                // then.
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Leaving the loop here limits the removal to one subscriber per call.
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This follows the same subscription steps as add_OnMouseDown, but stores the handler in
        /// the before-draw field of a fresh helper.
        /// </summary>
        public void add_OnBeforeScreenDraw(IARControlEvents_OnBeforeScreenDrawEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                // Suppose one mouse-down handler is already subscribed. This Advise then opens a
                // second connection on the same connection point, and the list grows from one
                // helper to two.
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnBeforeScreenDrawDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This mirrors remove_OnMouseDown for the before-draw field. A handler that was never
        /// added for this event leaves the list and the connection untouched.
        /// </summary>
        public void remove_OnBeforeScreenDraw(IARControlEvents_OnBeforeScreenDrawEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Helpers made for other events have this field null, and the null test
                        // skips them before Equals is called.
                        if ((pSink.m_OnBeforeScreenDrawDelegate != null) && (pSink.m_OnBeforeScreenDrawDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            // Suppose the list holds two helpers, one for mouse-down and this one.
                            // iCount is then 2, so only this cookie is unadvised, and the
                            // connection point stays held for the mouse-down helper.
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// An after-draw handler is subscribed the same way. If an earlier add already ran Init,
        /// its connection point is reused without a new lookup.
        /// </summary>
        public void add_OnAfterScreenDraw(IARControlEvents_OnAfterScreenDrawEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnAfterScreenDrawDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This removes the first helper whose after-draw delegate equals the handler and leaves
        /// any later equal ones in place.
        /// </summary>
        public void remove_OnAfterScreenDraw(IARControlEvents_OnAfterScreenDrawEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnAfterScreenDrawDelegate != null) && (pSink.m_OnAfterScreenDrawDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            // Suppose this helper was the only one, so iCount is 1. After
                            // Unadvise, the connection point is released and both fields are
                            // nulled, so adding any handler afterwards runs Init again.
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Each call creates a new helper even when an equal handler is already subscribed. After
        /// two calls with the same handler, the list holds two helpers for it, each with its own
        /// cookie.
        /// </summary>
        public void add_OnDocumentLoaded(IARControlEvents_OnDocumentLoadedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnDocumentLoadedDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This removal looks only at the document-loaded field of each helper, and it returns
        /// silently when no helper matches.
        /// </summary>
        public void remove_OnDocumentLoaded(IARControlEvents_OnDocumentLoadedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnDocumentLoadedDelegate != null) && (pSink.m_OnDocumentLoadedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // The helper is already out of the list when Unadvise runs. If
                            // Unadvise throws, the list stays one shorter and the release step
                            // below is not reached.
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The lock is taken before the null check, so the lazy Init runs once each time the list
        /// goes from empty to non-empty.
        /// </summary>
        public void add_OnDocumentUnloaded(IARControlEvents_OnDocumentUnloadedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnDocumentUnloadedDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This takes the same steps as the other remove methods, matching on the document-unloaded
        /// field only.
        /// </summary>
        public void remove_OnDocumentUnloaded(IARControlEvents_OnDocumentUnloadedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnDocumentUnloadedDelegate != null) && (pSink.m_OnDocumentUnloadedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The focus-map-changed subscription creates one helper and one connection per call, like
        /// every other add method here.
        /// </summary>
        public void add_OnFocusARMapChanged(IARControlEvents_OnFocusARMapChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnFocusARMapChangedDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// A call with a handler that is not subscribed scans the whole list and changes nothing.
        /// </summary>
        public void remove_OnFocusARMapChanged(IARControlEvents_OnFocusARMapChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnFocusARMapChangedDelegate != null) && (pSink.m_OnFocusARMapChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            // Suppose the list started with three helpers. iCount is then 3, so
                            // removing this one keeps the connection point, and two helpers remain
                            // advised.
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This subscribes a current-view-changed handler. The delegate field is set after Advise,
        /// on the same helper that was registered.
        /// </summary>
        public void add_OnCurrentViewChanged(IARControlEvents_OnCurrentViewChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnCurrentViewChangedDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// Only helpers whose current-view-changed field equals the handler are candidates, and the
        /// first one in list order is removed.
        /// </summary>
        public void remove_OnCurrentViewChanged(IARControlEvents_OnCurrentViewChangedEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnCurrentViewChangedDelegate != null) && (pSink.m_OnCurrentViewChangedDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This subscribes a mouse-up handler with its own sink and cookie, independent of any
        /// mouse-down subscription.
        /// </summary>
        public void add_OnMouseUp(IARControlEvents_OnMouseUpEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnMouseUpDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// Removing a mouse-up handler never touches mouse-down helpers, even when the same method
        /// was subscribed to both events, because each helper has only its own event's field set.
        /// </summary>
        public void remove_OnMouseUp(IARControlEvents_OnMouseUpEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnMouseUpDelegate != null) && (pSink.m_OnMouseUpDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This subscribes a mouse-move handler, running Init first when no connection point is
        /// held.
        /// </summary>
        public void add_OnMouseMove(IARControlEvents_OnMouseMoveEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnMouseMoveDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This removes one mouse-move subscription per call and releases the connection point when
        /// it was the last helper of any event.
        /// </summary>
        public void remove_OnMouseMove(IARControlEvents_OnMouseMoveEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnMouseMoveDelegate != null) && (pSink.m_OnMouseMoveDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This subscribes a double-click handler in a new helper that is appended at the end of
        /// the list.
        /// </summary>
        public void add_OnDoubleClick(IARControlEvents_OnDoubleClickEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnDoubleClickDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// The list is searched from index 0, so among equal double-click handlers, the one added
        /// earliest is removed first.
        /// </summary>
        public void remove_OnDoubleClick(IARControlEvents_OnDoubleClickEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnDoubleClickDelegate != null) && (pSink.m_OnDoubleClickDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This subscribes a key-down handler. Advise runs under the lock, so no removal can
        /// release the connection point during the call.
        /// </summary>
        public void add_OnKeyDown(IARControlEvents_OnKeyDownEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnKeyDownDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This takes the same removal steps for the key-down field. After the last helper is gone,
        /// a further call finds the list null and returns.
        /// </summary>
        public void remove_OnKeyDown(IARControlEvents_OnKeyDownEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnKeyDownDelegate != null) && (pSink.m_OnKeyDownDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This subscribes a key-up handler in the same way as the other add methods.
        /// </summary>
        public void add_OnKeyUp(IARControlEvents_OnKeyUpEventHandler handler)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnKeyUpDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This removes one key-up subscription. iCount is taken before RemoveAt, so the test for
        /// the last helper below sees the old size.
        /// </summary>
        public void remove_OnKeyUp(IARControlEvents_OnKeyUpEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnKeyUpDelegate != null) && (pSink.m_OnKeyUpDelegate.Equals(handler)))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Adds a new delegate of type <see cref="IARControlEvents_OnActionEventHandler"/> to the list of EventSinkHelpers.
        /// </summary>
        /// <param name="handler">delegate of type <see cref="IARControlEvents_OnActionEventHandler"/></param>
        public void add_OnAction(IARControlEvents_OnActionEventHandler handler)
        {
            // The steps are the same as in the other add methods, with the handler stored in the
            // action field of the new helper.
            lock (this)
            {
                if (m_ConnectionPoint == null) Init();
                // Establish a connection to the connection point
                IARControlEvents_SinkHelper pSinkHelper = new IARControlEvents_SinkHelper();
                int iCookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out iCookie);
                pSinkHelper.m_dwCookie = iCookie;
                pSinkHelper.m_OnActionDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        /// <summary>
        /// This method removes a delegate of type <see cref="IARControlEvents_OnActionEventHandler"/>
        /// </summary>
        /// <param name="handler">Delegate of type <see cref="IARControlEvents_OnActionEventHandler"/></param>
        public void remove_OnAction(IARControlEvents_OnActionEventHandler handler)
        {
            // The action delegate is matched with Equals after the null check, so helpers for
            // other events are passed over.
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int iCount = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < iCount; i++)
                    {
                        IARControlEvents_SinkHelper pSink = (IARControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_OnActionDelegate != null) && (pSink.m_OnActionDelegate.Equals(handler)))
                        {
                            // Unsubscribe the delegate
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(pSink.m_dwCookie);
                            // If the arrayList is now empty we will release the connectionPoint
                            // and set our members to be null
                            if (iCount == 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// This constructor takes a COM object as a parameter and casts it as
        /// the connection point container so we can use its methods and access its members.
        /// </summary>
        /// <param name="connectionPointContainer">The COM object acting as connection point container</param>
        public IARControlEvents_EventProvider(System.Object connectionPointContainer)
        {
            // For a COM object, this cast asks the object for the connection point container
            // interface and throws InvalidCastException if it does not have one. Only the
            // container is stored here, and the connection point itself is looked up later by
            // Init.
            m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Runs the provider's finalization and suppresses the later finalizer call.
        /// </summary>
        public void Dispose()
        {
            // Finalize is called directly as an ordinary method, so its work runs during Dispose.
            Finalize();
            // After that call, SuppressFinalize keeps the garbage collector from running the
            // finalizer for this object a second time.
            System.GC.SuppressFinalize(this);
        }
    }
}
