/*
 * Binds a managed class to a COM coclass whose events report a display being started, finished,
 * invalidated and scrolled. Every member is extern with InternalCall and has no managed body, so
 * COM interop forwards each call to the COM object. Delegates attach through the add_/remove_
 * accessors of IDisplayEvents_Event, and the IEventListenerHelper members take the event source as
 * a bare IUnknown with a uid interface.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    /// <summary>
    /// Unlike the other listener classes here, this one carries no ComSourceInterfaces attribute;
    /// its event accessors are the extern add_/remove_ methods below.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("76D8EA72-7767-412C-AA3B-6B0E204E00B2"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DisplayEventsListenerClass : IDisplayEvents_Event, DisplayEventsListener, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// Each of the four display events has its own handler type and its own accessor pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_DisplayStarted(IDisplayEvents_DisplayStartedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_DisplayStarted(IDisplayEvents_DisplayStartedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_DisplayFinished(IDisplayEvents_DisplayFinishedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_DisplayFinished(IDisplayEvents_DisplayFinishedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_DisplayInvalidated(IDisplayEvents_DisplayInvalidatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_DisplayInvalidated(IDisplayEvents_DisplayInvalidatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_DisplayScrolled(IDisplayEvents_DisplayScrolledEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_DisplayScrolled(IDisplayEvents_DisplayScrolledEventHandler value);
    }
}
#pragma warning restore 1591
