/*
 * Bridges COM connection-point events to .NET delegates. IARControlEvents_SinkHelper is a sink
 * object: each event method forwards its arguments to a matching delegate field when that field is
 * set, and m_dwCookie keeps its registration cookie. IRasterStatusEvent_EventProvider implements
 * add and remove accessors for Start, Step and Stop. The first add looks up the connection point
 * from the container given to the constructor, then every add creates a new sink helper, advises
 * it and keeps it in a list, and every remove unadvises the matching helper. When the last helper
 * is removed, the connection point is released and both fields return to null, so a later add runs
 * Init again; all accessors lock on the provider instance.
 */
namespace gardaLor
{
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
using ESRI.ArcGIS.PublisherControls;

    /// <summary>
    /// ClassInterfaceType.None generates no class interface for COM, so COM callers reach this
    /// object only through IARControlEvents; FHidden hides the type from type library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IARControlEvents_SinkHelper : IARControlEvents
    {
        /// <summary>
        /// Each delegate field is the target of one event method below; a null field makes that
        /// method return without doing anything, so one helper can carry any subset of handlers.
        /// </summary>
        public IARControlEvents_OnMouseDownEventHandler m_OnMouseDownDelegate;
        public IARControlEvents_OnBeforeScreenDrawEventHandler m_OnBeforeScreenDrawDelegate;
        public IARControlEvents_OnAfterScreenDrawEventHandler m_OnAfterScreenDrawDelegate;
        public IARControlEvents_OnDocumentLoadedEventHandler m_OnDocumentLoadedDelegate;
        public IARControlEvents_OnDocumentUnloadedEventHandler m_OnDocumentUnloadedDelegate;
        public IARControlEvents_OnFocusARMapChangedEventHandler m_OnFocusARMapChangedDelegate;
        public IARControlEvents_OnCurrentViewChangedEventHandler m_OnCurrentViewChangedDelegate;
        public IARControlEvents_OnMouseUpEventHandler m_OnMouseUpDelegate;
        public IARControlEvents_OnMouseMoveEventHandler m_OnMouseMoveDelegate;
        public IARControlEvents_OnDoubleClickEventHandler m_OnDoubleClickDelegate;
        public IARControlEvents_OnKeyDownEventHandler m_OnKeyDownDelegate;
        public IARControlEvents_OnKeyUpEventHandler m_OnKeyUpDelegate;
        public IARControlEvents_OnActionEventHandler m_OnActionDelegate;

        /// <summary>
        /// Holds the cookie returned by IConnectionPoint.Advise when this helper is registered;
        /// that same value must be passed to Unadvise to detach it. It stays zero until then.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Button, Shift, X and Y are passed through unchanged; no coordinate or flag translation
        /// happens here.
        /// </summary>
        public void OnMouseDown(System.Int32 Button, System.Int32 Shift, System.Int32 X, System.Int32 Y)
        {
            if (m_OnMouseDownDelegate != null)
            {
                m_OnMouseDownDelegate(Button, Shift, X, Y);
            }
            return;
        }

        public void OnBeforeScreenDraw()
        {
            if (m_OnBeforeScreenDrawDelegate != null)
            {
                m_OnBeforeScreenDrawDelegate();
            }
            return;
        }

        public void OnAfterScreenDraw()
        {
            if (m_OnAfterScreenDrawDelegate != null)
            {
                m_OnAfterScreenDrawDelegate();
            }
            return;
        }

        public void OnDocumentLoaded(System.String ARMapDocument)
        {
            if (m_OnDocumentLoadedDelegate != null)
            {
                m_OnDocumentLoadedDelegate(ARMapDocument);
            }
            return;
        }

        public void OnDocumentUnloaded()
        {
            if (m_OnDocumentUnloadedDelegate != null)
            {
                m_OnDocumentUnloadedDelegate();
            }
            return;
        }

        public void OnFocusARMapChanged(ESRI.ArcGIS.PublisherControls.ARMap ARMap)
        {
            if (m_OnFocusARMapChangedDelegate != null)
            {
                m_OnFocusARMapChangedDelegate(ARMap);
            }
            return;
        }

        public void OnCurrentViewChanged(System.Object Pos)
        {
            if (m_OnCurrentViewChangedDelegate != null)
            {
                m_OnCurrentViewChangedDelegate(Pos);
            }
            return;
        }

        public void OnMouseUp(System.Int32 Button, System.Int32 Shift, System.Int32 X, System.Int32 Y)
        {
            if (m_OnMouseUpDelegate != null)
            {
                m_OnMouseUpDelegate(Button, Shift, X, Y);
            }
            return;
        }

        public void OnMouseMove(System.Int32 Button, System.Int32 Shift, System.Int32 X, System.Int32 Y)
        {
            if (m_OnMouseMoveDelegate != null)
            {
                m_OnMouseMoveDelegate(Button, Shift, X, Y);
            }
            return;
        }

        public void OnDoubleClick(System.Int32 Button, System.Int32 Shift, System.Int32 X, System.Int32 Y)
        {
            if (m_OnDoubleClickDelegate != null)
            {
                m_OnDoubleClickDelegate(Button, Shift, X, Y);
            }
            return;
        }

        public void OnKeyDown(System.Int32 keyCode, System.Int32 shift)
        {
            if (m_OnKeyDownDelegate != null)
            {
                m_OnKeyDownDelegate(keyCode, shift);
            }
            return;
        }

        public void OnKeyUp(System.Int32 keyCode, System.Int32 shift)
        {
            if (m_OnKeyUpDelegate != null)
            {
                m_OnKeyUpDelegate(keyCode, shift);
            }
            return;
        }

        /// <summary>
        /// textElement is passed by reference so that a value the handler writes reaches the COM
        /// caller after the call returns; with no delegate set, the caller's value is left as it
        /// was.
        /// </summary>
        public void OnAction(ESRI.ArcGIS.PublisherControls.esriARAction type, System.Object args, ref bool textElement)
        {
            if (m_OnActionDelegate != null)
            {
                m_OnActionDelegate(type, args, ref textElement);
            }
            return;
        }

        /// <summary>
        /// Internal, so only code in this assembly creates helpers; all delegates start null and
        /// the cookie at zero, so a fresh helper ignores every event until its fields are assigned.
        /// </summary>
        internal IARControlEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnMouseDownDelegate = null;
            m_OnBeforeScreenDrawDelegate = null;
            m_OnAfterScreenDrawDelegate = null;
            m_OnDocumentLoadedDelegate = null;
            m_OnDocumentUnloadedDelegate = null;
            m_OnFocusARMapChangedDelegate = null;
            m_OnCurrentViewChangedDelegate = null;
            m_OnMouseUpDelegate = null;
            m_OnMouseMoveDelegate = null;
            m_OnDoubleClickDelegate = null;
            m_OnKeyDownDelegate = null;
            m_OnKeyUpDelegate = null;
            m_OnActionDelegate = null;
        }
    }
}

