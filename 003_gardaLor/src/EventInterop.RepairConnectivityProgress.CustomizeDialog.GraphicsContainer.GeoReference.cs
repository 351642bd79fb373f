/*
 * Connects COM connection-point events from ArcGIS objects to .NET delegates. An event provider
 * keeps a connection-point container and looks up one connection point by interface ID on the
 * first subscription. Each added handler gets its own new sink helper, registered with Advise and
 * kept in a shared list together with its cookie. Removing a handler finds the first helper
 * holding an equal delegate, unadvises it and, if it was the last helper, releases the connection
 * point so the next subscription starts over. Sink helpers implement the ArcGIS event interfaces
 * and pass each callback to their delegate for that event if one is set. All add and remove
 * methods lock the provider, because they share its list and connection point.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace gardaLor {
    internal sealed partial class IRepairConnectivityProgressEvents_EventProvider : IRepairConnectivityProgressEvents_Event, IDisposable {

        /// <summary>
        /// Lazy setup, reached from the add methods whenever m_ConnectionPoint is null: it asks the
        /// container for the connection point of one outgoing interface and starts an empty helper
        /// list. Because removing the last handler nulls both fields, Init runs again on the next
        /// subscription.
        /// </summary>
        void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint cp = null;
            // The interface ID chooses which event interface's connection point is requested; the
            // source expects the sinks passed to Advise to implement that interface.
            Guid guid = new Guid("CFA5B406-5B16-4817-86E5-BC632A7988C8");
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out cp);
            m_ConnectionPoint = cp;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each call creates a separate helper with its own Advise connection, so a handler added
        /// twice gives two helpers and is invoked twice per event.
        /// </summary>
        public void add_PutMessage(IRepairConnectivityProgressEvents_PutMessageEventHandler handler) {
             // Locking the provider makes Init, Advise and the list update one step, so concurrent
             // adds and removes cannot interleave on the shared fields.
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IRepairConnectivityProgressEvents_SinkHelper sinkHelper = new IRepairConnectivityProgressEvents_SinkHelper();
                Int32 dwCookie = 0;
                // Advise registers the helper with the COM source and returns a cookie naming that
                // connection. It runs before the helper is added to the list, so if Advise throws,
                // the list keeps no helper without a connection.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                // The cookie is kept on the helper because Unadvise in the remove method accepts
                // only this value.
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_PutMessageDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Returns quietly when nothing is subscribed. If no helper holds an equal delegate, the
        /// loop ends without changing anything.
        /// </summary>
        public void remove_PutMessage (IRepairConnectivityProgressEvents_PutMessageEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                // Count is read once before the loop. The loop stops right after RemoveAt, so this
                // stale value never indexes past the shortened list, and count == 1 means the list
                // is now empty.
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IRepairConnectivityProgressEvents_SinkHelper sinkHelper = (IRepairConnectivityProgressEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Delegate Equals compares target and method. Helpers made for other events
                    // have this field null and are skipped, and a null handler never matches.
                    if (sinkHelper.m_PutMessageDelegate != null && (sinkHelper.m_PutMessageDelegate.Equals(handler) == true)) {
                        // Only the first match is removed. Example: the same handler added twice
                        // leaves two helpers, and after one remove it still runs once per event.
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Example: with a single helper left, count is 1, so the connection point
                        // is released and both fields are nulled. With a PutMessage helper and a
                        // Step helper, count is 2 and the connection stays open for the other.
                        if (count == 1) {
                            // Drops the runtime-callable wrapper reference obtained from
                            // FindConnectionPoint, so the provider no longer holds the COM
                            // connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    // Ends the scan after the first match, so the index shift caused by RemoveAt
                    // is never seen.
                    break;
                    }
                }
            }
        }
        /// <summary>
        /// Uses the same list and connection point as every other event of this provider. One
        /// PutMessage and one MaxFeatures handler give two helpers and two Advise cookies.
        /// </summary>
        public void add_MaxFeatures(IRepairConnectivityProgressEvents_MaxFeaturesEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IRepairConnectivityProgressEvents_SinkHelper sinkHelper = new IRepairConnectivityProgressEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_MaxFeaturesDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Helpers added for other events have a null MaxFeatures delegate, so only MaxFeatures
        /// subscriptions can match here.
        /// </summary>
        public void remove_MaxFeatures (IRepairConnectivityProgressEvents_MaxFeaturesEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IRepairConnectivityProgressEvents_SinkHelper sinkHelper = (IRepairConnectivityProgressEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_MaxFeaturesDelegate != null && (sinkHelper.m_MaxFeaturesDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // The check counts helpers of every event kind. The connection point is
                        // released only when this was the only helper of any kind.
                        if (count == 1) {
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
        /// Same subscription steps as the other add methods. Only m_StepValueDelegate is set on the
        /// new helper.
        /// </summary>
        public void add_StepValue(IRepairConnectivityProgressEvents_StepValueEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IRepairConnectivityProgressEvents_SinkHelper sinkHelper = new IRepairConnectivityProgressEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_StepValueDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Removes the first helper whose StepValue delegate equals the handler, then unadvises its
        /// cookie.
        /// </summary>
        public void remove_StepValue (IRepairConnectivityProgressEvents_StepValueEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IRepairConnectivityProgressEvents_SinkHelper sinkHelper = (IRepairConnectivityProgressEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_StepValueDelegate != null && (sinkHelper.m_StepValueDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Reached only when the removed helper was the last one in the shared
                        // list. The next add of any event then runs Init again.
                        if (count == 1) {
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
        /// Only m_StepDelegate is set, so this helper reacts only to Step, and the other callbacks
        /// the source sends it do nothing.
        /// </summary>
        public void add_Step(IRepairConnectivityProgressEvents_StepEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IRepairConnectivityProgressEvents_SinkHelper sinkHelper = new IRepairConnectivityProgressEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_StepDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// A remove that finds nothing, for example for a handler that was never added, leaves the
        /// list and connection untouched.
        /// </summary>
        public void remove_Step (IRepairConnectivityProgressEvents_StepEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IRepairConnectivityProgressEvents_SinkHelper sinkHelper = (IRepairConnectivityProgressEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_StepDelegate != null && (sinkHelper.m_StepDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (count == 1) {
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
        /// Only the IsCancelled delegate is set on the new helper. Adding it twice registers two
        /// separate connections.
        /// </summary>
        public void add_IsCancelled(IRepairConnectivityProgressEvents_IsCancelledEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IRepairConnectivityProgressEvents_SinkHelper sinkHelper = new IRepairConnectivityProgressEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_IsCancelledDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Same removal scan, matching on m_IsCancelledDelegate and dropping only the first equal
        /// entry.
        /// </summary>
        public void remove_IsCancelled (IRepairConnectivityProgressEvents_IsCancelledEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IRepairConnectivityProgressEvents_SinkHelper sinkHelper = (IRepairConnectivityProgressEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_IsCancelledDelegate != null && (sinkHelper.m_IsCancelledDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // The emptied list is set to null rather than kept, so the null check at
                        // the top of every remove method also covers this state.
                        if (count == 1) {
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
        /// The constructor makes no COM calls; the connection point is looked up only on the first
        /// add. The cast throws InvalidCastException if the object does not implement
        /// IConnectionPointContainer. A null argument is stored as null and makes the first add
        /// fail inside Init.
        /// </summary>
        public IRepairConnectivityProgressEvents_EventProvider(System.Object connectionPointContainer) {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }
        /// <summary>
        /// Calls the class's Finalize method right away, then GC.SuppressFinalize tells the runtime
        /// not to run the finalizer for this object later.
        /// </summary>
        public void Dispose() {
            Finalize();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Kept for the provider's lifetime so Init can look up the connection point again after a
        /// full unsubscribe.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds helpers of every event kind together. It is null before the first add and after
        /// the last remove.
        /// </summary>
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means nothing is subscribed; the add methods use this as the signal to run Init.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    }

    /// <summary>
    /// Forwards ICustomizeDialogEvents calls to delegates. ClassInterface None gives COM only the
    /// implemented event interface, and FHidden hides the type in type-library browsers. A provider
    /// sets one delegate per instance.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ICustomizeDialogEvents_SinkHelper : ESRI.ArcGIS.Controls.ICustomizeDialogEvents {
        /// <summary>
        /// Internal, so only this assembly creates helpers. It starts with cookie 0 and both
        /// delegates null until a provider fills them in after Advise.
        /// </summary>
        internal ICustomizeDialogEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnStartDialogDelegate = null;
            m_OnCloseDialogDelegate = null;
        }

        // ICustomizeDialogEvents Members
        public void OnStartDialog()
        {
            // A helper advised only for OnCloseDialog still receives OnStartDialog from the
            // source, and this check turns that call into a no-op.
            if (m_OnStartDialogDelegate != null)
                m_OnStartDialogDelegate();
        }

        // ICustomizeDialogEvents Members
        public void OnCloseDialog()
        {
            // Invoked on the COM callback thread. Any exception from the handler comes out of this
            // call.
            if (m_OnCloseDialogDelegate != null)
                m_OnCloseDialogDelegate();
        }

        /// <summary>
        /// Public so the provider can assign the delegate directly right after Advise.
        /// </summary>
        public ICustomizeDialogEvents_OnStartDialogEventHandler m_OnStartDialogDelegate;
        public ICustomizeDialogEvents_OnCloseDialogEventHandler m_OnCloseDialogDelegate;
        /// <summary>
        /// Zero until Advise returns. The provider passes this value to Unadvise.
        /// </summary>
        public int m_dwCookie;
    }

    internal sealed partial class ICustomizeDialogEvents_EventProvider : ICustomizeDialogEvents_Event, IDisposable {

        /// <summary>
        /// Same lazy setup as the other provider, for the customize-dialog event interface. It is
        /// rerun after the last handler is removed.
        /// </summary>
        void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint cp = null;
            Guid guid = new Guid("6F4BA70A-55C1-4061-A29A-F2BD9C6A0B61");
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out cp);
            m_ConnectionPoint = cp;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// One helper and one Advise connection per added handler. Only the OnStartDialog delegate
        /// is filled in.
        /// </summary>
        public void add_OnStartDialog(ICustomizeDialogEvents_OnStartDialogEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                ICustomizeDialogEvents_SinkHelper sinkHelper = new ICustomizeDialogEvents_SinkHelper();
                Int32 dwCookie = 0;
                // The cookie returned here is the only handle later used to disconnect this
                // helper.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_OnStartDialogDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// A null list, before any add or after the last remove, makes this a no-op.
        /// </summary>
        public void remove_OnStartDialog (ICustomizeDialogEvents_OnStartDialogEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    ICustomizeDialogEvents_SinkHelper sinkHelper = (ICustomizeDialogEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Helpers registered for OnCloseDialog have this field null and are passed
                    // over.
                    if (sinkHelper.m_OnStartDialogDelegate != null && (sinkHelper.m_OnStartDialogDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Example: one OnStartDialog and one OnCloseDialog handler give count 2,
                        // so removing one keeps the connection. Removing the second gives count 1
                        // and releases it.
                        if (count == 1) {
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
        /// Shares the list and connection point with OnStartDialog subscriptions.
        /// </summary>
        public void add_OnCloseDialog(ICustomizeDialogEvents_OnCloseDialogEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                ICustomizeDialogEvents_SinkHelper sinkHelper = new ICustomizeDialogEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_OnCloseDialogDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Removes only the first helper whose OnCloseDialog delegate equals the handler.
        /// </summary>
        public void remove_OnCloseDialog (ICustomizeDialogEvents_OnCloseDialogEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    ICustomizeDialogEvents_SinkHelper sinkHelper = (ICustomizeDialogEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_OnCloseDialogDelegate != null && (sinkHelper.m_OnCloseDialogDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        // Unadvise happens after the helper leaves the list, and before the
                        // connection point may be released below.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (count == 1) {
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
        /// Stores the container only; no connection point is looked up until the first add.
        /// </summary>
        public ICustomizeDialogEvents_EventProvider(System.Object connectionPointContainer) {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }
        /// <summary>
        /// Runs Finalize immediately and tells the garbage collector not to finalize this object
        /// again.
        /// </summary>
        public void Dispose() {
            Finalize();
            GC.SuppressFinalize(this);
        }

        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null until the first subscription and again after the last removal.
        /// </summary>
        ArrayList m_aEventSinkHelpers;
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    }

    /// <summary>
    /// Forwards the five IGraphicsContainerEvents callbacks, passing element arguments through
    /// unchanged to whichever delegate is set.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IGraphicsContainerEvents_SinkHelper : ESRI.ArcGIS.Carto.IGraphicsContainerEvents {
        /// <summary>
        /// All five delegates start null, and a provider sets exactly one after Advise.
        /// </summary>
        internal IGraphicsContainerEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ElementAddedDelegate = null;
            m_ElementsAddedDelegate = null;
            m_ElementDeletedDelegate = null;
            m_AllElementsDeletedDelegate = null;
            m_ElementUpdatedDelegate = null;
        }

        // IGraphicsContainerEvents Members
        public void ElementAdded(ESRI.ArcGIS.Carto.IElement element)
        {
            // The element from the COM source is handed straight to the handler, without copying
            // or checking.
            if (m_ElementAddedDelegate != null)
                m_ElementAddedDelegate(element);
        }

        // IGraphicsContainerEvents Members
        public void ElementsAdded(ESRI.ArcGIS.Carto.IElementCollection elements)
        {
            // The collection argument is passed to the handler as received.
            if (m_ElementsAddedDelegate != null)
                m_ElementsAddedDelegate(elements);
        }

        // IGraphicsContainerEvents Members
        public void ElementDeleted(ESRI.ArcGIS.Carto.IElement element)
        {
            if (m_ElementDeletedDelegate != null)
                m_ElementDeletedDelegate(element);
        }

        // IGraphicsContainerEvents Members
        public void AllElementsDeleted()
        {
            // Has no argument; it forwards only the notification.
            if (m_AllElementsDeletedDelegate != null)
                m_AllElementsDeletedDelegate();
        }

        // IGraphicsContainerEvents Members
        public void ElementUpdated(ESRI.ArcGIS.Carto.IElement element)
        {
            // As with the other callbacks, nothing happens when this helper was made for a
            // different event.
            if (m_ElementUpdatedDelegate != null)
                m_ElementUpdatedDelegate(element);
        }

        /// <summary>
        /// Public fields let the provider attach the handler after Advise has returned the cookie.
        /// </summary>
        public IGraphicsContainerEvents_ElementAddedEventHandler m_ElementAddedDelegate;
        public IGraphicsContainerEvents_ElementsAddedEventHandler m_ElementsAddedDelegate;
        public IGraphicsContainerEvents_ElementDeletedEventHandler m_ElementDeletedDelegate;
        public IGraphicsContainerEvents_AllElementsDeletedEventHandler m_AllElementsDeletedDelegate;
        public IGraphicsContainerEvents_ElementUpdatedEventHandler m_ElementUpdatedDelegate;
        /// <summary>
        /// Set from Advise and read by the remove methods for Unadvise.
        /// </summary>
        public int m_dwCookie;
    }

    internal sealed partial class IGraphicsContainerEvents_EventProvider : IGraphicsContainerEvents_Event, IDisposable {

        /// <summary>
        /// Lazy lookup of the graphics-container events connection point, plus a new empty helper
        /// list.
        /// </summary>
        void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint cp = null;
            Guid guid = new Guid("8694707C-D4E2-4F77-A02F-D36397A8534D");
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out cp);
            m_ConnectionPoint = cp;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each ElementAdded handler gets its own helper and connection. Helpers for the other four
        /// events share the same list.
        /// </summary>
        public void add_ElementAdded(IGraphicsContainerEvents_ElementAddedEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IGraphicsContainerEvents_SinkHelper sinkHelper = new IGraphicsContainerEvents_SinkHelper();
                Int32 dwCookie = 0;
                // Advise is called under the lock, so no remove can see a half-registered helper.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ElementAddedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Matching is by delegate equality, so passing a new delegate for the same method and
        /// target also removes the subscription.
        /// </summary>
        public void remove_ElementAdded (IGraphicsContainerEvents_ElementAddedEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IGraphicsContainerEvents_SinkHelper sinkHelper = (IGraphicsContainerEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_ElementAddedDelegate != null && (sinkHelper.m_ElementAddedDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // The connection point is released only when this was the single remaining
                        // helper among all five event kinds.
                        if (count == 1) {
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
        /// Same pattern; only m_ElementsAddedDelegate is set on the helper.
        /// </summary>
        public void add_ElementsAdded(IGraphicsContainerEvents_ElementsAddedEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IGraphicsContainerEvents_SinkHelper sinkHelper = new IGraphicsContainerEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ElementsAddedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Helpers for ElementAdded, ElementDeleted and the others are skipped because this field
        /// is null on them.
        /// </summary>
        public void remove_ElementsAdded (IGraphicsContainerEvents_ElementsAddedEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IGraphicsContainerEvents_SinkHelper sinkHelper = (IGraphicsContainerEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_ElementsAddedDelegate != null && (sinkHelper.m_ElementsAddedDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (count == 1) {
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
        /// Adds one helper and one Advise connection for ElementDeleted.
        /// </summary>
        public void add_ElementDeleted(IGraphicsContainerEvents_ElementDeletedEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IGraphicsContainerEvents_SinkHelper sinkHelper = new IGraphicsContainerEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ElementDeletedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Removes the first equal ElementDeleted subscription and unadvises its cookie.
        /// </summary>
        public void remove_ElementDeleted (IGraphicsContainerEvents_ElementDeletedEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IGraphicsContainerEvents_SinkHelper sinkHelper = (IGraphicsContainerEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_ElementDeletedDelegate != null && (sinkHelper.m_ElementDeletedDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (count == 1) {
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
        /// The handler takes no element. Only m_AllElementsDeletedDelegate is set on the new
        /// helper.
        /// </summary>
        public void add_AllElementsDeleted(IGraphicsContainerEvents_AllElementsDeletedEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IGraphicsContainerEvents_SinkHelper sinkHelper = new IGraphicsContainerEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_AllElementsDeletedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// A handler never added here leaves the list unchanged.
        /// </summary>
        public void remove_AllElementsDeleted (IGraphicsContainerEvents_AllElementsDeletedEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IGraphicsContainerEvents_SinkHelper sinkHelper = (IGraphicsContainerEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_AllElementsDeletedDelegate != null && (sinkHelper.m_AllElementsDeletedDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (count == 1) {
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
        /// Adds an ElementUpdated helper to the same shared list.
        /// </summary>
        public void add_ElementUpdated(IGraphicsContainerEvents_ElementUpdatedEventHandler handler) {
             lock(this) {
                if (m_ConnectionPoint == null) Init();
                IGraphicsContainerEvents_SinkHelper sinkHelper = new IGraphicsContainerEvents_SinkHelper();
                Int32 dwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ElementUpdatedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
             }
        }
        /// <summary>
        /// Same scan, matching on m_ElementUpdatedDelegate.
        /// </summary>
        public void remove_ElementUpdated (IGraphicsContainerEvents_ElementUpdatedEventHandler handler) {
            lock(this) {
                if (m_aEventSinkHelpers == null) return;
                int count = m_aEventSinkHelpers.Count;
                for (int i = 0;i < count; i++) {
                    IGraphicsContainerEvents_SinkHelper sinkHelper = (IGraphicsContainerEvents_SinkHelper)m_aEventSinkHelpers[i];
                    if (sinkHelper.m_ElementUpdatedDelegate != null && (sinkHelper.m_ElementUpdatedDelegate.Equals(handler) == true)) {
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Release and nulling together return the provider to its state before the
                        // first add.
                        if (count == 1) {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                    // Stopping after the first match keeps later duplicates subscribed.
                    break;
                    }
                }
            }
        }
        /// <summary>
        /// Casting a COM object here queries for IConnectionPointContainer, and an object without
        /// it throws InvalidCastException.
        /// </summary>
        public IGraphicsContainerEvents_EventProvider(System.Object connectionPointContainer) {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }
        /// <summary>
        /// GC.SuppressFinalize after the direct Finalize call stops the runtime from finalizing
        /// this object a second time.
        /// </summary>
        public void Dispose() {
            Finalize();
            GC.SuppressFinalize(this);
        }

        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Its nullness is what the add methods test to decide whether Init must run.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    }

    /// <summary>
    /// Forwards the two IGeoReferenceEvents callbacks to whichever delegate is set. Attributes as
    /// on the other helpers keep it out of COM class-interface generation and type-library
    /// browsing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IGeoReferenceEvents_SinkHelper : ESRI.ArcGIS.Carto.IGeoReferenceEvents {
        /// <summary>
        /// Starts with cookie 0 and no delegates.
        /// </summary>
        internal IGeoReferenceEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_GeoReferenceModifiedDelegate = null;
            m_GeoReferenceResetDelegate = null;
        }

        // IGeoReferenceEvents Members
        public void GeoReferenceModified()
        {
            // The null check turns the call into a no-op on helpers set up only for
            // GeoReferenceReset.
            if (m_GeoReferenceModifiedDelegate != null)
                m_GeoReferenceModifiedDelegate();
        }

        // IGeoReferenceEvents Members
        public void GeoReferenceReset()
        {
            // The null check turns the call into a no-op on helpers set up only for
            // GeoReferenceModified.
            if (m_GeoReferenceResetDelegate != null)
                m_GeoReferenceResetDelegate();
        }

        /// <summary>
        /// Public so whatever creates the helper can assign the handler directly.
        /// </summary>
        public IGeoReferenceEvents_GeoReferenceModifiedEventHandler m_GeoReferenceModifiedDelegate;
        public IGeoReferenceEvents_GeoReferenceResetEventHandler m_GeoReferenceResetDelegate;
        /// <summary>
        /// Set from the Advise result and passed to Unadvise when the handler is removed.
        /// </summary>
        public int m_dwCookie;
    }
}
