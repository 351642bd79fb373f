/*
 * Binds a managed class to the COM coclass that listens for the Carto IBasicOverposterEvents
 * source interface. Its one event, Label, is attached and detached through add_Label and
 * remove_Label. Every member is extern with InternalCall, so COM interop forwards each call to the
 * COM object, and the IEventListenerHelper members take the event source.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("49BE4EC6-D90D-40A1-BB6A-0D838F2EE93E"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.Carto.IBasicOverposterEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class BasicOverposterEventsListenerClass : IBasicOverposterEvents_Event, BasicOverposterEventsListener, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(System.IntPtr eventInterface);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();

        /// <summary>
        /// The source goes across as a bare IUnknown and the uid as a COM interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_Label(IBasicOverposterEvents_LabelEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_Label(IBasicOverposterEvents_LabelEventHandler value);
    }
}
#pragma warning restore 1591
