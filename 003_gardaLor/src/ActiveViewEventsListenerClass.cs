#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    /// <summary>
    /// Creating the class with new makes the COM object named by the GUID, and
    /// ClassInterfaceType.None leaves it reachable only through its listed interfaces. The
    /// ComSourceInterfaces string ends in null characters because the attribute reads a
    /// null-separated list of interface names.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("7992B64E-6BF8-46E6-B77B-E529199CFFAD"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.Carto.IActiveViewEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class ActiveViewEventsListenerClass : IActiveViewEvents_Event, ActiveViewEventsListener, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();

        /// <summary>
        /// unkSource crosses as a bare IUnknown and uid as a COM interface pointer, so the source
        /// needs no typed managed wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// Contents changed and contents cleared are two events, each with its own handler type; +=
        /// on either one reaches COM through these accessors.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ContentsChanged(IActiveViewEvents_ContentsChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ContentsChanged(IActiveViewEvents_ContentsChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ContentsCleared(IActiveViewEvents_ContentsClearedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ContentsCleared(IActiveViewEvents_ContentsClearedEventHandler value);
        /// <summary>
        /// Item added, deleted and reordered each have an add_ and a matching remove_, and a
        /// handler must be removed through the same event it was added to.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ItemAdded(IActiveViewEvents_ItemAddedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ItemAdded(IActiveViewEvents_ItemAddedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ItemDeleted(IActiveViewEvents_ItemDeletedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ItemDeleted(IActiveViewEvents_ItemDeletedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ItemReordered(IActiveViewEvents_ItemReorderedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ItemReordered(IActiveViewEvents_ItemReorderedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_SelectionChanged(IActiveViewEvents_SelectionChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_SelectionChanged(IActiveViewEvents_SelectionChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ViewRefreshed(IActiveViewEvents_ViewRefreshedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ViewRefreshed(IActiveViewEvents_ViewRefreshedEventHandler value);
        /// <summary>
        /// AfterDraw and AfterItemDraw take different delegate types, so one handler method fits
        /// both only if its signature matches each.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_AfterDraw(IActiveViewEvents_AfterDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_AfterDraw(IActiveViewEvents_AfterDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_AfterItemDraw(IActiveViewEvents_AfterItemDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_AfterItemDraw(IActiveViewEvents_AfterItemDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_FocusMapChanged(IActiveViewEvents_FocusMapChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_FocusMapChanged(IActiveViewEvents_FocusMapChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_SpatialReferenceChanged(IActiveViewEvents_SpatialReferenceChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_SpatialReferenceChanged(IActiveViewEvents_SpatialReferenceChangedEventHandler value);
    }
}
#pragma warning restore 1591
