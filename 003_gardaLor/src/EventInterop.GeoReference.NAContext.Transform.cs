/*
 * Connects three ArcGIS COM event sources (georeference, network analysis context and display
 * transformation events) to .NET delegates. Each event provider holds a COM connection point
 * container. The first handler added looks up the connection point for the provider's source
 * interface; every add then creates a new sink helper, advises it on that connection point and
 * keeps it, with its cookie, in a list shared by all events of that provider. The COM source calls
 * the sink's interface methods, and each sink forwards a call only to the one delegate it was
 * given. Removing a handler unadvises its sink by cookie, and removing the last sink releases the
 * connection point so that a later add looks it up again.
 */
namespace gardaLor
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using ESRI.ArcGIS.Display;
    using ESRI.ArcGIS.NetworkAnalyst;
    
    
    internal sealed partial class IGeoReferenceEvents_EventProvider : IGeoReferenceEvents_Event, IDisposable
    {
        
        /// <summary>
        /// Container passed to the constructor. It is read only in Init, on the first add and on
        /// the first add after the last sink was removed.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Sink helpers in the order they were added, one per add call, for both events of this
        /// provider. It is null before the first add and after the last sink is removed, which the
        /// remove methods check.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Connection point for the georeference event interface. Null means it has not been looked
        /// up yet or was released, and each add method tests this to decide whether to run Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the connection point for the event source interface and starts an empty sink
        /// list. It is called only from the add methods, inside their lock, when the connection
        /// point is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // The Guid(byte[]) constructor needs exactly 16 bytes; they give the interface ID that
            // the container is asked for.
            Guid iidSourceItf = new Guid(new byte[] {
                        203,
                        106,
                        46,
                        188,
                        89,
                        238,
                        109,
                        75,
                        145,
                        206,
                        78,
                        23,
                        67,
                        212,
                        3,
                        179});
            // If this call throws, neither field has been assigned, so the connection point stays
            // null and the next add runs Init again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iidSourceItf, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            // Starts an empty list at the same point the connection point is set, so the list and
            // the connection point are set up together and later cleared together.
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Registers one handler for the modified event: under the lock it runs Init if needed,
        /// advises a new sink, stores the cookie and the delegate in that sink, and adds the sink
        /// to the list. Adding the same handler twice creates two sinks with two cookies, so it is
        /// called twice per event until it is removed twice.
        /// </summary>
        public void add_GeoReferenceModified(IGeoReferenceEvents_GeoReferenceModifiedEventHandler value)
        {
            // Locks on the provider instance. All add and remove methods here use the same lock,
            // so the list and the connection point change one call at a time, and the finally
            // block releases the lock even when Init or Advise throws.
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                IGeoReferenceEvents_SinkHelper iGeoReferenceEvents_SinkHelper = new IGeoReferenceEvents_SinkHelper();
                int pdwCookie = 0;
                // Advise registers the sink with the COM source and returns a cookie for this
                // registration, which Unadvise needs later. If Advise throws, the sink is never
                // added to the list.
                this.m_ConnectionPoint.Advise(iGeoReferenceEvents_SinkHelper, out pdwCookie);
                iGeoReferenceEvents_SinkHelper.m_dwCookie = pdwCookie;
                // The delegate is assigned after Advise. An event that reaches the sink before
                // this line finds a null delegate and does nothing.
                iGeoReferenceEvents_SinkHelper.m_GeoReferenceModifiedDelegate = value;
                this.m_aEventSinkHelpers.Add(iGeoReferenceEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one registration of the handler. It finds the first sink whose modified-event
        /// delegate equals value, takes it out of the list and unadvises it. If that sink was the
        /// only one in the list, it also releases the connection point and clears both fields. An
        /// unknown handler, or a call before any add, changes nothing.
        /// </summary>
        public void remove_GeoReferenceModified(IGeoReferenceEvents_GeoReferenceModifiedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null when nothing was added yet or after the last sink was removed; there is
                // then nothing to unadvise.
                if ((this.m_aEventSinkHelpers != null))
                {
                    // Count is taken before any removal. The check after Unadvise uses it to tell
                    // whether the removed sink was the last one.
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            IGeoReferenceEvents_SinkHelper iGeoReferenceEvents_SinkHelper = ((IGeoReferenceEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Sinks added for the reset event have this field null and are
                            // skipped. Delegate Equals compares target and method, so a new
                            // delegate built from the same method on the same object still
                            // matches.
                            if (((iGeoReferenceEvents_SinkHelper.m_GeoReferenceModifiedDelegate != null) 
                                        && iGeoReferenceEvents_SinkHelper.m_GeoReferenceModifiedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise with the cookie saved at Advise time stops the COM
                                // source from calling this sink.
                                this.m_ConnectionPoint.Unadvise(iGeoReferenceEvents_SinkHelper.m_dwCookie);
                                // Example: with three sinks, count is 3 and two remain after
                                // RemoveAt, so the connection point is kept and the loop ends.
                                // With one sink, count is 1, the test fails, and the teardown
                                // below runs.
                                if ((1 < count))
                                {
                                    break;
                                }
                                // Releases this wrapper's hold on the COM connection point.
                                // Nulling both fields afterwards makes the next add run Init for a
                                // fresh lookup instead of using the released object.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                // Only the first match is removed per call, so a handler added
                                // twice needs two remove calls.
                                break;
                            }
                            // The index moves on only when nothing was removed, so the loop never
                            // reads an index that RemoveAt has shifted.
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as the modified-event add, with the reset delegate stored in the sink. Both
        /// events share one list and one connection point, so a reset handler added after a
        /// modified handler reuses the connection point that is already set up.
        /// </summary>
        public void add_GeoReferenceReset(IGeoReferenceEvents_GeoReferenceResetEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                IGeoReferenceEvents_SinkHelper iGeoReferenceEvents_SinkHelper = new IGeoReferenceEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(iGeoReferenceEvents_SinkHelper, out pdwCookie);
                iGeoReferenceEvents_SinkHelper.m_dwCookie = pdwCookie;
                iGeoReferenceEvents_SinkHelper.m_GeoReferenceResetDelegate = value;
                this.m_aEventSinkHelpers.Add(iGeoReferenceEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same search as the modified-event remove, but matching the reset delegate. Example: the
        /// list holds sinks [modified A, reset B]. Removing B gives count 2, skips index 0 because
        /// its reset field is null, removes index 1 and keeps the connection point because 1 &lt;
        /// 2.
        /// </summary>
        public void remove_GeoReferenceReset(IGeoReferenceEvents_GeoReferenceResetEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            IGeoReferenceEvents_SinkHelper iGeoReferenceEvents_SinkHelper = ((IGeoReferenceEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Sinks for the modified event carry a null reset delegate and are
                            // passed over here.
                            if (((iGeoReferenceEvents_SinkHelper.m_GeoReferenceResetDelegate != null) 
                                        && iGeoReferenceEvents_SinkHelper.m_GeoReferenceResetDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iGeoReferenceEvents_SinkHelper.m_dwCookie);
                                // The teardown below runs only when this was the last sink of
                                // either event, not just the last reset handler.
                                if ((1 < count))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The cast asks the COM object for IConnectionPointContainer and throws
        /// InvalidCastException if the object does not support it. No event lookup happens here;
        /// that waits for the first add.
        /// </summary>
        public IGeoReferenceEvents_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Runs Cleanup, then calls GC.SuppressFinalize so the runtime does not call a finalizer
        /// for this instance.
        /// </summary>
        public void Dispose()
        {
            this.Cleanup();
            GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// Sink object that the network analysis COM source calls. ClassInterface None keeps the
    /// runtime from generating a class interface, so COM sees only the interfaces it implements,
    /// and FHidden marks the type as hidden in its type library. The provider sets exactly one
    /// delegate per sink, so the other callback is a no-op for that sink.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class INAContextEvents_SinkHelper : ESRI.ArcGIS.NetworkAnalyst.INAContextEvents
    {
        
        /// <summary>
        /// Set only by add_OnNAContextUpdated; sinks made for the result event leave it null.
        /// </summary>
        public INAContextEvents_OnNAContextUpdatedEventHandler m_OnNAContextUpdatedDelegate;

        /// <summary>
        /// Set only by add_OnNAResultUpdated; sinks made for the context event leave it null.
        /// </summary>
        public INAContextEvents_OnNAResultUpdatedEventHandler m_OnNAResultUpdatedDelegate;

        /// <summary>
        /// Cookie returned by Advise. It is 0 until the provider stores it, and the provider passes
        /// it to Unadvise when the handler is removed.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Passes the context straight to the stored delegate. With a null delegate the call is
        /// ignored. This runs when the COM source fires, outside the provider's lock.
        /// </summary>
        public void OnNAContextUpdated(INAContext Context)
        {
            if ((m_OnNAContextUpdatedDelegate != null))
            {
                this.m_OnNAContextUpdatedDelegate(Context);
                return;
            }
        }
        
        /// <summary>
        /// Same forwarding as the context callback, for result updates; a sink created for context
        /// updates ignores this call.
        /// </summary>
        public void OnNAResultUpdated(INAContext Context)
        {
            if ((this.m_OnNAResultUpdatedDelegate != null))
            {
                this.m_OnNAResultUpdatedDelegate(Context);
                return;
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly creates sinks. The assignments set the same zero
        /// and null values the fields would have by default.
        /// </summary>
        internal INAContextEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnNAContextUpdatedDelegate = null;
            this.m_OnNAResultUpdatedDelegate = null;
        }
    }
    
    internal sealed partial class INAContextEvents_EventProvider : INAContextEvents_Event, IDisposable
    {
        
        /// <summary>
        /// Container cast in the constructor and read only by Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// One sink per add call for both network analysis events, in the order added. It is null
        /// until the first add and again after the last sink is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null until Init finds the connection point, and set back to null when the last sink is
        /// removed, so the next add runs Init again.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Finds the connection point for the network analysis context event interface and starts
        /// an empty sink list. Callers hold the provider lock and call it only when the connection
        /// point is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // Sixteen bytes, as the Guid(byte[]) constructor requires, giving the interface ID
            // passed to FindConnectionPoint.
            Guid iidSourceItf = new Guid(new byte[] {
                        49,
                        231,
                        76,
                        16,
                        162,
                        54,
                        64,
                        69,
                        160,
                        55,
                        247,
                        198,
                        39,
                        74,
                        74,
                        215});
            // If this throws, neither field is assigned, so a later add retries the lookup.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iidSourceItf, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Advises a new sink whose only delegate is the context-updated handler and keeps it in
        /// the list. Calling it twice with one handler makes two sinks, each invoked per event.
        /// </summary>
        public void add_OnNAContextUpdated(INAContextEvents_OnNAContextUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // The first add, and the first add after a full teardown, do the lookup. Later
                // adds reuse the connection point, including one found for the other event.
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                INAContextEvents_SinkHelper iNAContextEvents_SinkHelper = new INAContextEvents_SinkHelper();
                int pdwCookie = 0;
                // The cookie identifies this sink's registration. If Advise throws, the finally
                // block still releases the lock and the list is left as it was.
                this.m_ConnectionPoint.Advise(iNAContextEvents_SinkHelper, out pdwCookie);
                iNAContextEvents_SinkHelper.m_dwCookie = pdwCookie;
                iNAContextEvents_SinkHelper.m_OnNAContextUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(iNAContextEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unadvises the first sink whose context delegate equals value. If that sink was the only
        /// entry in the list, it also releases the connection point and clears both fields;
        /// otherwise it leaves them in place.
        /// </summary>
        public void remove_OnNAContextUpdated(INAContextEvents_OnNAContextUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Nothing to do before the first add or after a full teardown.
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            INAContextEvents_SinkHelper iNAContextEvents_SinkHelper = ((INAContextEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Sinks added for result updates have a null context delegate and
                            // never match here.
                            if (((iNAContextEvents_SinkHelper.m_OnNAContextUpdatedDelegate != null) 
                                        && iNAContextEvents_SinkHelper.m_OnNAContextUpdatedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iNAContextEvents_SinkHelper.m_dwCookie);
                                // Count is the size before RemoveAt: 2 or more means other sinks
                                // still use the connection point, so only this sink is unadvised.
                                if ((1 < count))
                                {
                                    break;
                                }
                                // Reached only when the removed sink was the single entry. After
                                // release, both fields are null, which sends the next add back
                                // through Init.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same registration steps as the context add, but the new sink carries only the
        /// result-updated delegate.
        /// </summary>
        public void add_OnNAResultUpdated(INAContextEvents_OnNAResultUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                // Each add creates its own sink, so every registration has its own cookie and can
                // be unadvised on its own.
                INAContextEvents_SinkHelper iNAContextEvents_SinkHelper = new INAContextEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(iNAContextEvents_SinkHelper, out pdwCookie);
                iNAContextEvents_SinkHelper.m_dwCookie = pdwCookie;
                iNAContextEvents_SinkHelper.m_OnNAResultUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(iNAContextEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one registration of a result handler, first match first, and tears down the
        /// connection point only if no other sink of either event remains.
        /// </summary>
        public void remove_OnNAResultUpdated(INAContextEvents_OnNAResultUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            INAContextEvents_SinkHelper iNAContextEvents_SinkHelper = ((INAContextEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // The null check skips sinks created for context updates, whose result
                            // field was never set.
                            if (((iNAContextEvents_SinkHelper.m_OnNAResultUpdatedDelegate != null) 
                                        && iNAContextEvents_SinkHelper.m_OnNAResultUpdatedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iNAContextEvents_SinkHelper.m_dwCookie);
                                // Example: sinks [context C, result R]; removing R reads count 2,
                                // skips index 0, removes index 1, and breaks because 1 < 2,
                                // leaving C advised.
                                if ((1 < count))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Casting a COM object to IConnectionPointContainer queries it for that interface and
        /// throws InvalidCastException if it is not supported; nothing else is set up until the
        /// first add.
        /// </summary>
        public INAContextEvents_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Calls Cleanup and then tells the runtime not to finalize this instance.
        /// </summary>
        public void Dispose()
        {
            this.Cleanup();
            GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// Sink object for display transformation events. It implements all six callbacks of
    /// ITransformEvents, but the provider sets only one delegate per sink, so five of the six calls
    /// are no-ops on any given sink. ClassInterface None and FHidden have the same effect as on the
    /// other sink helper.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ITransformEvents_SinkHelper : ESRI.ArcGIS.Display.ITransformEvents
    {
        
        /// <summary>
        /// Each of the six delegate fields matches one callback below and is set only by the add
        /// method for that event.
        /// </summary>
        public ITransformEvents_BoundsUpdatedEventHandler m_BoundsUpdatedDelegate;

        public ITransformEvents_VisibleBoundsUpdatedEventHandler m_VisibleBoundsUpdatedDelegate;

        public ITransformEvents_DeviceFrameUpdatedEventHandler m_DeviceFrameUpdatedDelegate;

        public ITransformEvents_ResolutionUpdatedEventHandler m_ResolutionUpdatedDelegate;

        public ITransformEvents_RotationUpdatedEventHandler m_RotationUpdatedDelegate;

        public ITransformEvents_UnitsUpdatedEventHandler m_UnitsUpdatedDelegate;

        /// <summary>
        /// Registration cookie from Advise; it stays 0 until the provider stores it and is later
        /// passed to Unadvise.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Forwards the transformation to the bounds handler, if this sink has one.
        /// </summary>
        public void BoundsUpdated(IDisplayTransformation Transform)
        {
            if ((m_BoundsUpdatedDelegate != null))
            {
                this.m_BoundsUpdatedDelegate(Transform);
                return;
            }
        }
        
        /// <summary>
        /// Passes the transformation and the curContents flag through unchanged to the handler;
        /// with no handler, the call is dropped.
        /// </summary>
        public void VisibleBoundsUpdated(IDisplayTransformation Transform, bool curContents)
        {
            if ((this.m_VisibleBoundsUpdatedDelegate != null))
            {
                this.m_VisibleBoundsUpdatedDelegate(Transform, curContents);
                return;
            }
        }
        
        /// <summary>
        /// Same pass-through of the transformation and flag, for device frame changes.
        /// </summary>
        public void DeviceFrameUpdated(IDisplayTransformation Transform, bool curContents)
        {
            if ((this.m_DeviceFrameUpdatedDelegate != null))
            {
                this.m_DeviceFrameUpdatedDelegate(Transform, curContents);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the transformation for resolution changes; a null delegate means this sink
        /// serves a different event.
        /// </summary>
        public void ResolutionUpdated(IDisplayTransformation Transform)
        {
            if ((this.m_ResolutionUpdatedDelegate != null))
            {
                this.m_ResolutionUpdatedDelegate(Transform);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the transformation for rotation changes when this sink carries the rotation
        /// handler.
        /// </summary>
        public void RotationUpdated(IDisplayTransformation Transform)
        {
            if ((this.m_RotationUpdatedDelegate != null))
            {
                this.m_RotationUpdatedDelegate(Transform);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the transformation for unit changes when this sink carries the units handler.
        /// </summary>
        public void UnitsUpdated(IDisplayTransformation Transform)
        {
            if ((this.m_UnitsUpdatedDelegate != null))
            {
                this.m_UnitsUpdatedDelegate(Transform);
                return;
            }
        }
        
        /// <summary>
        /// Only this assembly can construct sinks; the fields start at the same zero and null
        /// values as their defaults.
        /// </summary>
        internal ITransformEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_BoundsUpdatedDelegate = null;
            this.m_VisibleBoundsUpdatedDelegate = null;
            this.m_DeviceFrameUpdatedDelegate = null;
            this.m_ResolutionUpdatedDelegate = null;
            this.m_RotationUpdatedDelegate = null;
            this.m_UnitsUpdatedDelegate = null;
        }
    }
    
    internal sealed partial class ITransformEvents_EventProvider : ITransformEvents_Event, IDisposable
    {
        
        /// <summary>
        /// Container given to the constructor, used only by Init to find the transformation event
        /// connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// All sinks for the six transformation events share this one list, in the order they were
        /// added; it is null before the first add and after full teardown.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// A single connection point serves all six events; null makes the next add run Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Looks up the transformation event connection point and starts an empty sink list. It
        /// runs only from an add method that holds the lock and sees a null connection point.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            // The Guid(byte[]) constructor needs exactly these 16 bytes; they give the interface
            // ID asked of the container.
            Guid iidSourceItf = new Guid(new byte[] {
                        1,
                        176,
                        189,
                        230,
                        53,
                        77,
                        208,
                        17,
                        152,
                        190,
                        0,
                        128,
                        95,
                        124,
                        237,
                        33});
            // A throw here leaves both fields unassigned, so the lookup is tried again on the next
            // add.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iidSourceItf, out pConnectionPoint);
            this.m_ConnectionPoint = pConnectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// Advises a new sink carrying only the bounds handler and appends it to the shared list.
        /// The first add of any of the six events does the Init lookup.
        /// </summary>
        public void add_BoundsUpdated(ITransformEvents_BoundsUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ITransformEvents_SinkHelper iTransformEvents_SinkHelper = new ITransformEvents_SinkHelper();
                int pdwCookie = 0;
                // The cookie from Advise goes into the sink so that the matching remove can
                // unadvise exactly this registration.
                this.m_ConnectionPoint.Advise(iTransformEvents_SinkHelper, out pdwCookie);
                iTransformEvents_SinkHelper.m_dwCookie = pdwCookie;
                iTransformEvents_SinkHelper.m_BoundsUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(iTransformEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unadvises the first sink whose bounds delegate equals value. Example: sinks [bounds,
        /// rotation, units]; count is 3, index 0 matches and is removed, and because 1 &lt; 3 the
        /// rotation and units sinks stay advised on the same connection point.
        /// </summary>
        public void remove_BoundsUpdated(ITransformEvents_BoundsUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            ITransformEvents_SinkHelper iTransformEvents_SinkHelper = ((ITransformEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Sinks for the other five events leave this field null and are
                            // skipped.
                            if (((iTransformEvents_SinkHelper.m_BoundsUpdatedDelegate != null) 
                                        && iTransformEvents_SinkHelper.m_BoundsUpdatedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iTransformEvents_SinkHelper.m_dwCookie);
                                if ((1 < count))
                                {
                                    break;
                                }
                                // Runs only when the removed sink was the sole entry in the list,
                                // whatever its event; the next add then starts again from Init.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a visible-bounds handler through its own new sink; a handler added twice is
        /// called twice per event.
        /// </summary>
        public void add_VisibleBoundsUpdated(ITransformEvents_VisibleBoundsUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ITransformEvents_SinkHelper iTransformEvents_SinkHelper = new ITransformEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(iTransformEvents_SinkHelper, out pdwCookie);
                iTransformEvents_SinkHelper.m_dwCookie = pdwCookie;
                iTransformEvents_SinkHelper.m_VisibleBoundsUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(iTransformEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink with an equal visible-bounds delegate, and releases the
        /// connection point only if the list held just that one sink.
        /// </summary>
        public void remove_VisibleBoundsUpdated(ITransformEvents_VisibleBoundsUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            ITransformEvents_SinkHelper iTransformEvents_SinkHelper = ((ITransformEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((iTransformEvents_SinkHelper.m_VisibleBoundsUpdatedDelegate != null) 
                                        && iTransformEvents_SinkHelper.m_VisibleBoundsUpdatedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iTransformEvents_SinkHelper.m_dwCookie);
                                if ((1 < count))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a device-frame handler through a new sink with its own cookie, running Init
        /// first if no connection point is held.
        /// </summary>
        public void add_DeviceFrameUpdated(ITransformEvents_DeviceFrameUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ITransformEvents_SinkHelper iTransformEvents_SinkHelper = new ITransformEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(iTransformEvents_SinkHelper, out pdwCookie);
                iTransformEvents_SinkHelper.m_dwCookie = pdwCookie;
                iTransformEvents_SinkHelper.m_DeviceFrameUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(iTransformEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first matching device-frame sink. If count was 1 before removal, it also
        /// releases the connection point and nulls both fields.
        /// </summary>
        public void remove_DeviceFrameUpdated(ITransformEvents_DeviceFrameUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            ITransformEvents_SinkHelper iTransformEvents_SinkHelper = ((ITransformEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((iTransformEvents_SinkHelper.m_DeviceFrameUpdatedDelegate != null) 
                                        && iTransformEvents_SinkHelper.m_DeviceFrameUpdatedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iTransformEvents_SinkHelper.m_dwCookie);
                                if ((1 < count))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a resolution handler by advising a new sink and keeping it, with its cookie,
        /// in the shared list.
        /// </summary>
        public void add_ResolutionUpdated(ITransformEvents_ResolutionUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ITransformEvents_SinkHelper iTransformEvents_SinkHelper = new ITransformEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(iTransformEvents_SinkHelper, out pdwCookie);
                iTransformEvents_SinkHelper.m_dwCookie = pdwCookie;
                iTransformEvents_SinkHelper.m_ResolutionUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(iTransformEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unadvises the first sink whose resolution delegate equals value. A handler that was
        /// never added leaves everything unchanged.
        /// </summary>
        public void remove_ResolutionUpdated(ITransformEvents_ResolutionUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            ITransformEvents_SinkHelper iTransformEvents_SinkHelper = ((ITransformEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((iTransformEvents_SinkHelper.m_ResolutionUpdatedDelegate != null) 
                                        && iTransformEvents_SinkHelper.m_ResolutionUpdatedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iTransformEvents_SinkHelper.m_dwCookie);
                                if ((1 < count))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a rotation handler through a new sink; the lock covers Init, Advise and the
        /// list update together.
        /// </summary>
        public void add_RotationUpdated(ITransformEvents_RotationUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ITransformEvents_SinkHelper iTransformEvents_SinkHelper = new ITransformEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(iTransformEvents_SinkHelper, out pdwCookie);
                iTransformEvents_SinkHelper.m_dwCookie = pdwCookie;
                iTransformEvents_SinkHelper.m_RotationUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(iTransformEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one rotation registration. Other sinks keep the connection point alive; only
        /// removing the last sink of any event releases it.
        /// </summary>
        public void remove_RotationUpdated(ITransformEvents_RotationUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            ITransformEvents_SinkHelper iTransformEvents_SinkHelper = ((ITransformEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((iTransformEvents_SinkHelper.m_RotationUpdatedDelegate != null) 
                                        && iTransformEvents_SinkHelper.m_RotationUpdatedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iTransformEvents_SinkHelper.m_dwCookie);
                                if ((1 < count))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a units handler through a new sink, after running Init if the connection point
        /// is null.
        /// </summary>
        public void add_UnitsUpdated(ITransformEvents_UnitsUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                ITransformEvents_SinkHelper iTransformEvents_SinkHelper = new ITransformEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(iTransformEvents_SinkHelper, out pdwCookie);
                iTransformEvents_SinkHelper.m_dwCookie = pdwCookie;
                iTransformEvents_SinkHelper.m_UnitsUpdatedDelegate = value;
                this.m_aEventSinkHelpers.Add(iTransformEvents_SinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink with an equal units delegate, and clears the connection point and
        /// the list only when that sink was the last one left.
        /// </summary>
        public void remove_UnitsUpdated(ITransformEvents_UnitsUpdatedEventHandler value)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if ((0 < count))
                    {
                        do
                        {
                            ITransformEvents_SinkHelper iTransformEvents_SinkHelper = ((ITransformEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((iTransformEvents_SinkHelper.m_UnitsUpdatedDelegate != null) 
                                        && iTransformEvents_SinkHelper.m_UnitsUpdatedDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(iTransformEvents_SinkHelper.m_dwCookie);
                                if ((1 < count))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            index = (index + 1);
                        }
                        while ((index < count));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Queries the object for IConnectionPointContainer through the cast, which throws
        /// InvalidCastException if the interface is missing; the event lookup waits for the first
        /// add.
        /// </summary>
        public ITransformEvents_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Runs Cleanup and then suppresses finalization for this instance.
        /// </summary>
        public void Dispose()
        {
            this.Cleanup();
            GC.SuppressFinalize(this);
        }
    }
}
