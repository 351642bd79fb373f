/*
 * Bridges COM connection-point events from map, page, workspace, selection and raster-status
 * sources to .NET delegates. Each provider wraps a connection-point container and looks up one
 * connection point on the first subscription. For every delegate added, it creates a fresh sink
 * helper, advises it to the COM source and keeps it in a list with its cookie. When the source
 * raises an event, COM calls the matching method on a helper, which forwards to its delegate if
 * one is set. Removing the last helper releases the connection point so the next add starts over,
 * and every add and remove locks on the provider object.
 */
#pragma warning disable 1591

namespace gardaLor {
    
    
    /// <summary>
    ///The event sink helper for IMapEvents.
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IMapEvents_SinkHelper : ESRI.ArcGIS.Carto.IMapEvents {
        
        /// <summary>
        /// Target for VersionChanged. It stays null unless this helper was created by
        /// add_VersionChanged, because each add method fills in only the delegate for its own
        /// event.
        /// </summary>
        public IMapEvents_VersionChangedEventHandler m_VersionChangedDelegate;
        
        /// <summary>
        /// Target for FeatureClassChanged; set only on helpers created by add_FeatureClassChanged,
        /// null on all others.
        /// </summary>
        public IMapEvents_FeatureClassChangedEventHandler m_FeatureClassChangedDelegate;
        
        /// <summary>
        /// Token returned by IConnectionPoint.Advise for this helper alone; the provider passes it
        /// back to Unadvise to end this one connection. It is 0 until Advise succeeds.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Called by the COM source for every advised helper of this provider. Helpers made for
        /// FeatureClassChanged have a null delegate here, so they ignore the call and only helpers
        /// added for this event forward it.
        /// </summary>
        public void VersionChanged(ESRI.ArcGIS.Geodatabase.IVersion NewVersion, ESRI.ArcGIS.Geodatabase.IVersion oldVersion) {
            if ((this.m_VersionChangedDelegate != null)) {
                this.m_VersionChangedDelegate(NewVersion, oldVersion);
            }
        }
        
        /// <summary>
        /// Same forwarding rule as VersionChanged: both feature classes pass through unchanged, and
        /// a helper without this delegate does nothing.
        /// </summary>
        public void FeatureClassChanged(ESRI.ArcGIS.Geodatabase.IFeatureClass NewClass, ESRI.ArcGIS.Geodatabase.IFeatureClass oldClass) {
            if ((this.m_FeatureClassChangedDelegate != null)) {
                this.m_FeatureClassChangedDelegate(NewClass, oldClass);
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly, such as the provider add methods, creates
        /// helpers; every target starts null and the cookie starts at 0.
        /// </summary>
        internal IMapEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_VersionChangedDelegate = null;
            this.m_FeatureClassChangedDelegate = null;
        }
    }
    
    /// <summary>
    ///The event provider for IMapEvents.
    ///</summary>
    internal sealed class IMapEvents_EventProvider : IMapEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Source object cast once in the constructor; read only by Init to look up the connection
        /// point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per successful add, for both events together; it is null before
        /// the first add and again after the last helper is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// In the add and remove paths this is null exactly when the helper list is null: Init sets
        /// both, and removing the last helper clears both.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Finds the connection point for the event interface identified by the GUID below and
        /// starts an empty helper list. It runs only while m_ConnectionPoint is null and always
        /// under the caller's lock.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            System.Guid g = new System.Guid(new byte[] {
                        44,
                        91,
                        177,
                        209,
                        35,
                        7,
                        211,
                        17,
                        159,
                        51,
                        0,
                        192,
                        79,
                        107,
                        201,
                        121});
            // The point arrives through the out parameter and is stored only after the lookup
            // returns, so a throwing lookup leaves both fields unchanged.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each call opens a separate COM connection instead of sharing one. Adding the same
        /// delegate twice creates two helpers and two cookies, so the delegate then runs twice per
        /// event.
        /// </summary>
        public void add_VersionChanged(IMapEvents_VersionChangedEventHandler EventSink) {
            // The lock stops two callers from both seeing a null connection point and running Init
            // twice, and it keeps the list from changing while a remove loop walks it.
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    // Lazy setup; it also runs again after the last remove has released and
                    // cleared the connection point.
                    this.Init();
                }
                IMapEvents_SinkHelper pSinkHelper = new IMapEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the helper is never listed, and the finally block still
                // releases the lock.
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                // The delegate is set after Advise, so an event raised between these two steps
                // reaches a helper with a null delegate and is dropped.
                pSinkHelper.m_VersionChangedDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Finds the first helper whose VersionChanged delegate equals the given one, then drops it
        /// and unadvises it. A delegate that was never added, or a provider with no list, leaves
        /// everything unchanged.
        /// </summary>
        public void remove_VersionChanged(IMapEvents_VersionChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    // Count is read once before the loop; this is safe because the loop returns
                    // right after its single RemoveAt, so it never indexes past the shortened
                    // list.
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IMapEvents_SinkHelper sinkHelper = ((IMapEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Delegate.Equals compares target and method, so a new delegate built from
                        // the same instance method matches the stored one.
                        if (((sinkHelper.m_VersionChangedDelegate != null) 
                                    && sinkHelper.m_VersionChangedDelegate.Equals(EventSink))) {
                            // The helper leaves the list before Unadvise, so if Unadvise throws,
                            // the helper is already out of the list.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count is the size before removal and covers helpers of both events.
                            // With one VersionChanged and one FeatureClassChanged helper, the
                            // first remove sees 2 and keeps the point. The second sees 1, releases
                            // the COM reference and nulls both fields.
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as add_VersionChanged, but the new helper carries only the
        /// FeatureClassChanged delegate.
        /// </summary>
        public void add_FeatureClassChanged(IMapEvents_FeatureClassChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                IMapEvents_SinkHelper pSinkHelper = new IMapEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_FeatureClassChangedDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only helpers holding a FeatureClassChanged delegate can match; helpers added for
        /// VersionChanged have null here and are skipped.
        /// </summary>
        public void remove_FeatureClassChanged(IMapEvents_FeatureClassChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IMapEvents_SinkHelper sinkHelper = ((IMapEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_FeatureClassChangedDelegate != null) 
                                    && sinkHelper.m_FeatureClassChangedDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // As in remove_VersionChanged, the release happens only when this was
                            // the last helper of either event.
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only stores the source cast to IConnectionPointContainer; no connection is made until
        /// the first add. A source that lacks that interface makes this cast throw.
        /// </summary>
        public IMapEvents_EventProvider(object pContainer) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pContainer));
        }
        
        /// <summary>
        /// Unadvises every sink still held and releases the connection point, as the remove methods
        /// do for the last sink, then suppresses finalization.
        /// </summary>
        public void Dispose() {
            // Passes the connection point and helper list by reference, with a function that reads
            // each helper's cookie. This lets the shared teardown routine unadvise and reset them
            // without knowing the helper type.
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IMapEvents_SinkHelper)sinkHelper).m_dwCookie);
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    ///The event sink helper for IPageEvents.
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(0)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IPageEvents_SinkHelper : ESRI.ArcGIS.Carto.IPageEvents {
        
        /// <summary>
        /// Target for PageUnitsChanged; a helper holds at most one of its four delegates, namely
        /// the one its add method assigned.
        /// </summary>
        public IPageEvents_PageUnitsChangedEventHandler m_PageUnitsChangedDelegate;
        
        public IPageEvents_PageSizeChangedEventHandler m_PageSizeChangedDelegate;
        
        public IPageEvents_PageMarginsChangedEventHandler m_PageMarginsChangedDelegate;
        
        public IPageEvents_PageColorChangedEventHandler m_PageColorChangedDelegate;
        
        /// <summary>
        /// Advise cookie for this helper, later used by the matching remove method to Unadvise; it
        /// is 0 before advising.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The old and new values arrive as plain objects and pass through uncast, so any type
        /// check is left to the delegate.
        /// </summary>
        public void PageUnitsChanged(object New, object Old) {
            if ((this.m_PageUnitsChangedDelegate != null)) {
                this.m_PageUnitsChangedDelegate(New, Old);
            }
        }
        
        public void PageSizeChanged(object New, object Old) {
            if ((this.m_PageSizeChangedDelegate != null)) {
                this.m_PageSizeChangedDelegate(New, Old);
            }
        }
        
        public void PageMarginsChanged(object New, object Old) {
            if ((this.m_PageMarginsChangedDelegate != null)) {
                this.m_PageMarginsChangedDelegate(New, Old);
            }
        }
        
        /// <summary>
        /// Both colors are passed on by reference. If the delegate assigns NewColor or oldColor,
        /// the COM caller sees the new references after the call returns.
        /// </summary>
        public void PageColorChanged(ref ESRI.ArcGIS.Display.IColor NewColor, ref ESRI.ArcGIS.Display.IColor oldColor) {
            if ((this.m_PageColorChangedDelegate != null)) {
                this.m_PageColorChangedDelegate(ref NewColor, ref oldColor);
            }
        }
        
        /// <summary>
        /// All four targets start null, so a helper forwards nothing until its add method assigns
        /// one.
        /// </summary>
        internal IPageEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_PageUnitsChangedDelegate = null;
            this.m_PageSizeChangedDelegate = null;
            this.m_PageMarginsChangedDelegate = null;
            this.m_PageColorChangedDelegate = null;
        }
    }
    
    /// <summary>
    ///The event provider for IPageEvents.
    ///</summary>
    internal sealed class IPageEvents_EventProvider : IPageEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Container cast in the constructor; Init uses it to find the page-events connection
        /// point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Shared by all four page events; its Count decides when the connection point is released.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Created on demand by Init and released by the remove that empties the list; Dispose also
        /// receives it by reference.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Same lazy lookup as the map provider, with the page-events GUID; it runs only while no
        /// connection point is held.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            System.Guid g = new System.Guid(new byte[] {
                        229,
                        52,
                        189,
                        131,
                        59,
                        206,
                        209,
                        17,
                        135,
                        110,
                        0,
                        0,
                        248,
                        117,
                        23,
                        32});
            // The connection point found here serves all four page events; each subscriber gets
            // its own cookie on it.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Creates and advises a new helper whose only target is the PageUnitsChanged delegate,
        /// then lists it so a later remove can find its cookie.
        /// </summary>
        public void add_PageUnitsChanged(IPageEvents_PageUnitsChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                IPageEvents_SinkHelper pSinkHelper = new IPageEvents_SinkHelper();
                int cookie = 0;
                // The helper itself is passed to Advise, so COM calls its interface methods
                // directly; ClassInterfaceType.None exposes only those interfaces to COM.
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_PageUnitsChangedDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first helper whose PageUnitsChanged delegate equals the argument; anything
        /// else listed for this or other page events stays advised.
        /// </summary>
        public void remove_PageUnitsChanged(IPageEvents_PageUnitsChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IPageEvents_SinkHelper sinkHelper = ((IPageEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_PageUnitsChangedDelegate != null) 
                                    && sinkHelper.m_PageUnitsChangedDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count covers helpers for all four page events. With units, size and
                            // color subscribers, removing units sees 3 and keeps the point; only
                            // the remove that sees 1 releases it.
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as add_PageUnitsChanged, but the new helper gets only the PageSizeChanged
        /// delegate.
        /// </summary>
        public void add_PageSizeChanged(IPageEvents_PageSizeChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                IPageEvents_SinkHelper pSinkHelper = new IPageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_PageSizeChangedDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on PageSizeChanged only; equal delegates stored on helpers for other page events
        /// are not considered.
        /// </summary>
        public void remove_PageSizeChanged(IPageEvents_PageSizeChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IPageEvents_SinkHelper sinkHelper = ((IPageEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_PageSizeChangedDelegate != null) 
                                    && sinkHelper.m_PageSizeChangedDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as the other page adds, filling only the PageMarginsChanged target.
        /// </summary>
        public void add_PageMarginsChanged(IPageEvents_PageMarginsChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                IPageEvents_SinkHelper pSinkHelper = new IPageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_PageMarginsChangedDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on PageMarginsChanged only and unadvises at most one helper per call.
        /// </summary>
        public void remove_PageMarginsChanged(IPageEvents_PageMarginsChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IPageEvents_SinkHelper sinkHelper = ((IPageEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_PageMarginsChangedDelegate != null) 
                                    && sinkHelper.m_PageMarginsChangedDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes the ref-parameter color handler; the helper forwards the color references by
        /// reference.
        /// </summary>
        public void add_PageColorChanged(IPageEvents_PageColorChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                IPageEvents_SinkHelper pSinkHelper = new IPageEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_PageColorChangedDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on PageColorChanged only; a second identical subscription needs a second remove
        /// call.
        /// </summary>
        public void remove_PageColorChanged(IPageEvents_PageColorChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IPageEvents_SinkHelper sinkHelper = ((IPageEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_PageColorChangedDelegate != null) 
                                    && sinkHelper.m_PageColorChangedDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Stores the source as its connection-point container; a source without that interface
        /// fails the cast here.
        /// </summary>
        public IPageEvents_EventProvider(object pContainer) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pContainer));
        }
        
        /// <summary>
        /// Same teardown call as the map provider, with a cookie reader that casts each element to
        /// the page sink helper type.
        /// </summary>
        public void Dispose() {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IPageEvents_SinkHelper)sinkHelper).m_dwCookie);
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    ///The event sink helper for IWorkspaceEvents.
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IWorkspaceEvents_SinkHelper : ESRI.ArcGIS.Geodatabase.IWorkspaceEvents {
        
        /// <summary>
        /// Target for OnCreateDataset; set only on helpers created by add_OnCreateDataset.
        /// </summary>
        public IWorkspaceEvents_OnCreateDatasetEventHandler m_OnCreateDatasetDelegate;
        
        public IWorkspaceEvents_OnRenameDatasetEventHandler m_OnRenameDatasetDelegate;
        
        public IWorkspaceEvents_OnDeleteDatasetEventHandler m_OnDeleteDatasetDelegate;
        
        /// <summary>
        /// Cookie from Advise that identifies this helper's connection when it is later unadvised.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Forwards the created dataset as received; without a delegate, the call is ignored.
        /// </summary>
        public void OnCreateDataset(ESRI.ArcGIS.Geodatabase.IDataset Dataset) {
            if ((this.m_OnCreateDatasetDelegate != null)) {
                this.m_OnCreateDatasetDelegate(Dataset);
            }
        }
        
        /// <summary>
        /// Passes the renamed dataset along with its old name base and owner strings, unchanged, in
        /// the same order.
        /// </summary>
        public void OnRenameDataset(ESRI.ArcGIS.Geodatabase.IDataset Dataset, string OldNameBase, string OldNameOwner) {
            if ((this.m_OnRenameDatasetDelegate != null)) {
                this.m_OnRenameDatasetDelegate(Dataset, OldNameBase, OldNameOwner);
            }
        }
        
        /// <summary>
        /// Forwards the deleted dataset; a helper made for another workspace event ignores this
        /// call.
        /// </summary>
        public void OnDeleteDataset(ESRI.ArcGIS.Geodatabase.IDataset Dataset) {
            if ((this.m_OnDeleteDatasetDelegate != null)) {
                this.m_OnDeleteDatasetDelegate(Dataset);
            }
        }
        
        /// <summary>
        /// Starts with a 0 cookie and no targets; the provider fills in one target right after
        /// Advise.
        /// </summary>
        internal IWorkspaceEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OnCreateDatasetDelegate = null;
            this.m_OnRenameDatasetDelegate = null;
            this.m_OnDeleteDatasetDelegate = null;
        }
    }
    
    /// <summary>
    ///The event provider for IWorkspaceEvents.
    ///</summary>
    internal sealed class IWorkspaceEvents_EventProvider : IWorkspaceEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Workspace source cast in the constructor and read only by Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One entry per active workspace subscription, across create, rename and delete.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null until the first add and again after the last remove; every add checks it to decide
        /// whether to run Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the workspace-events connection point by the GUID below and resets the helper
        /// list to empty.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            System.Guid g = new System.Guid(new byte[] {
                        196,
                        193,
                        16,
                        218,
                        163,
                        9,
                        212,
                        17,
                        159,
                        170,
                        0,
                        192,
                        79,
                        107,
                        223,
                        12});
            // Both fields are assigned only after a successful lookup, which keeps them null
            // together if the lookup throws.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Runs under the provider lock, so Init, Advise and the list append happen as one step
        /// relative to other adds and removes.
        /// </summary>
        public void add_OnCreateDataset(IWorkspaceEvents_OnCreateDatasetEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                IWorkspaceEvents_SinkHelper pSinkHelper = new IWorkspaceEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_OnCreateDatasetDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Linear search from the front, so with duplicates the earliest added matching helper is
        /// the one removed.
        /// </summary>
        public void remove_OnCreateDataset(IWorkspaceEvents_OnCreateDatasetEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IWorkspaceEvents_SinkHelper sinkHelper = ((IWorkspaceEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_OnCreateDatasetDelegate != null) 
                                    && sinkHelper.m_OnCreateDatasetDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // The connection point is released only after the final helper of any
                            // workspace event goes; later adds then run Init again.
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as add_OnCreateDataset, but the helper forwards only OnRenameDataset.
        /// </summary>
        public void add_OnRenameDataset(IWorkspaceEvents_OnRenameDatasetEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                IWorkspaceEvents_SinkHelper pSinkHelper = new IWorkspaceEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_OnRenameDatasetDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on OnRenameDataset only and returns right after the first match.
        /// </summary>
        public void remove_OnRenameDataset(IWorkspaceEvents_OnRenameDatasetEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IWorkspaceEvents_SinkHelper sinkHelper = ((IWorkspaceEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_OnRenameDatasetDelegate != null) 
                                    && sinkHelper.m_OnRenameDatasetDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps again, storing only the OnDeleteDataset delegate on the new helper.
        /// </summary>
        public void add_OnDeleteDataset(IWorkspaceEvents_OnDeleteDatasetEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                IWorkspaceEvents_SinkHelper pSinkHelper = new IWorkspaceEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_OnDeleteDatasetDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on OnDeleteDataset only; if nothing matches, no COM call is made.
        /// </summary>
        public void remove_OnDeleteDataset(IWorkspaceEvents_OnDeleteDatasetEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        IWorkspaceEvents_SinkHelper sinkHelper = ((IWorkspaceEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_OnDeleteDatasetDelegate != null) 
                                    && sinkHelper.m_OnDeleteDatasetDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Stores the workspace source; nothing is advised until a delegate is added.
        /// </summary>
        public IWorkspaceEvents_EventProvider(object pContainer) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pContainer));
        }
        
        /// <summary>
        /// Hands the workspace helpers and connection point to the shared teardown, reading cookies
        /// through the workspace helper type.
        /// </summary>
        public void Dispose() {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((IWorkspaceEvents_SinkHelper)sinkHelper).m_dwCookie);
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    ///The event sink helper for ISelectionEvents.
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ISelectionEvents_SinkHelper : ESRI.ArcGIS.Carto.ISelectionEvents {

        /// <summary>
        /// Sole target of this helper; the event has no arguments.
        /// </summary>
        public ISelectionEvents_SelectionChangedEventHandler m_SelectionChangedDelegate;

        /// <summary>
        /// Cookie from Advise, used by remove_SelectionChanged to end this connection.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Invokes the delegate with no arguments, or does nothing if none is set.
        /// </summary>
        public void SelectionChanged() {
            if ((this.m_SelectionChangedDelegate != null)) {
                this.m_SelectionChangedDelegate();
            }
        }
        
        /// <summary>
        /// Starts unadvised with no target.
        /// </summary>
        internal ISelectionEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_SelectionChangedDelegate = null;
        }
    }
    
    /// <summary>
    ///The event provider for ISelectionEvents.
    ///</summary>
    internal sealed class ISelectionEvents_EventProvider : ISelectionEvents_Event, System.IDisposable {
        
        /// <summary>
        /// Selection source cast in the constructor; used only by Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Every entry here is a SelectionChanged helper, because the provider has no other event.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Released and nulled when the only remaining helper is removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Finds the selection-events connection point by the GUID below and starts an empty list.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            System.Guid g = new System.Guid(new byte[] {
                        17,
                        19,
                        225,
                        7,
                        21,
                        214,
                        209,
                        17,
                        162,
                        27,
                        8,
                        0,
                        9,
                        182,
                        242,
                        43});
            // Stored only after the lookup returns it through the out parameter.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// One helper and one COM connection per added delegate. Two identical adds make the
        /// delegate run twice per selection change until both are removed.
        /// </summary>
        public void add_SelectionChanged(ISelectionEvents_SelectionChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                ISelectionEvents_SinkHelper pSinkHelper = new ISelectionEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(pSinkHelper, out cookie);
                pSinkHelper.m_dwCookie = cookie;
                pSinkHelper.m_SelectionChangedDelegate = EventSink;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one matching helper per call, starting from the earliest added.
        /// </summary>
        public void remove_SelectionChanged(ISelectionEvents_SelectionChangedEventHandler EventSink) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < count); i = (i + 1)) {
                        ISelectionEvents_SinkHelper sinkHelper = ((ISelectionEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((sinkHelper.m_SelectionChangedDelegate != null) 
                                    && sinkHelper.m_SelectionChangedDelegate.Equals(EventSink))) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // With a single event, count is simply the number of SelectionChanged
                            // subscribers before this removal; 1 means this removal empties the
                            // list.
                            if ((count <= 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_aEventSinkHelpers = null;
                                m_ConnectionPoint = null;
                            }
                            return;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only casts and stores the source; the connection point is looked up on the first add.
        /// </summary>
        public ISelectionEvents_EventProvider(object pContainer) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pContainer));
        }
        
        /// <summary>
        /// Passes the selection helpers and connection point to the shared teardown with a cookie
        /// reader for this helper type.
        /// </summary>
        public void Dispose() {
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISelectionEvents_SinkHelper)sinkHelper).m_dwCookie);
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    ///The event sink helper for IERasterStatus.
    ///</summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class IERasterStatus_SinkHelper : ESRI.ArcGIS.DataSourcesRaster.IERasterStatus {

        /// <summary>
        /// Target for UpdateTaskName; null until something assigns it.
        /// </summary>
        public IERasterStatus_UpdateTaskNameEventHandler m_UpdateTaskNameDelegate;

        /// <summary>
        /// Target for QueryCancel; its bool result is handed back to the COM caller.
        /// </summary>
        public IERasterStatus_QueryCancelEventHandler m_QueryCancelDelegate;

        public IERasterStatus_UpdateTaskStatusEventHandler m_UpdateTaskStatusDelegate;

        public IERasterStatus_ResetCancelEventHandler m_ResetCancelDelegate;

        /// <summary>
        /// Cookie slot for an Advise connection; it stays 0 unless code that advises this helper
        /// sets it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Forwards the task name unchanged; without a delegate, the name is ignored.
        /// </summary>
        public void UpdateTaskName(string Name) {
            if ((this.m_UpdateTaskNameDelegate != null)) {
                this.m_UpdateTaskNameDelegate(Name);
            }
        }
        
        /// <summary>
        /// Asks the delegate whether to cancel and returns its answer.
        /// </summary>
        public bool QueryCancel() {
            if ((this.m_QueryCancelDelegate != null)) {
                return this.m_QueryCancelDelegate();
            }
            // With no delegate set, the answer is false, so the caller is never told to cancel.
            return false;
        }
        
        /// <summary>
        /// Forwards the status text and completion value exactly as received; no range is checked
        /// here.
        /// </summary>
        public void UpdateTaskStatus(string status, double percentComplete) {
            if ((this.m_UpdateTaskStatusDelegate != null)) {
                this.m_UpdateTaskStatusDelegate(status, percentComplete);
            }
        }
        
        /// <summary>
        /// Calls the delegate with no arguments, or does nothing if none is set.
        /// </summary>
        public void ResetCancel() {
            if ((this.m_ResetCancelDelegate != null)) {
                this.m_ResetCancelDelegate();
            }
        }
        
        /// <summary>
        /// Every target starts null, so QueryCancel answers false until a delegate is assigned.
        /// </summary>
        internal IERasterStatus_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_UpdateTaskNameDelegate = null;
            this.m_QueryCancelDelegate = null;
            this.m_UpdateTaskStatusDelegate = null;
            this.m_ResetCancelDelegate = null;
        }
    }
}

#pragma warning restore 1591
