#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    
    /// <summary>
    /// The event source names the ArcGIS publisher controls events interface; the listener exposes
    /// it as .NET events.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("46D94040-B8E2-48A1-9429-F1A9731AE50C"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.PublisherControls.IARControlEvents, ESRI.ArcGIS.PublisherControls, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class ARControlEventsListenerClass : IARControlEvents_Event, ARControlEventsListener, IEventListenerHelper
    {
        /// <summary>
        /// Implemented by the COM class, not in managed code; Startup takes a raw pointer to the
        /// event interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();

        /// <summary>
        /// Hooks this listener to a source object; uid selects the event interface to connect.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
    }
}
#pragma warning restore 1591
