/*
 * Binds a managed class to the COM coclass that listens for the Carto IAnnotationErrorEvents
 * source interface, which has two events: an error while adding elements, and too many overflow.
 * Every member is extern with InternalCall and forwards to COM. Delegates attach through the
 * add_/remove_ accessors of IAnnotationErrorEvents_Event, and the IEventListenerHelper members
 * take the event source.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    /// <summary>
    /// ComSourceInterfaces names the one source interface, with the trailing null characters
    /// closing its null-separated list. TypeLibType sits on its own line here but has the same
    /// effect as on the other listener classes.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("5F689826-C59B-4157-AC0F-BCB275E0C295"), ComSourceInterfaces("ESRI.ArcGIS.Carto.IAnnotationErrorEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class AnnotationErrorEventsListenerClass : IAnnotationErrorEvents_Event, AnnotationErrorEventsListener, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ErrorAddingElements(IAnnotationErrorEvents_ErrorAddingElementsEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ErrorAddingElements(IAnnotationErrorEvents_ErrorAddingElementsEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_TooManyOverflow(IAnnotationErrorEvents_TooManyOverflowEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_TooManyOverflow(IAnnotationErrorEvents_TooManyOverflowEventHandler value);
    }
}
#pragma warning restore 1591
