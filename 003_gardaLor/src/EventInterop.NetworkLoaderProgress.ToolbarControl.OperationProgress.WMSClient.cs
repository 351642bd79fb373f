/*
 * Forwards COM connection-point events from several sources to .NET delegates. Each event provider
 * casts its source to IConnectionPointContainer. The first add_ call looks up one connection point
 * and starts a list. Every add_ call then creates a new sink helper, advises it to get a cookie,
 * and stores the handler on that sink. The source calls every advised sink, and each sink helper
 * shown here invokes the delegate stored for that method if it is not null. A remove_ call finds
 * the sink holding an equal delegate, unadvises it by cookie and, when it was the last sink,
 * releases the connection point so the next add_ starts over.
 */
namespace gardaLor
{
    internal sealed partial class INetworkLoaderProgress_EventProvider : INetworkLoaderProgress_Event, System.IDisposable
    {
        /// <summary>
        /// The source object cast in the constructor. Init asks it for the connection point, so it
        /// must be set before any add_ call.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per successful add_ call, for PutMessage and Step handlers alike.
        /// It is null until the first add_ and again after the last remove_, and a null list is how
        /// remove_ knows there is nothing to unsubscribe.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not yet connected or already released. The add_ methods test this field, not
        /// the list, to decide whether Init must run.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Called only under the lock from an add_ method when m_ConnectionPoint is null. It gets
        /// the connection point for one outgoing interface and an empty sink list, so later
        /// subscribers reuse both until the last remove_.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid guid;
            // Must stay exactly 16 bytes, as the Guid(byte[]) constructor requires. It must name
            // the outgoing interface that the advised sinks implement, or the lookup below fails.
            guid = new System.Guid(new byte[] { (byte)0x50, (byte)0x8B, (byte)0x35, (byte)0xAC, (byte)0x44, (byte)0xAB, (byte)0xD2, (byte)0x11, (byte)0xB2, (byte)0xBC, (byte)0x0, (byte)0x0, (byte)0xF8, (byte)0x78, (byte)0x22, (byte)0x9E });
            // The ComTypes signature returns no HRESULT, so a source that lacks this interface
            // fails here with an exception. Init then exits before either field below is assigned.
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;

            // The list is created only after the lookup succeeds, so a failed lookup leaves both
            // fields unset and the next add_ call retries Init.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Each call advises a separate sink, even for a delegate that is already subscribed, so
        /// the source calls that delegate once per subscription.
        /// </summary>
        public void add_PutMessage(INetworkLoaderProgress_PutMessageEventHandler value)
        {
            // The lock on the provider instance makes the null test, Init, Advise and the list
            // update one step. Two threads subscribing at once cannot both run Init or interleave
            // list changes.
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.INetworkLoaderProgress_SinkHelper EventSinkHelper = new gardaLor.INetworkLoaderProgress_SinkHelper();
                //Advise
                int Cookie;
                // Advise hands the sink to the source and returns the cookie that later identifies
                // this subscription to Unadvise. If Advise throws, nothing has been added to the
                // list.
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                // The handler is assigned only after Advise returns, so an event the source raises
                // in between reaches this sink before its handler field is set.
                EventSinkHelper.m_PutMessageDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Unsubscribes at most one sink: the first in list order whose PutMessage handler equals
        /// value. A handler added twice needs two calls. A value that was never added, or a call
        /// while the list is null, changes nothing.
        /// </summary>
        public void remove_PutMessage(INetworkLoaderProgress_PutMessageEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Count is captured before any removal and covers sinks for both events, so
                    // Count == 1 below means the sink being removed is the last of any kind.
                    // Example: after add_PutMessage then add_Step the list is [P, S]. Removing the
                    // PutMessage handler sees Count 2, removes P and keeps the connection point
                    // for S.
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.INetworkLoaderProgress_SinkHelper EventSinkHelper = (gardaLor.INetworkLoaderProgress_SinkHelper)m_aEventSinkHelpers[i];
                        // Sinks made by add_Step have a null PutMessage field and are skipped by
                        // the null test. Delegate Equals compares target and method, so an equal
                        // but newly created delegate still matches.
                        if (EventSinkHelper.m_PutMessageDelegate != null
                        && EventSinkHelper.m_PutMessageDelegate.Equals(value))
                        {
                            // The sink leaves the list before Unadvise runs. If Unadvise throws,
                            // the sink is already gone from the list and the connection point is
                            // kept.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            // Continuing the example, removing the Step handler next sees Count 1.
                            // The connection point is released and the list set to null, so the
                            // next add_ call runs Init again.
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            // Required: after RemoveAt the list is shorter than Count, or already
                            // null, so looping on would read past its end.
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Same steps as add_PutMessage, but the handler goes in the Step field. Both events share
        /// one list and one connection point, so a Step subscription keeps the connection alive for
        /// PutMessage handlers and the reverse.
        /// </summary>
        public void add_Step(INetworkLoaderProgress_StepEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    // Reached only when nothing is subscribed to either event on this provider.
                    Init();
                }

                //create new EventSink Helper
                gardaLor.INetworkLoaderProgress_SinkHelper EventSinkHelper = new gardaLor.INetworkLoaderProgress_SinkHelper();
                //Advise
                int Cookie;
                // Each Step subscriber gets its own sink and cookie, independent of any PutMessage
                // sinks.
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_StepDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Mirrors remove_PutMessage, but matches only sinks whose Step field holds an equal
        /// delegate.
        /// </summary>
        public void remove_Step(INetworkLoaderProgress_StepEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // As in remove_PutMessage, this count includes PutMessage sinks, so removing a
                    // Step handler keeps the connection while any PutMessage sink remains.
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.INetworkLoaderProgress_SinkHelper EventSinkHelper = (gardaLor.INetworkLoaderProgress_SinkHelper)m_aEventSinkHelpers[i];
                        if (EventSinkHelper.m_StepDelegate != null
                        && EventSinkHelper.m_StepDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            // Release happens only when this was the single sink left in the
                            // shared list.
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            // Stops after the first match; the list has shrunk or is null.
                            break;
                        }
                    }
                }
            }
        }



