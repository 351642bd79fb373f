/*
 * Binds a managed class to the COM coclass that listens for the Controls ICustomizeDialogEvents
 * source interface, whose two events report the customize dialog starting and closing. Every
 * member is extern with InternalCall, so COM interop forwards each call to the COM object.
 * Handlers attach through the accessors of ICustomizeDialogEvents_Event, and the
 * IEventListenerHelper members take the event source.
 */
#pragma warning disable 1591

namespace gardaLor
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    /// <summary>
    /// new creates the COM object named by this GUID. ClassInterfaceType.None exposes it only
    /// through the listed interfaces, and the null characters end the ComSourceInterfaces list.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("BC647446-1538-4FDC-AAE2-7B31455083FB"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.Controls.ICustomizeDialogEvents, ESRI.ArcGIS.Controls, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class CustomizeDialogEventsListenerClass : ICustomizeDialogEvents_Event, CustomizeDialogEventsListener, IEventListenerHelper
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
        public virtual extern void add_OnStartDialog(ICustomizeDialogEvents_OnStartDialogEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnStartDialog(ICustomizeDialogEvents_OnStartDialogEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnCloseDialog(ICustomizeDialogEvents_OnCloseDialogEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnCloseDialog(ICustomizeDialogEvents_OnCloseDialogEventHandler value);
    }
}
#pragma warning restore 1591
