/*
 * Bridges COM connection-point events from the TOC buddy and scene control objects to .NET
 * delegates. Each provider is given an object that it casts to IConnectionPointContainer. When the
 * first handler is added, the provider looks up one connection point by interface ID and creates a
 * list of sink helpers. Every add creates a fresh sink helper, advises it on that connection
 * point, stores the returned cookie and the one delegate it serves, and appends it to the list.
 * Every remove unadvises the first helper whose matching delegate equals the handler; when that
 * was the last helper, it also releases the connection point so the next add starts over. Add and
 * remove serialize on a lock over the provider instance.
 */
namespace gardaLor
{
    /// <summary>
    /// COM-visible receiver that the event source calls back into. ClassInterfaceType.None exposes
    /// only the implemented event interface and no generated class interface, and FHidden keeps the
    /// type out of type-library browsers. One instance serves exactly one subscription: the
    /// provider sets a single delegate field per helper, so the other field stays null and that
    /// callback does nothing.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ITOCBuddyEvents_SinkHelper : global::ESRI.ArcGIS.Controls.ITOCBuddyEvents
    {
        
        /// <summary>
        /// Set only by the provider's add_ActiveViewReplaced. Its remove method matches helpers by
        /// comparing this field against the handler being removed.
        /// </summary>
        public ITOCBuddyEvents_ActiveViewReplacedEventHandler m_ActiveViewReplacedDelegate;
        
        /// <summary>
        /// Set only by add_ActiveViewChanged. For helpers created by the other add method it stays
        /// null, which is why the remove loops check it for null before calling Equals.
        /// </summary>
        public ITOCBuddyEvents_ActiveViewChangedEventHandler m_ActiveViewChangedDelegate;
        
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise for this helper. It identifies the advise for
        /// the later Unadvise, so it must be kept as long as the helper is still advised. It is
        /// zero until the provider writes it right after Advise returns.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Called by the COM source. It forwards the view object unchanged to the stored delegate.
        /// </summary>
        public void ActiveViewReplaced(global::ESRI.ArcGIS.Carto.IActiveView activeView)
        {
            // A null delegate means this helper was advised for the other event, or the callback
            // arrived between Advise and the delegate assignment. In both cases the call is
            // dropped without throwing back into the COM caller.
            if ((this.m_ActiveViewReplacedDelegate != null))
            {
                this.m_ActiveViewReplacedDelegate(activeView);
            }
        }
        
        /// <summary>
        /// Forwards the flag from the source to the stored delegate, or does nothing when this
        /// helper was created for ActiveViewReplaced.
        /// </summary>
        public void ActiveViewChanged(bool controlActivate)
        {
            if ((this.m_ActiveViewChangedDelegate != null))
            {
                this.m_ActiveViewChangedDelegate(controlActivate);
            }
        }
        
        /// <summary>
        /// Internal so that only the provider in this assembly builds helpers. It then advises each
        /// one immediately and records its cookie.
        /// </summary>
        internal ITOCBuddyEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ActiveViewReplacedDelegate = null;
            this.m_ActiveViewChangedDelegate = null;
        }
    }
  
    /// <summary>
    /// Implements the event interface for the TOC buddy source. Both of its events share one
    /// connection point and one helper list, so a helper added for either event counts toward the
    /// "last helper" test in both remove methods.
    /// </summary>
    internal sealed class ITOCBuddyEvents_EventProvider : ITOCBuddyEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Obtained in the constructor by casting. It is used only in Init to find the connection
        /// point, and it is kept after teardown so that a later add can look the point up again.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one helper per outstanding subscription, in add order. It is null before the first
        /// add and again after the last remove, and the remove methods treat null as "nothing
        /// subscribed".
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means not connected. Every add tests this field and calls Init when it is null, and
        /// the last successful remove sets it back to null after releasing the COM reference.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Resolves the connection point lazily, on the first add, so that creating the provider
        /// alone does not touch the COM source. It also replaces the helper list with a new empty
        /// one.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // Interface ID of the outgoing event interface on the source. It is passed to
            // FindConnectionPoint and is not used anywhere else.
            global::System.Guid tempGuid = new global::System.Guid(new byte[] {
                                49,
                                97,
                                198,
                                184,
                                143,
                                33,
                                139,
                                65,
                                169,
                                96,
                                204,
                                11,
                                100,
                                148,
                                135,
                                232});
            // FindConnectionPoint takes the ID by ref because of the COM signature. The value is
            // not meant to change.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            this.m_ConnectionPoint = tempConnectionPoint;
            // A fresh list is created here, so a restart after full teardown never reuses the
            // nulled list.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Adding the same handler twice advises two separate helpers. The source then calls it
        /// twice per event, and two removes are needed to detach it fully.
        /// </summary>
        public void add_ActiveViewReplaced(ITOCBuddyEvents_ActiveViewReplacedEventHandler value)
        {
            // The lock is the provider object itself. It makes the null check, Init, Advise and
            // the list append one step with respect to the other add and remove methods.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Covers both the first subscription and the case where a previous remove released
                // everything.
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ITOCBuddyEvents_SinkHelper tempSinkHelper = new ITOCBuddyEvents_SinkHelper();
                int tempCookie = 0;
                // Registers the helper with the COM source. If Advise throws, the helper is never
                // added to the list, and the finally block still releases the lock.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                // The cookie is stored before the helper enters the list, so every listed helper
                // carries the cookie that the remove and Dispose paths will unadvise.
                tempSinkHelper.m_dwCookie = tempCookie;
                // Assigned after Advise. Until this line the helper's delegate is null, so an
                // event raised in between is silently skipped by the helper's null check.
                tempSinkHelper.m_ActiveViewReplacedDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removing a handler that was never added, or removing after everything was torn down,
        /// leaves all state unchanged.
        /// </summary>
        public void remove_ActiveViewReplaced(ITOCBuddyEvents_ActiveViewReplacedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null here means no add has succeeded since construction or since the last full
                // teardown.
                if ((this.m_aEventSinkHelpers != null))
                {
                    // The count is captured before any removal. It serves both as the loop bound
                    // and as the "only helper left" test, and it is safe because the loop exits
                    // right after the single RemoveAt.
                    int count = this.m_aEventSinkHelpers.Count;
                    // Linear scan from the front. For example, if the list holds helpers A, B and
                    // A for the same handler A, only the first A at index zero is removed.
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ITOCBuddyEvents_SinkHelper tempSinkHelper = ((ITOCBuddyEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Delegate Equals compares target and method. A different delegate
                        // instance built from the same method and target still matches, while
                        // helpers created for ActiveViewChanged are skipped because this field is
                        // null in them.
                        if (((tempSinkHelper.m_ActiveViewReplacedDelegate != null) 
                                    && tempSinkHelper.m_ActiveViewReplacedDelegate.Equals(value)))
                        {
                            // The helper is removed from the list before Unadvise. If Unadvise
                            // throws, the helper is already gone from the list.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            // A count of one means the list held only this helper, so nothing else
                            // still needs the connection point. With two helpers, one for each
                            // event, removing one leaves the point open.
                            if ((count == 1))
                            {
                                // Releases the runtime callable wrapper's reference to the
                                // connection point right away instead of waiting for finalization.
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                // Nulling both fields returns the provider to its initial state.
                                // The next add then calls Init again, while the container
                                // reference is kept.
                                this.m_aEventSinkHelpers = null;
                            }

                            // Stops after the first match, so the captured count never goes stale
                            // and duplicate subscriptions need one remove each.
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
        /// Same flow as add_ActiveViewReplaced, but the delegate goes into the ActiveViewChanged
        /// slot of a new helper. That helper is advised on the same connection point and appended
        /// to the same list.
        /// </summary>
        public void add_ActiveViewChanged(ITOCBuddyEvents_ActiveViewChangedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ITOCBuddyEvents_SinkHelper tempSinkHelper = new ITOCBuddyEvents_SinkHelper();
                int tempCookie = 0;
                // Each subscription gets its own advise and cookie, even when helpers for the
                // other event are already advised.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_ActiveViewChangedDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Mirrors remove_ActiveViewReplaced. Only helpers whose ActiveViewChanged delegate equals
        /// the handler are candidates.
        /// </summary>
        public void remove_ActiveViewChanged(ITOCBuddyEvents_ActiveViewChangedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ITOCBuddyEvents_SinkHelper tempSinkHelper = ((ITOCBuddyEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Helpers created for ActiveViewReplaced have a null ActiveViewChanged
                        // field. They fail this test and are passed over.
                        if (((tempSinkHelper.m_ActiveViewChangedDelegate != null) 
                                    && tempSinkHelper.m_ActiveViewChangedDelegate.Equals(value)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            // The list is shared with the other event, so the connection point is
                            // released only when this was the sole helper of either kind.
                            if ((count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Only stores the container. No COM call happens until the first handler is added.
        /// </summary>
        public ITOCBuddyEvents_EventProvider(object connectionPointContainer)
        {
            // For a COM object this cast queries the interface and throws InvalidCastException if
            // the object does not support it. A null argument simply leaves the field null until
            // Init dereferences it.
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Unadvises every sink still held and releases the connection point, as the remove methods
        /// do for the last sink, then suppresses finalization.
        /// </summary>
        public void Dispose()
        {
            // The lambda extracts the cookie from each listed helper, so the shared teardown
            // routine can unadvise it without knowing the helper type. Both fields are passed by
            // ref so the routine can reset them.
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ITOCBuddyEvents_SinkHelper)sinkHelper).m_dwCookie);
            // Dispose already released the COM resources, so the finalizer is not needed.
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// Receiver for scene graph callbacks, built the same way as the TOC buddy helper. There are
    /// eight delegate slots, one per callback, each invoked only when it is non-null.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ISceneGraphEvents_SinkHelper : global::ESRI.ArcGIS.Analyst3D.ISceneGraphEvents
    {
        
        /// <summary>
        /// Receives the newly active viewer from ActiveViewerChanged.
        /// </summary>
        public ISceneGraphEvents_ActiveViewerChangedEventHandler m_ActiveViewerChangedDelegate;
        
        public ISceneGraphEvents_ViewerAddedEventHandler m_ViewerAddedDelegate;
        
        public ISceneGraphEvents_ViewerRemovedEventHandler m_ViewerRemovedDelegate;
        
        public ISceneGraphEvents_InteractionStoppedEventHandler m_InteractionStoppedDelegate;
        
        public ISceneGraphEvents_RecordingStartedEventHandler m_RecordingStartedDelegate;
        
        public ISceneGraphEvents_RecordingStoppedEventHandler m_RecordingStoppedDelegate;
        
        public ISceneGraphEvents_BeforeDrawEventHandler m_BeforeDrawDelegate;
        
        public ISceneGraphEvents_AfterDrawEventHandler m_AfterDrawDelegate;
        
        /// <summary>
        /// Advise cookie for this helper. It is zero from the constructor until an owner records
        /// the value that Advise returns.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Forwards the viewer object as received and returns nothing to the source.
        /// </summary>
        public void ActiveViewerChanged(global::ESRI.ArcGIS.Analyst3D.ISceneViewer ActiveViewer)
        {
            if ((this.m_ActiveViewerChangedDelegate != null))
            {
                this.m_ActiveViewerChangedDelegate(ActiveViewer);
            }
        }
        
        public void ViewerAdded(global::ESRI.ArcGIS.Analyst3D.ISceneViewer Viewer)
        {
            if ((this.m_ViewerAddedDelegate != null))
            {
                this.m_ViewerAddedDelegate(Viewer);
            }
        }
        
        public void ViewerRemoved(global::ESRI.ArcGIS.Analyst3D.ISceneViewer Viewer)
        {
            if ((this.m_ViewerRemovedDelegate != null))
            {
                this.m_ViewerRemovedDelegate(Viewer);
            }
        }
        
        /// <summary>
        /// Parameterless callback that runs the stored delegate when one is set and is otherwise a
        /// no-op.
        /// </summary>
        public void InteractionStopped()
        {
            if ((this.m_InteractionStoppedDelegate != null))
            {
                this.m_InteractionStoppedDelegate();
            }
        }
        
        /// <summary>
        /// The string from the source is passed through to the delegate as is, including null.
        /// </summary>
        public void RecordingStarted(string DllPath)
        {
            if ((this.m_RecordingStartedDelegate != null))
            {
                this.m_RecordingStartedDelegate(DllPath);
            }
        }
        
        public void RecordingStopped()
        {
            if ((this.m_RecordingStoppedDelegate != null))
            {
                this.m_RecordingStoppedDelegate();
            }
        }
        
        /// <summary>
        /// Of the eight callbacks this is the only one that returns a value. The delegate's result
        /// goes back to the COM caller unchanged.
        /// </summary>
        public bool BeforeDraw(global::ESRI.ArcGIS.Analyst3D.ISceneViewer Viewer)
        {
            if ((this.m_BeforeDrawDelegate != null))
            {
                return this.m_BeforeDrawDelegate(Viewer);
            }
            else
            {
                // With no delegate, default(bool) makes this return false.
                return default(bool);
            }
        }
        
        public void AfterDraw(global::ESRI.ArcGIS.Analyst3D.ISceneViewer Viewer)
        {
            if ((this.m_AfterDrawDelegate != null))
            {
                this.m_AfterDrawDelegate(Viewer);
            }
        }
       
        /// <summary>
        /// Starts every slot and the cookie empty. The owner of the helper must fill in the cookie
        /// and the one delegate it needs after advising.
        /// </summary>
        internal ISceneGraphEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ActiveViewerChangedDelegate = null;
            this.m_ViewerAddedDelegate = null;
            this.m_ViewerRemovedDelegate = null;
            this.m_InteractionStoppedDelegate = null;
            this.m_RecordingStartedDelegate = null;
            this.m_RecordingStoppedDelegate = null;
            this.m_BeforeDrawDelegate = null;
            this.m_AfterDrawDelegate = null;
        }
    }
   
    /// <summary>
    /// Event provider for the scene control source. It uses the same lazy connect,
    /// one-helper-per-subscription and release-on-last-remove scheme as the TOC buddy provider, but
    /// with seven events sharing a single connection point and helper list.
    /// </summary>
    internal sealed class ISceneControlEvents_EventProvider : ISceneControlEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Kept from construction and used only by Init. It survives full teardown so that later
        /// subscriptions can reconnect.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// List of ISceneControlEvents_SinkHelper instances, one per active subscription across all
        /// seven events. It is null when nothing is subscribed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null when disconnected. Each add method reconnects through Init, and the last matching
        /// remove releases it.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the scene control connection point and starts an empty helper list. It is
        /// reached only from the add methods while the lock is held.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // Interface ID of the scene control's outgoing event interface, passed to
            // FindConnectionPoint below.
            global::System.Guid tempGuid = new global::System.Guid(new byte[] {
                                14,
                                191,
                                131,
                                24,
                                40,
                                105,
                                193,
                                65,
                                142,
                                227,
                                155,
                                136,
                                21,
                                27,
                                113,
                                84});
            // Any exception from the lookup propagates out of the calling add method after the
            // lock is released, and the helper list is not created.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            this.m_ConnectionPoint = tempConnectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Creates and advises a new helper for this handler. Subscribing the same handler twice
        /// creates two advised helpers and two calls per mouse-down.
        /// </summary>
        public void add_OnMouseDown(ISceneControlEvents_OnMouseDownEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ISceneControlEvents_SinkHelper tempSinkHelper = new ISceneControlEvents_SinkHelper();
                int tempCookie = 0;
                // Advise is called under the lock, so the cookie and list append cannot interleave
                // with a concurrent remove on this provider.
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                // Only this slot is set. The helper's other six event slots stay null, so the
                // other remove methods never match it.
                tempSinkHelper.m_OnMouseDownDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Finds the first helper whose mouse-down delegate equals the handler and unadvises it. A
        /// handler that is not found leaves everything untouched.
        /// </summary>
        public void remove_OnMouseDown(ISceneControlEvents_OnMouseDownEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ISceneControlEvents_SinkHelper tempSinkHelper = ((ISceneControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Helpers for any of the other six events have a null mouse-down slot and
                        // are skipped here.
                        if (((tempSinkHelper.m_OnMouseDownDelegate != null) 
                                    && tempSinkHelper.m_OnMouseDownDelegate.Equals(value)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            // Reached only when the list held exactly this one helper. For
                            // example, with one mouse-down and one key-down subscription, removing
                            // the mouse-down keeps the connection point open.
                            if ((count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Mouse-up subscription. It follows the same advise-then-assign order as the other add
        /// methods, so an event arriving before the assignment is ignored.
        /// </summary>
        public void add_OnMouseUp(ISceneControlEvents_OnMouseUpEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ISceneControlEvents_SinkHelper tempSinkHelper = new ISceneControlEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnMouseUpDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes at most one mouse-up helper per call, the earliest one added that matches.
        /// </summary>
        public void remove_OnMouseUp(ISceneControlEvents_OnMouseUpEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ISceneControlEvents_SinkHelper tempSinkHelper = ((ISceneControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tempSinkHelper.m_OnMouseUpDelegate != null) 
                                    && tempSinkHelper.m_OnMouseUpDelegate.Equals(value)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if ((count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Mouse-move subscription with its own helper and cookie.
        /// </summary>
        public void add_OnMouseMove(ISceneControlEvents_OnMouseMoveEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ISceneControlEvents_SinkHelper tempSinkHelper = new ISceneControlEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnMouseMoveDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The count is read once before the loop. Because the method breaks right after RemoveAt,
        /// the shifted indices are never read.
        /// </summary>
        public void remove_OnMouseMove(ISceneControlEvents_OnMouseMoveEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ISceneControlEvents_SinkHelper tempSinkHelper = ((ISceneControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tempSinkHelper.m_OnMouseMoveDelegate != null) 
                                    && tempSinkHelper.m_OnMouseMoveDelegate.Equals(value)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if ((count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Double-click subscription. A new helper is created even if other events already have
        /// helpers on the same connection point.
        /// </summary>
        public void add_OnDoubleClick(ISceneControlEvents_OnDoubleClickEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ISceneControlEvents_SinkHelper tempSinkHelper = new ISceneControlEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnDoubleClickDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Detaches one double-click subscription. The connection point is released only if it was
        /// the last subscription of any kind.
        /// </summary>
        public void remove_OnDoubleClick(ISceneControlEvents_OnDoubleClickEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ISceneControlEvents_SinkHelper tempSinkHelper = ((ISceneControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tempSinkHelper.m_OnDoubleClickDelegate != null) 
                                    && tempSinkHelper.m_OnDoubleClickDelegate.Equals(value)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if ((count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Key-down subscription, stored in its own helper's key-down slot.
        /// </summary>
        public void add_OnKeyDown(ISceneControlEvents_OnKeyDownEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ISceneControlEvents_SinkHelper tempSinkHelper = new ISceneControlEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnKeyDownDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The null check on the list covers removal before any add and after full teardown.
        /// </summary>
        public void remove_OnKeyDown(ISceneControlEvents_OnKeyDownEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ISceneControlEvents_SinkHelper tempSinkHelper = ((ISceneControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tempSinkHelper.m_OnKeyDownDelegate != null) 
                                    && tempSinkHelper.m_OnKeyDownDelegate.Equals(value)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if ((count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Key-up subscription, advised on the shared connection point and tracked by its cookie.
        /// </summary>
        public void add_OnKeyUp(ISceneControlEvents_OnKeyUpEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ISceneControlEvents_SinkHelper tempSinkHelper = new ISceneControlEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnKeyUpDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches by delegate equality, so a separately constructed delegate for the same method
        /// and target removes the subscription.
        /// </summary>
        public void remove_OnKeyUp(ISceneControlEvents_OnKeyUpEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ISceneControlEvents_SinkHelper tempSinkHelper = ((ISceneControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tempSinkHelper.m_OnKeyUpDelegate != null) 
                                    && tempSinkHelper.m_OnKeyUpDelegate.Equals(value)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if ((count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Scene-replaced subscription. Init runs first if a previous remove or Dispose left the
        /// provider disconnected.
        /// </summary>
        public void add_OnSceneReplaced(ISceneControlEvents_OnSceneReplacedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ISceneControlEvents_SinkHelper tempSinkHelper = new ISceneControlEvents_SinkHelper();
                int tempCookie = 0;
                this.m_ConnectionPoint.Advise(tempSinkHelper, out tempCookie);
                tempSinkHelper.m_dwCookie = tempCookie;
                tempSinkHelper.m_OnSceneReplacedDelegate = value;
                this.m_aEventSinkHelpers.Add(tempSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same removal rules as the other six events, restricted to helpers whose scene-replaced
        /// slot is set.
        /// </summary>
        public void remove_OnSceneReplaced(ISceneControlEvents_OnSceneReplacedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1))
                    {
                        ISceneControlEvents_SinkHelper tempSinkHelper = ((ISceneControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((tempSinkHelper.m_OnSceneReplacedDelegate != null) 
                                    && tempSinkHelper.m_OnSceneReplacedDelegate.Equals(value)))
                        {
                            // The helper is taken out of the list first, and then its cookie is
                            // used to unadvise it from the source.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
                            if ((count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Only the container is captured here. Connection and advising happen on the first add.
        /// </summary>
        public ISceneControlEvents_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Unadvises every sink still held and releases the connection point, as the remove methods
        /// do for the last sink, then suppresses finalization.
        /// </summary>
        public void Dispose()
        {
            // Hands over the connection point and the list, together with a way to read each scene
            // control helper's cookie, so that outstanding advises can be undone.
            EventProviderTeardown.Run(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers, sinkHelper => ((ISceneControlEvents_SinkHelper)sinkHelper).m_dwCookie);
            // The COM resources are handled in Dispose, so finalization is suppressed.
            System.GC.SuppressFinalize(this);
        }
    }
}
