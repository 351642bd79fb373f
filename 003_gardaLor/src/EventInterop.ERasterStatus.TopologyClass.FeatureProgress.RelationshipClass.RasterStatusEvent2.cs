/*
 * Turns COM connection-point callbacks from ArcGIS raster status, topology class, feature progress
 * and relationship class sources into calls on .NET delegates. Each event provider wraps a
 * connection-point container. Its first add_ call runs Init to find the connection point and
 * create the sink list, and every add_ advises a fresh sink helper that holds one handler and the
 * cookie COM returned. Sink helpers implement the COM event interface and forward each callback to
 * whichever delegate field is set, ignoring the rest. Each remove_ unadvises one helper by its
 * cookie; once the last one is gone, the connection point is released and the state is reset so
 * the next add_ starts over under the provider's own lock.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System;
    using System.Runtime.InteropServices;
    using System.Threading;

    internal sealed partial class IERasterStatus_EventProvider : IERasterStatus_Event, IDisposable
    {
        /// <summary>
        /// Set only by the constructor and kept for the provider's lifetime, so Init can look the
        /// connection point up again after a full release.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Advised sink helpers, one per successful add_ call. It is null before the first add_ and
        /// again after the last matching remove_, which is why every remove_ checks it first.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means "not connected": each add_ tests it to decide whether Init must run, and the
        /// final remove_ sets it back to null.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the event interface and starts an empty helper list;
        /// callers hold the provider lock. If FindConnectionPoint throws, neither field is
        /// assigned, so the next add_ simply tries again.
        /// </summary>
        void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pPoint = null;
            // These bytes form the interface ID of the outgoing event interface;
            // FindConnectionPoint matches on this ID.
            Guid tmp_guid = new Guid(new Byte[] { 0x80, 0xcc, 0x4b, 0xce, 0x58, 0x27, 0xd3, 0x11, 0x80, 0xce, 0x00, 0x50, 0x04, 0x62, 0xe9, 0x55 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pPoint);
            m_ConnectionPoint = pPoint;
            // A fresh list per Init means no helper from an earlier connect/release cycle survives
            // into the new one.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Each call advises a separate sink, so subscribing N handlers gives N COM connections,
        /// each with its own cookie.
        /// </summary>
        public void add_UpdateTaskName(IERasterStatus_UpdateTaskNameEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Lazy connect: the COM source is not touched until someone actually subscribes.
                if (m_ConnectionPoint == null) Init();
                IERasterStatus_SinkHelper pSinkHelper = new IERasterStatus_SinkHelper();
                Int32 cookie = 0;
                // The cookie returned here is the only key Unadvise accepts later, so it is stored
                // on the helper right away.
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_UpdateTaskNameDelegate = handler;
                // If Advise throws, this line is skipped and the finally still releases the lock;
                // the list stays as it was.
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// Removes at most one subscription whose stored delegate equals the handler; an unknown
        /// handler leaves everything unchanged.
        /// </summary>
        public void remove_UpdateTaskName(IERasterStatus_UpdateTaskNameEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Nothing was ever added, or everything was already removed and the state reset.
                if (m_aEventSinkHelpers == null) return;
                // Count is read once before the loop; this is sound only because the loop breaks
                // immediately after RemoveAt shrinks the list.
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    IERasterStatus_SinkHelper pSinkHelper = (IERasterStatus_SinkHelper)m_aEventSinkHelpers[i];
                    // Delegate Equals compares target and method, so a new delegate made from the
                    // same method on the same object still matches. Helpers created by the other
                    // add_ methods have this field null and are skipped.
                    if (pSinkHelper.m_UpdateTaskNameDelegate != null && pSinkHelper.m_UpdateTaskNameDelegate.Equals(handler))
                    {
                        // The helper leaves the list before Unadvise, so if Unadvise throws the
                        // helper is already gone from the list.
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        // Count is the size before removal, so 1 means the list is now empty. With
                        // two subscriptions, the first removal sees 2 and keeps the connection;
                        // the second sees 1 and tears it down.
                        if (count == 1)
                        {
                            // Drops the runtime wrapper's reference to the connection point; a
                            // later add_ fetches it again through Init.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Only the first match is removed: adding the same handler twice needs two
                        // removes before both sinks are unadvised.
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// Same pattern as add_UpdateTaskName, but the new helper carries only the QueryCancel
        /// delegate.
        /// </summary>
        public void add_QueryCancel(IERasterStatus_QueryCancelEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                IERasterStatus_SinkHelper pSinkHelper = new IERasterStatus_SinkHelper();
                Int32 cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_QueryCancelDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// Matches only helpers whose QueryCancel delegate is set, so a handler added through
        /// another event is never removed here even if it is the same delegate.
        /// </summary>
        public void remove_QueryCancel(IERasterStatus_QueryCancelEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null) return;
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    IERasterStatus_SinkHelper pSinkHelper = (IERasterStatus_SinkHelper)m_aEventSinkHelpers[i];
                    if (pSinkHelper.m_QueryCancelDelegate != null && pSinkHelper.m_QueryCancelDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// Each UpdateTaskStatus subscription gets its own sink and cookie, independent of the
        /// other events' subscriptions.
        /// </summary>
        public void add_UpdateTaskStatus(IERasterStatus_UpdateTaskStatusEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                IERasterStatus_SinkHelper pSinkHelper = new IERasterStatus_SinkHelper();
                Int32 cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_UpdateTaskStatusDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// Shares the helper list and connection point with the other three events, so the teardown
        /// below fires only when this removes the very last helper of any kind.
        /// </summary>
        public void remove_UpdateTaskStatus(IERasterStatus_UpdateTaskStatusEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null) return;
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    IERasterStatus_SinkHelper pSinkHelper = (IERasterStatus_SinkHelper)m_aEventSinkHelpers[i];
                    if (pSinkHelper.m_UpdateTaskStatusDelegate != null && pSinkHelper.m_UpdateTaskStatusDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// Like the other add_ methods, this does not check for a duplicate handler; each call adds
        /// another sink.
        /// </summary>
        public void add_ResetCancel(IERasterStatus_ResetCancelEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                IERasterStatus_SinkHelper pSinkHelper = new IERasterStatus_SinkHelper();
                Int32 cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_ResetCancelDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// Removes the first ResetCancel subscription equal to the handler and releases the
        /// connection once no helper of any event remains.
        /// </summary>
        public void remove_ResetCancel(IERasterStatus_ResetCancelEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null) return;
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    IERasterStatus_SinkHelper pSinkHelper = (IERasterStatus_SinkHelper)m_aEventSinkHelpers[i];
                    if (pSinkHelper.m_ResetCancelDelegate != null && pSinkHelper.m_ResetCancelDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// The cast throws InvalidCastException at construction if the object does not expose
        /// IConnectionPointContainer; no COM connection is made until the first add_.
        /// </summary>
        public IERasterStatus_EventProvider(Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }
        /// <summary>
        /// Runs Finalize directly and then tells the GC not to run the finalizer again for this
        /// object.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// With no class interface, COM sees only the implemented event interface; FHidden keeps the
    /// type out of type-library browsing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ITopologyClassEvents_SinkHelper : ESRI.ArcGIS.Geodatabase.ITopologyClassEvents
    {
        /// <summary>
        /// Set by the provider after Advise; stays null for helpers subscribed to no OnValidate
        /// handler.
        /// </summary>
        public ITopologyClassEvents_OnValidateEventHandler m_OnValidateDelegate;
        /// <summary>
        /// Zero until the provider stores the cookie from Advise; remove_OnValidate passes it to
        /// Unadvise.
        /// </summary>
        public Int32 m_dwCookie;

        /// <summary>
        /// Called by the COM source; the geometry is passed through unchanged to the handler.
        /// </summary>
        public void OnValidate(ESRI.ArcGIS.Geometry.IGeometry SourceOrig)
        {
            // If the source fires between Advise and the delegate assignment in add_OnValidate,
            // this null check drops that call.
            if (m_OnValidateDelegate != null) m_OnValidateDelegate(SourceOrig);
            return;
        }
        /// <summary>
        /// Only the provider creates helpers, and each starts with no cookie and no handler.
        /// </summary>
        internal ITopologyClassEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnValidateDelegate = null;
        }
    }

    internal sealed partial class ITopologyClassEvents_EventProvider : ITopologyClassEvents_Event, IDisposable
    {
        /// <summary>
        /// Kept so Init can find the OnValidate connection point again after the last handler is
        /// removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one helper per OnValidate subscription; null while disconnected.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null while no handler is subscribed; add_OnValidate uses that to trigger Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pPoint = null;
            // Interface ID of the topology class event interface, used only for the lookup below.
            Guid tmp_guid = new Guid(new Byte[] { 0x6e, 0xa2, 0x85, 0xab, 0xeb, 0x2c, 0xd0, 0x41, 0x9e, 0xe6, 0x70, 0x30, 0xa8, 0xda, 0x91, 0x74 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pPoint);
            m_ConnectionPoint = pPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Subscribes one handler by advising a new helper; the lock keeps Init and the list update
        /// from racing with a concurrent remove.
        /// </summary>
        public void add_OnValidate(ITopologyClassEvents_OnValidateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Reconnects here after a full teardown, because the last removal nulls the
                // connection point.
                if (m_ConnectionPoint == null) Init();
                ITopologyClassEvents_SinkHelper pSinkHelper = new ITopologyClassEvents_SinkHelper();
                Int32 cookie = 0;
                // COM may call back on the helper as soon as Advise returns, even before its
                // delegate is set.
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_OnValidateDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// With a single event on this provider, every helper carries an OnValidate delegate, so
        /// the first equal one is removed.
        /// </summary>
        public void remove_OnValidate(ITopologyClassEvents_OnValidateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null) return;
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    ITopologyClassEvents_SinkHelper pSinkHelper = (ITopologyClassEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // The null test guards a helper whose add_OnValidate was called with a null
                    // handler.
                    if (pSinkHelper.m_OnValidateDelegate != null && pSinkHelper.m_OnValidateDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        if (count == 1)
                        {
                            // Reached only when the removed helper was the last one; the list is
                            // then dropped too.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// Stores the container only; the lookup waits for the first subscription.
        /// </summary>
        public ITopologyClassEvents_EventProvider(Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }
        /// <summary>
        /// Same disposal pattern as the other providers: call Finalize, then suppress the GC
        /// finalizer.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Progress sink that forwards only Step; every property set from the source is discarded.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IFeatureProgress_SinkHelper : ESRI.ArcGIS.Geodatabase.IFeatureProgress
    {
        /// <summary>
        /// The single forwarded callback; null until add_Step assigns it.
        /// </summary>
        public IFeatureProgress_StepEventHandler m_StepDelegate;
        public Int32 m_dwCookie;
        /// <summary>
        /// Write-only and ignores its value, so the class name the source reports is not kept
        /// anywhere.
        /// </summary>
        public string FeatureClassName
        {
            set { return; }
        }

        /// <summary>
        /// Discards the value; this sink tracks no range.
        /// </summary>
        public Int32 MinFeatures
        {
            set { return; }
        }

        /// <summary>
        /// Discards the value, like MinFeatures.
        /// </summary>
        public Int32 MaxFeatures
        {
            set { return; }
        }

        /// <summary>
        /// Discards the value; handlers learn of progress only through Step calls.
        /// </summary>
        public Int32 Position
        {
            set { return; }
        }

        /// <summary>
        /// Discards the value; the step size never reaches the handler.
        /// </summary>
        public Int32 StepValue
        {
            set { return; }
        }

        /// <summary>
        /// Always returns false, so a source polling this sink always sees the operation as not
        /// cancelled.
        /// </summary>
        public bool IsCancelled
        {
            get { return default(bool); }
        }

        /// <summary>
        /// Each Step call from the source invokes the handler once, with no arguments.
        /// </summary>
        public void Step()
        {
            if (m_StepDelegate != null) m_StepDelegate();
            return;
        }
        /// <summary>
        /// Created only by add_Step, which then fills in the cookie and delegate.
        /// </summary>
        internal IFeatureProgress_SinkHelper()
        {
            m_dwCookie = 0;
            m_StepDelegate = null;
        }
    }

    internal sealed partial class IFeatureProgress_EventProvider : IFeatureProgress_Event, IDisposable
    {
        /// <summary>
        /// Needed whenever Init must rebuild the connection after a full release.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One helper per add_Step call, in subscription order; remove_Step scans from the front.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Doubles as the connected flag for add_Step.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pPoint = null;
            // Interface ID for the feature progress event interface passed to FindConnectionPoint.
            Guid tmp_guid = new Guid(new Byte[] { 0xdd, 0xb6, 0xd3, 0x29, 0x17, 0x39, 0xd2, 0x11, 0xaa, 0xdf, 0x00, 0xc0, 0x4f, 0xa3, 0x3c, 0x20 });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pPoint);
            m_ConnectionPoint = pPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Advises a new progress sink per handler, so two handlers each receive every Step from
        /// the source.
        /// </summary>
        public void add_Step(IFeatureProgress_StepEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Reconnects on the first subscription and again after the last one has been
                // removed.
                if (m_ConnectionPoint == null) Init();
                IFeatureProgress_SinkHelper pSinkHelper = new IFeatureProgress_SinkHelper();
                Int32 cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_StepDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// Unadvises the first helper whose Step delegate equals the handler and disconnects when
        /// none remain.
        /// </summary>
        public void remove_Step(IFeatureProgress_StepEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null) return;
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    IFeatureProgress_SinkHelper pSinkHelper = (IFeatureProgress_SinkHelper)m_aEventSinkHelpers[i];
                    // A helper whose add_Step was given null never matches, so its sink stays
                    // advised.
                    if (pSinkHelper.m_StepDelegate != null && pSinkHelper.m_StepDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// Casts the container now, so a wrong object fails here rather than on the first add_Step.
        /// </summary>
        public IFeatureProgress_EventProvider(Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }
        /// <summary>
        /// Calls Finalize and suppresses later finalization for this provider.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Relationship sink with three callbacks; the provider sets exactly one delegate per helper,
    /// so each helper's other two callbacks do nothing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IRelationshipClassEvents_SinkHelper : ESRI.ArcGIS.Geodatabase.IRelationshipClassEvents
    {
        /// <summary>
        /// Set only on helpers created by add_OnCreate.
        /// </summary>
        public IRelationshipClassEvents_OnCreateEventHandler m_OnCreateDelegate;
        /// <summary>
        /// Set only on helpers created by add_OnDelete.
        /// </summary>
        public IRelationshipClassEvents_OnDeleteEventHandler m_OnDeleteDelegate;
        /// <summary>
        /// Set only on helpers created by add_OnChange.
        /// </summary>
        public IRelationshipClassEvents_OnChangeEventHandler m_OnChangeDelegate;
        /// <summary>
        /// Cookie from Advise, used by whichever remove_ method matches this helper.
        /// </summary>
        public Int32 m_dwCookie;

        /// <summary>
        /// Every advised helper receives OnCreate, but only one made by add_OnCreate passes it on.
        /// </summary>
        public void OnCreate(ESRI.ArcGIS.Geodatabase.IRelationship Relationship)
        {
            if (m_OnCreateDelegate != null) m_OnCreateDelegate(Relationship);
            return;
        }

        /// <summary>
        /// A helper made by add_OnCreate also receives this call and ignores it, because its delete
        /// delegate is null.
        /// </summary>
        public void OnDelete(ESRI.ArcGIS.Geodatabase.IRelationship Relationship)
        {
            if (m_OnDeleteDelegate != null) m_OnDeleteDelegate(Relationship);
            return;
        }

        /// <summary>
        /// Forwards the changed relationship only when this helper was subscribed through
        /// add_OnChange.
        /// </summary>
        public void OnChange(ESRI.ArcGIS.Geodatabase.IRelationship Relationship)
        {
            if (m_OnChangeDelegate != null) m_OnChangeDelegate(Relationship);
            return;
        }
        /// <summary>
        /// Starts with all three delegates null so each unused callback is a no-op.
        /// </summary>
        internal IRelationshipClassEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnCreateDelegate = null;
            m_OnDeleteDelegate = null;
            m_OnChangeDelegate = null;
        }
    }

    internal sealed partial class IRelationshipClassEvents_EventProvider : IRelationshipClassEvents_Event, IDisposable
    {
        /// <summary>
        /// Kept for re-running Init after a full disconnect.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Shared by all three relationship events; the connection lasts until this list is empty.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// One connection point serves OnCreate, OnDelete and OnChange subscriptions alike.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pPoint = null;
            // Interface ID of the relationship class event interface; all three events use this
            // one connection point.
            Guid tmp_guid = new Guid(new Byte[] { 0x58, 0x3f, 0x69, 0xa6, 0xf3, 0xef, 0xd4, 0x11, 0x9f, 0xef, 0x00, 0xc0, 0x4f, 0x6b, 0xdf, 0x0c });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp_guid, out pPoint);
            m_ConnectionPoint = pPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Example: add_OnCreate then add_OnDelete gives two helpers and two cookies on the same
        /// connection point.
        /// </summary>
        public void add_OnCreate(IRelationshipClassEvents_OnCreateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Only the first subscription of any of the three events runs Init.
                if (m_ConnectionPoint == null) Init();
                IRelationshipClassEvents_SinkHelper pSinkHelper = new IRelationshipClassEvents_SinkHelper();
                Int32 cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_OnCreateDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// Looks only at OnCreate delegates, so a handler subscribed to OnDelete is not touched.
        /// </summary>
        public void remove_OnCreate(IRelationshipClassEvents_OnCreateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null) return;
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    IRelationshipClassEvents_SinkHelper pSinkHelper = (IRelationshipClassEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Helpers made for OnDelete or OnChange have this field null and are skipped.
                    if (pSinkHelper.m_OnCreateDelegate != null && pSinkHelper.m_OnCreateDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        if (count == 1)
                        {
                            // Runs only when this OnCreate helper was the last subscription of any
                            // kind.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// Adds a sink that forwards only OnDelete, though the source calls all three methods on
        /// it.
        /// </summary>
        public void add_OnDelete(IRelationshipClassEvents_OnDeleteEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                IRelationshipClassEvents_SinkHelper pSinkHelper = new IRelationshipClassEvents_SinkHelper();
                Int32 cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_OnDeleteDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// Removes the first matching OnDelete subscription; OnCreate and OnChange subscriptions
        /// keep the connection alive.
        /// </summary>
        public void remove_OnDelete(IRelationshipClassEvents_OnDeleteEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null) return;
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    IRelationshipClassEvents_SinkHelper pSinkHelper = (IRelationshipClassEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (pSinkHelper.m_OnDeleteDelegate != null && pSinkHelper.m_OnDeleteDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// Adds a sink that forwards only OnChange.
        /// </summary>
        public void add_OnChange(IRelationshipClassEvents_OnChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                IRelationshipClassEvents_SinkHelper pSinkHelper = new IRelationshipClassEvents_SinkHelper();
                Int32 cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_OnChangeDelegate = handler;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally { Monitor.Exit(this); }
        }

        /// <summary>
        /// Removes the first matching OnChange subscription and releases the connection if it was
        /// the last helper.
        /// </summary>
        public void remove_OnChange(IRelationshipClassEvents_OnChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null) return;
                Int32 count = m_aEventSinkHelpers.Count;
                for (Int32 i = 0; i < count; i++)
                {
                    IRelationshipClassEvents_SinkHelper pSinkHelper = (IRelationshipClassEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (pSinkHelper.m_OnChangeDelegate != null && pSinkHelper.m_OnChangeDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally { Monitor.Exit(this); }
        }
        /// <summary>
        /// The container is cast once here and reused by every later Init.
        /// </summary>
        public IRelationshipClassEvents_EventProvider(Object connectionPointContainer)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }
        /// <summary>
        /// Calls Finalize and then suppresses the GC finalizer for this provider.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Raster status sink forwarding Title, Message and Continue to whichever delegates are set; a
    /// null delegate makes its callback a no-op.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IRasterStatusEvent2_SinkHelper : ESRI.ArcGIS.DataSourcesRaster.IRasterStatusEvent2
    {
        /// <summary>
        /// Receives title text from the source.
        /// </summary>
        public IRasterStatusEvent2_TitleEventHandler m_TitleDelegate;
        /// <summary>
        /// Receives message text from the source.
        /// </summary>
        public IRasterStatusEvent2_MessageEventHandler m_MessageDelegate;
        /// <summary>
        /// Receives Continue calls; its parameter is an out bool.
        /// </summary>
        public IRasterStatusEvent2_ContinueEventHandler m_ContinueDelegate;
        /// <summary>
        /// Zero until a provider stores the Advise cookie.
        /// </summary>
        public Int32 m_dwCookie;

        /// <summary>
        /// Forwards the title string as received.
        /// </summary>
        public void Title(string Title)
        {
            if (m_TitleDelegate != null) m_TitleDelegate(Title);
            return;
        }

        /// <summary>
        /// Forwards the message string as received.
        /// </summary>
        public void Message(string Message)
        {
            if (m_MessageDelegate != null) m_MessageDelegate(Message);
            return;
        }

        /// <summary>
        /// With no Continue delegate, Pause goes back to the source unchanged.
        /// </summary>
        public void Continue(ref bool Pause)
        {
            // Pause is passed as out, so the handler cannot read the incoming value and must
            // assign one; whatever it assigns is returned to the source.
            if (m_ContinueDelegate != null) m_ContinueDelegate(out Pause);
            return;
        }
        /// <summary>
        /// Starts with no cookie and all three delegates null.
        /// </summary>
        internal IRasterStatusEvent2_SinkHelper()
        {
            m_dwCookie = 0;
            m_TitleDelegate = null;
            m_MessageDelegate = null;
            m_ContinueDelegate = null;
        }
    }
}
#pragma warning restore 1591