        /// <summary>
        /// Casts rather than testing the type, so a container that is not an
        /// IConnectionPointContainer throws InvalidCastException here. No connection is made until
        /// the first add_ call.
        /// </summary>
        public INetworkLoaderProgress_EventProvider(object container)
        {
            //store ref to connection point container
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Calls the type's Finalize method directly, then SuppressFinalize, so the runtime does
        /// not finalize this object a second time.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// The object the toolbar events connection point calls. ClassInterface None exposes only the
    /// implemented event interface to COM, and FHidden hides the type in type library browsers.
    /// Each add_ call on the toolbar provider creates its own instance and sets exactly one of the
    /// eight delegate fields, so the other seven methods on that instance do nothing.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IToolbarControlEvents_SinkHelper : ESRI.ArcGIS.Controls.IToolbarControlEvents
    {
        /// <summary>
        /// Public so the provider can assign these fields and compare them during remove_.
        /// </summary>
        public IToolbarControlEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
        public IToolbarControlEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
        public IToolbarControlEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
        public IToolbarControlEvents_OnDoubleClickEventHandler m_OnDoubleClickDelegate;
        public IToolbarControlEvents_OnKeyDownEventHandler m_OnKeyDownDelegate;
        public IToolbarControlEvents_OnKeyUpEventHandler m_OnKeyUpDelegate;
        public IToolbarControlEvents_OnItemClickEventHandler m_OnItemClickDelegate;
        public IToolbarControlEvents_OnBuddyChangedEventHandler m_OnBuddyChangedDelegate;

        /// <summary>
        /// The cookie Advise returned for this sink; remove_ methods pass it to Unadvise. It stays
        /// 0 until Advise returns.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Forwards the four arguments unchanged. The null check lets one sink type serve all eight
        /// events: a sink made for another event, or not yet given its handler, returns without
        /// effect.
        /// </summary>
        public void OnMouseDown(int button, int shift, int x, int y)
        {
            if (m_OnMouseDownDelegate != null)
                m_OnMouseDownDelegate(button, shift, x, y);
            return;
        }

        /// <summary>
        /// Only a sink created by add_OnMouseUp has this handler set.
        /// </summary>
        public void OnMouseUp(int button, int shift, int x, int y)
        {
            if (m_OnMouseUpDelegate != null)
                m_OnMouseUpDelegate(button, shift, x, y);
            return;
        }

        /// <summary>
        /// Mouse moves go only to sinks created by add_OnMouseMove; every other toolbar sink
        /// ignores them.
        /// </summary>
        public void OnMouseMove(int button, int shift, int x, int y)
        {
            if (m_OnMouseMoveDelegate != null)
                m_OnMouseMoveDelegate(button, shift, x, y);
            return;
        }

        /// <summary>
        /// Takes the same four arguments as the mouse methods and passes them straight through.
        /// </summary>
        public void OnDoubleClick(int button, int shift, int x, int y)
        {
            if (m_OnDoubleClickDelegate != null)
                m_OnDoubleClickDelegate(button, shift, x, y);
            return;
        }

        /// <summary>
        /// Key events carry only keyCode and shift, forwarded unchanged.
        /// </summary>
        public void OnKeyDown(int keyCode, int shift)
        {
            if (m_OnKeyDownDelegate != null)
                m_OnKeyDownDelegate(keyCode, shift);
            return;
        }

        /// <summary>
        /// Forwards key-up arguments only for a sink created by add_OnKeyUp.
        /// </summary>
        public void OnKeyUp(int keyCode, int shift)
        {
            if (m_OnKeyUpDelegate != null)
                m_OnKeyUpDelegate(keyCode, shift);
            return;
        }

        /// <summary>
        /// itemNumber is passed through as received; no range check is made here.
        /// </summary>
        public void OnItemClick(int itemNumber)
        {
            if (m_OnItemClickDelegate != null)
                m_OnItemClickDelegate(itemNumber);
            return;
        }

        /// <summary>
        /// Carries no arguments, so the handler learns only that the event occurred.
        /// </summary>
        public void OnBuddyChanged()
        {
            if (m_OnBuddyChangedDelegate != null)
                m_OnBuddyChangedDelegate();
            return;
        }

        /// <summary>
        /// Internal, so only this assembly creates sinks. The assignments restate the field
        /// defaults, leaving a new sink with no handler and cookie 0.
        /// </summary>
        internal IToolbarControlEvents_SinkHelper()
        {
            m_dwCookie = default(int);
            m_OnMouseDownDelegate = null;
            m_OnMouseUpDelegate = null;
            m_OnMouseMoveDelegate = null;
            m_OnDoubleClickDelegate = null;
            m_OnKeyDownDelegate = null;
            m_OnKeyUpDelegate = null;
            m_OnItemClickDelegate = null;
            m_OnBuddyChangedDelegate = null;
        }

    }

    internal sealed partial class IToolbarControlEvents_EventProvider : IToolbarControlEvents_Event, System.IDisposable
    {

        /// <summary>
        /// Cast from the constructor argument; Init queries it for the toolbar events connection
        /// point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One list serves all eight toolbar events. In any remove_ method, Count == 1 means the
        /// last subscription of any kind.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Runs under the lock from whichever add_ method first finds no connection. It gets the
        /// connection point and starts an empty list.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid guid;
            // Must name the event interface that IToolbarControlEvents_SinkHelper implements,
            // since Advise passes that sink to the connection point found here.
            guid = new System.Guid(new byte[] { (byte)0x8F, (byte)0x35, (byte)0xD4, (byte)0xB7, (byte)0xBC, (byte)0x3C, (byte)0xD6, (byte)0x11, (byte)0xAA, (byte)0x9, (byte)0x0, (byte)0x10, (byte)0x4B, (byte)0xB6, (byte)0xFC, (byte)0x1C });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;

            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Example of the shared flow: after add_OnMouseDown and add_OnMouseMove the list holds two
        /// sinks with one handler each. The control calls both sinks for every event, and each
        /// ignores events it has no handler for.
        /// </summary>
        public void add_OnMouseDown(IToolbarControlEvents_OnMouseDownEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = new gardaLor.IToolbarControlEvents_SinkHelper();
                //Advise
                int Cookie;
                // The returned cookie is the only link between this sink and the source's
                // subscription.
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                // Sets only the mouse-down field; the other seven stay null on this sink.
                EventSinkHelper.m_OnMouseDownDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Finds the first sink whose mouse-down handler equals value. Unknown values, or a call
        /// before any add_, leave everything unchanged.
        /// </summary>
        public void remove_OnMouseDown(IToolbarControlEvents_OnMouseDownEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Counts sinks for all eight events, not just mouse-down ones.
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = (gardaLor.IToolbarControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Sinks for other toolbar events have this field null and are passed over.
                        if (EventSinkHelper.m_OnMouseDownDelegate != null
                        && EventSinkHelper.m_OnMouseDownDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            // Example: with sinks [Down, Move], removing the mouse-down handler
                            // sees Count 2 and keeps the connection point for the mouse-move sink.
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            // Needed because the list shrank, or became null, and Count is stale.
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Subscribes a mouse-up handler with its own sink, sharing the connection point with the
        /// other seven events.
        /// </summary>
        public void add_OnMouseUp(IToolbarControlEvents_OnMouseUpEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = new gardaLor.IToolbarControlEvents_SinkHelper();
                //Advise
                int Cookie;
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_OnMouseUpDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Removes only the earliest matching mouse-up subscription.
        /// </summary>
        public void remove_OnMouseUp(IToolbarControlEvents_OnMouseUpEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = (gardaLor.IToolbarControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (EventSinkHelper.m_OnMouseUpDelegate != null
                        && EventSinkHelper.m_OnMouseUpDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            // Releases the connection point only if no sink for any toolbar event
                            // remains.
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Mouse-move subscribers each get a separate sink, so the control calls each once per
        /// move.
        /// </summary>
        public void add_OnMouseMove(IToolbarControlEvents_OnMouseMoveEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = new gardaLor.IToolbarControlEvents_SinkHelper();
                //Advise
                int Cookie;
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_OnMouseMoveDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Matches on the mouse-move field only.
        /// </summary>
        public void remove_OnMouseMove(IToolbarControlEvents_OnMouseMoveEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = (gardaLor.IToolbarControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (EventSinkHelper.m_OnMouseMoveDelegate != null
                        && EventSinkHelper.m_OnMouseMoveDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Same flow; the handler goes in the double-click field.
        /// </summary>
        public void add_OnDoubleClick(IToolbarControlEvents_OnDoubleClickEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = new gardaLor.IToolbarControlEvents_SinkHelper();
                //Advise
                int Cookie;
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_OnDoubleClickDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// A double-click handler subscribed twice needs two removes, each taking the earliest
        /// matching sink.
        /// </summary>
        public void remove_OnDoubleClick(IToolbarControlEvents_OnDoubleClickEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = (gardaLor.IToolbarControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (EventSinkHelper.m_OnDoubleClickDelegate != null
                        && EventSinkHelper.m_OnDoubleClickDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a key-down sink; runs Init first if nothing is connected.
        /// </summary>
        public void add_OnKeyDown(IToolbarControlEvents_OnKeyDownEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = new gardaLor.IToolbarControlEvents_SinkHelper();
                //Advise
                int Cookie;
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_OnKeyDownDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Unadvises the first sink whose key-down handler equals value.
        /// </summary>
        public void remove_OnKeyDown(IToolbarControlEvents_OnKeyDownEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = (gardaLor.IToolbarControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (EventSinkHelper.m_OnKeyDownDelegate != null
                        && EventSinkHelper.m_OnKeyDownDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a key-up sink with its own cookie.
        /// </summary>
        public void add_OnKeyUp(IToolbarControlEvents_OnKeyUpEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = new gardaLor.IToolbarControlEvents_SinkHelper();
                //Advise
                int Cookie;
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_OnKeyUpDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Matches on the key-up field; other sinks are skipped by the null test.
        /// </summary>
        public void remove_OnKeyUp(IToolbarControlEvents_OnKeyUpEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = (gardaLor.IToolbarControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (EventSinkHelper.m_OnKeyUpDelegate != null
                        && EventSinkHelper.m_OnKeyUpDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds an item-click sink; itemNumber values reach the handler unchanged.
        /// </summary>
        public void add_OnItemClick(IToolbarControlEvents_OnItemClickEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = new gardaLor.IToolbarControlEvents_SinkHelper();
                //Advise
                int Cookie;
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_OnItemClickDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Removes the first matching item-click subscription, then stops scanning.
        /// </summary>
        public void remove_OnItemClick(IToolbarControlEvents_OnItemClickEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = (gardaLor.IToolbarControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (EventSinkHelper.m_OnItemClickDelegate != null
                        && EventSinkHelper.m_OnItemClickDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Adds a sink whose only non-null field is the buddy-changed handler.
        /// </summary>
        public void add_OnBuddyChanged(IToolbarControlEvents_OnBuddyChangedEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = new gardaLor.IToolbarControlEvents_SinkHelper();
                //Advise
                int Cookie;
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_OnBuddyChangedDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// As with the other seven removers, the connection point is released when the removed sink
        /// was the last in the shared list.
        /// </summary>
        public void remove_OnBuddyChanged(IToolbarControlEvents_OnBuddyChangedEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IToolbarControlEvents_SinkHelper EventSinkHelper = (gardaLor.IToolbarControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (EventSinkHelper.m_OnBuddyChangedDelegate != null
                        && EventSinkHelper.m_OnBuddyChangedDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }



        /// <summary>
        /// The container is cast here and only queried later by Init, so constructing a provider
        /// makes no COM calls beyond the cast.
        /// </summary>
        public IToolbarControlEvents_EventProvider(object container)
        {
            //store ref to connection point container
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Runs Finalize directly, then SuppressFinalize so it does not run again when the object
        /// is collected.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// The object the operation progress connection point calls. Only Startup is forwarded to a
    /// delegate; the three property setters accept their values and keep nothing.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class IOperationProgress_SinkHelper : ESRI.ArcGIS.GeoDatabaseDistributed.IOperationProgress
    {
        /// <summary>
        /// The single handler this sink can raise; set only by add_Startup.
        /// </summary>
        public IOperationProgress_StartupEventHandler m_StartupDelegate;
        /// <summary>
        /// Cookie from Advise; remove_Startup passes it to Unadvise.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The value the source assigns here is discarded and no handler runs, so subscribers learn
        /// the current operation only through Startup.
        /// </summary>
        public ESRI.ArcGIS.GeoDatabaseDistributed.esriOperationProgress CurrentOperation
        {
            set { }
        }

        /// <summary>
        /// Assignments from the source are discarded.
        /// </summary>
        public int Operations
        {
            set { }
        }

        /// <summary>
        /// Assignments from the source are discarded.
        /// </summary>
        public int ObjectCount
        {
            set { }
        }

        /// <summary>
        /// Forwards eCurrentOperation unchanged when a handler is set; otherwise it returns
        /// quietly.
        /// </summary>
        public void Startup(ESRI.ArcGIS.GeoDatabaseDistributed.esriOperationProgress eCurrentOperation)
        {
            if (m_StartupDelegate != null)
                m_StartupDelegate(eCurrentOperation);
            return;
        }

        /// <summary>
        /// Internal, so only this assembly creates instances; a new sink starts with no handler and
        /// cookie 0.
        /// </summary>
        internal IOperationProgress_SinkHelper()
        {
            m_dwCookie = default(int);
            m_StartupDelegate = null;
        }

    }

    internal sealed partial class IOperationProgress_EventProvider : IOperationProgress_Event, System.IDisposable
    {

        /// <summary>
        /// Cast from the constructor argument and queried once per Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Every sink here holds a Startup handler, since this provider has only one event. Count
        /// == 1 in remove_Startup therefore means the last Startup subscriber.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Finds the operation progress connection point and starts an empty list. It is reached
        /// only when no connection is held.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid guid;
            // Must name the interface IOperationProgress_SinkHelper implements, because that is
            // the sink advised below.
            guid = new System.Guid(new byte[] { (byte)0x6F, (byte)0x4A, (byte)0x1F, (byte)0x7E, (byte)0x57, (byte)0xA8, (byte)0x5F, (byte)0x47, (byte)0x82, (byte)0xEA, (byte)0xA0, (byte)0x89, (byte)0x12, (byte)0x2D, (byte)0xBD, (byte)0xD4 });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;

            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Each call advises one new sink carrying value, even for a handler that is already
        /// subscribed.
        /// </summary>
        public void add_Startup(IOperationProgress_StartupEventHandler value)
        {
            lock (this)
            {
                //if event being subscribed to is the first one then need to initialize connection point
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                //create new EventSink Helper
                gardaLor.IOperationProgress_SinkHelper EventSinkHelper = new gardaLor.IOperationProgress_SinkHelper();
                //Advise
                int Cookie;
                // On failure nothing is added and no cookie is stored.
                m_ConnectionPoint.Advise(EventSinkHelper, out Cookie);
                EventSinkHelper.m_dwCookie = Cookie;
                EventSinkHelper.m_StartupDelegate = value;
                //Add global connection sink helper
                m_aEventSinkHelpers.Add(EventSinkHelper);
            }
        }
        /// <summary>
        /// Removes the earliest sink whose Startup handler equals value. When it was the only sink,
        /// the connection point is released and the list cleared, so the next add_Startup
        /// reconnects.
        /// </summary>
        public void remove_Startup(IOperationProgress_StartupEventHandler value)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int Count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < Count; i++)
                    {
                        gardaLor.IOperationProgress_SinkHelper EventSinkHelper = (gardaLor.IOperationProgress_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate equality compares target and method, so an equal new delegate
                        // instance removes the earlier subscription.
                        if (EventSinkHelper.m_StartupDelegate != null
                        && EventSinkHelper.m_StartupDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                            if (Count == 1)//if the last event clean up
                            {
                                //release connection point
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
                                //remove global connection sink helper collection
                                m_aEventSinkHelpers = null;
                            }
                            // Stops after one removal; the list has shrunk, or is null after the
                            // last one.
                            break;
                        }
                    }
                }
            }
        }



        /// <summary>
        /// A container without IConnectionPointContainer fails here with InvalidCastException
        /// rather than at the first subscription.
        /// </summary>
        public IOperationProgress_EventProvider(object container)
        {
            //store ref to connection point container
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// Calls Finalize and then SuppressFinalize, so finalization does not run twice.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Sink for the WMS client events interface, exposed to COM only through that interface and
    /// hidden from type library browsers. Each instance carries its own cookie and handlers for the
    /// two events.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IWMSClientEvents_SinkHelper : ESRI.ArcGIS.GISClient.IWMSClientEvents
    {
        /// <summary>
        /// Receives the service description, URL and HTTP method of a request.
        /// </summary>
        public IWMSClientEvents_WMSRequestEventHandler m_WMSRequestDelegate;
        /// <summary>
        /// Receives the service description, URL, exception code and an exception-handler object
        /// from the source.
        /// </summary>
        public IWMSClientEvents_WMSExceptionEventHandler m_WMSExceptionDelegate;

        /// <summary>
        /// Cookie from Advise, kept with the sink so it can later be passed to Unadvise.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Passes the three arguments through unchanged; with no handler set the call does nothing.
        /// </summary>
        public void WMSRequest(ESRI.ArcGIS.GISClient.IWMSServiceDescription pWMSServiceDescription, string bstrURL, string bstrHTTPMethod)
        {
            if (m_WMSRequestDelegate != null)
                m_WMSRequestDelegate(pWMSServiceDescription, bstrURL, bstrHTTPMethod);
            return;
        }

        /// <summary>
        /// Forwards the exception-handler object itself, so a handler can act on it directly. With
        /// no handler set, the call returns without using it.
        /// </summary>
        public void WMSException(ESRI.ArcGIS.GISClient.IWMSServiceDescription pWMSServiceDescription, string bstrURL, string strExcCode, ESRI.ArcGIS.GISClient.IWMSServiceExceptionHandler pWMSServiceExceptionHandler)
        {
            if (m_WMSExceptionDelegate != null)
                m_WMSExceptionDelegate(pWMSServiceDescription, bstrURL, strExcCode, pWMSServiceExceptionHandler);
            return;
        }

        /// <summary>
        /// Internal, so only this assembly creates instances. Both handlers start null and the
        /// cookie starts at 0.
        /// </summary>
        internal IWMSClientEvents_SinkHelper()
        {
            m_dwCookie = default(int);
            m_WMSRequestDelegate = null;
            m_WMSExceptionDelegate = null;
        }

    }
}
