/*
 * Binds a managed class to the COM coclass that listens for the SystemUI IComPropertySheetEvents
 * source interface. Every member is extern with InternalCall and is forwarded by COM interop to
 * the COM object. Handlers attach through the event accessors of IComPropertySheetEvents_Event,
 * and the IEventListenerHelper members take the event source.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("200FB674-3680-402C-9AB3-4ADC3E5B336C"), ComSourceInterfaces("ESRI.ArcGIS.SystemUI.IComPropertySheetEvents, ESRI.ArcGIS.SystemUI, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ComPropertySheetEventsListenerClass : IComPropertySheetEvents_Event, ComPropertySheetEventsListener, IEventListenerHelper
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
        /// OnApply is the only event in this class, so this add_/remove_ pair is the whole of its
        /// subscription surface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnApply(IComPropertySheetEvents_OnApplyEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnApply(IComPropertySheetEvents_OnApplyEventHandler value);
    }
}
#pragma warning restore 1591
