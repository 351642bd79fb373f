#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    
    /// <summary>
    /// ComImport with this GUID makes new on this class create the COM object rather than a managed
    /// instance. ClassInterfaceType.None means no class interface is generated, so the object is
    /// reached only through the interfaces listed after it. ComSourceInterfaces names
    /// IARControlEvents by its assembly-qualified name, and the trailing null characters end the
    /// null-separated list that the attribute reads.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("46D94040-B8E2-48A1-9429-F1A9731AE50C"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.PublisherControls.IARControlEvents, ESRI.ArcGIS.PublisherControls, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class ARControlEventsListenerClass : IARControlEvents_Event, ARControlEventsListener, IEventListenerHelper
    {
        /// <summary>
        /// The event interface arrives as a raw IntPtr, so interop neither wraps it nor
        /// reference-counts it on the way in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();

        /// <summary>
        /// The source is marshaled as a bare IUnknown, so any COM object can be passed without a
        /// typed wrapper; uid goes across as a COM interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);

        /// <summary>
        /// Every member is virtual, so a subclass may override one of them while the rest still
        /// forward to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// Each add_/remove_ pair is the accessor pair of one event of IARControlEvents_Event, so
        /// += and -= on that event through the interface call straight into COM. The mouse down,
        /// up, move and double-click events each take their own delegate type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseDown(IARControlEvents_OnMouseDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseDown(IARControlEvents_OnMouseDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnBeforeScreenDraw(IARControlEvents_OnBeforeScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnBeforeScreenDraw(IARControlEvents_OnBeforeScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnAfterScreenDraw(IARControlEvents_OnAfterScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnAfterScreenDraw(IARControlEvents_OnAfterScreenDrawEventHandler value);
        /// <summary>
        /// Each remove_ takes the same delegate type as its add_, so a handler can only be detached
        /// through the event it was attached to.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDocumentLoaded(IARControlEvents_OnDocumentLoadedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDocumentLoaded(IARControlEvents_OnDocumentLoadedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDocumentUnloaded(IARControlEvents_OnDocumentUnloadedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDocumentUnloaded(IARControlEvents_OnDocumentUnloadedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnFocusARMapChanged(IARControlEvents_OnFocusARMapChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnFocusARMapChanged(IARControlEvents_OnFocusARMapChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnCurrentViewChanged(IARControlEvents_OnCurrentViewChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnCurrentViewChanged(IARControlEvents_OnCurrentViewChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseUp(IARControlEvents_OnMouseUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseUp(IARControlEvents_OnMouseUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseMove(IARControlEvents_OnMouseMoveEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseMove(IARControlEvents_OnMouseMoveEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDoubleClick(IARControlEvents_OnDoubleClickEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDoubleClick(IARControlEvents_OnDoubleClickEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyDown(IARControlEvents_OnKeyDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyDown(IARControlEvents_OnKeyDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyUp(IARControlEvents_OnKeyUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyUp(IARControlEvents_OnKeyUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnAction(IARControlEvents_OnActionEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnAction(IARControlEvents_OnActionEventHandler value);
    }
}
#pragma warning restore 1591