namespace gardaLor
{
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
using System.Threading;

    internal sealed partial class IRasterStatusEvent_EventProvider : IDisposable,  IRasterStatusEvent_Event
    {
        /// <summary>
        /// Set once by the constructor and kept, so Init can run again after the connection point
        /// has been released.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One entry per added handler, in the order they were added; null before the first add and
        /// after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null also serves as the not-initialised flag that every add accessor checks.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // Interface ID passed to FindConnectionPoint to select which outgoing event interface
            // to connect to.
            Guid tmpguid = new Guid(0x3424b100, 0x5836, 0x11d4, 0x8d, 0x9b, 0x00, 0xc0, 0x4f, 0x5b, 0x87, 0xb2);
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpguid, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            // The list is created together with the connection point and nulled together with it
            // in the remove accessors, so the two always share one lifetime.
            m_aEventSinkHelpers = new ArrayList();
        }

        public void add_Start(IRasterStatusEvent_StartEventHandler value)
        {
            // Locking on this serialises every add and remove of all three events, so the list and
            // connection point never change under two threads at once; finally releases the lock
            // even if Advise throws.
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // A new helper is made per handler, even when the same delegate is added twice;
                // each gets its own cookie and is called separately, so a handler added twice runs
                // twice per event.
                IRasterStatusEvent_SinkHelper sinkHelper = new IRasterStatusEvent_SinkHelper();
                int cookie;
                // Advise runs before the helper is stored, so if it throws, nothing is added to
                // the list.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_StartDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void remove_Start(IRasterStatusEvent_StartEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                // A null list means no handler is registered, so removal does nothing; the same
                // holds when no helper matches.
                if (m_aEventSinkHelpers != null)
                {
                    // count is read before removal, so count == 1 below means the list held only
                    // this helper and is now empty. Example: after add_Start(A) and add_Step(B),
                    // remove_Start(A) sees count 2 and keeps the connection; remove_Step(B) then
                    // sees count 1 and releases it.
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IRasterStatusEvent_SinkHelper sinkHelper = (IRasterStatusEvent_SinkHelper)m_aEventSinkHelpers[index];
                        // Delegate Equals compares target and method, so a separately created
                        // delegate for the same method on the same object matches. The break
                        // removes only the first match, so a handler added twice needs two
                        // removes.
                        if (sinkHelper.m_StartDelegate != null && sinkHelper.m_StartDelegate.Equals(value))
                        {
                            // Removing while iterating by index is only sound here because the
                            // loop breaks right after.
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                // Releasing the runtime callable wrapper and clearing both fields
                                // returns the provider to its constructed state; the next add runs
                                // Init again against the kept container.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    } // count
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_Start, but only the Step delegate is assigned on the new helper.
        /// </summary>
        public void add_Step(IRasterStatusEvent_StepEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IRasterStatusEvent_SinkHelper sinkHelper = new IRasterStatusEvent_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_StepDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_StepDelegate; the null check skips helpers whose Step delegate was never
        /// assigned, such as those made by add_Start or add_Stop.
        /// </summary>
        public void remove_Step(IRasterStatusEvent_StepEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IRasterStatusEvent_SinkHelper sinkHelper = (IRasterStatusEvent_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_StepDelegate != null && sinkHelper.m_StepDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    } // count
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_Start, assigning only the Stop delegate on the new helper.
        /// </summary>
        public void add_Stop(IRasterStatusEvent_StopEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                IRasterStatusEvent_SinkHelper sinkHelper = new IRasterStatusEvent_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_StopDelegate = value;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_StopDelegate, with the same last-helper release as the other remove
        /// accessors.
        /// </summary>
        public void remove_Stop(IRasterStatusEvent_StopEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IRasterStatusEvent_SinkHelper sinkHelper = (IRasterStatusEvent_SinkHelper)m_aEventSinkHelpers[index];
                        if (sinkHelper.m_StopDelegate != null && sinkHelper.m_StopDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    } // count
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException if the object does not implement
        /// IConnectionPointContainer; no connection is made until the first add.
        /// </summary>
        public IRasterStatusEvent_EventProvider(System.Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Calls Finalize directly, then SuppressFinalize so the garbage collector does not run the
        /// finalizer again for this object.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
