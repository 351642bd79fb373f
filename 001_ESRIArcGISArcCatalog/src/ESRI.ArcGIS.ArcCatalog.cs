/*
 * COM interop declarations that let managed code handle ArcCatalog document events and the
 * application's Initialized event. IGxDocumentEvents and IGxDocumentEventsDisp describe the same
 * document notifications in two forms: a vtable interface and a dispatch interface, with VBAReset
 * only in the dispatch form. Each source method has a matching delegate. The _Event interfaces
 * pair add_/remove_ methods with those delegates, so subscribers attach handlers as ordinary .NET
 * events while the named provider types forward the COM callbacks.
 */
namespace ESRI.ArcGIS.ArcCatalog
{
    using ESRI.ArcGIS.Framework;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// Because this is an IUnknown-based interface, COM binds its methods by vtable slot in
    /// declaration order, so reordering or inserting members breaks calls; the Guid is the
    /// interface ID and must match the COM definition.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("C7A4B69C-62E7-11D2-8D47-080009EE4E51"), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGxDocumentEvents
    {
        /// <summary>
        /// InternalCall gives the method no managed body; the runtime forwards the call to the
        /// underlying COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ActiveViewChanged();
        /// <summary>
        /// Reports whether the menu was handled through a ref parameter, whereas the dispatch form
        /// returns it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnContextMenu([In] int x, [In] int y, ref bool handled);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void NewDocument();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OpenDocument();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseDocument();
    }

    /// <summary>
    /// Dispatch counterpart of IGxDocumentEvents, carrying the same events plus VBAReset.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FOleAutomation), Guid("9D0DD4E7-62E7-11D2-8D47-080009EE4E51")]
    public interface IGxDocumentEventsDisp
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ActiveViewChanged();
        /// <summary>
        /// Here the handled flag is the return value rather than a ref argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool OnContextMenu([In] int x, [In] int y);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void NewDocument();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OpenDocument();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CloseDocument();
        /// <summary>
        /// Only the dispatch interface declares this event, so only IGxDocumentEventsDisp_Event
        /// offers add/remove methods for it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void VBAReset();
    }

    /// <summary>
    /// Each delegate mirrors one source method's signature so callbacks can be forwarded to it;
    /// ComVisible(false) keeps these managed-only types out of COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void IGxDocumentEventsDisp_ActiveViewChangedEventHandler();

    [ComVisible(false)]
    public delegate void IGxDocumentEventsDisp_CloseDocumentEventHandler();

    [ComVisible(false)]
    public delegate void IGxDocumentEventsDisp_NewDocumentEventHandler();

    [ComVisible(false)]
    public delegate bool IGxDocumentEventsDisp_OnContextMenuEventHandler([In] int x, [In] int y);

    [ComVisible(false)]
    public delegate void IGxDocumentEventsDisp_OpenDocumentEventHandler();

    [ComVisible(false)]
    public delegate void IGxDocumentEventsDisp_VBAResetEventHandler();

    [ComVisible(false)]
    public delegate void IGxDocumentEvents_ActiveViewChangedEventHandler();

    [ComVisible(false)]
    public delegate void IGxDocumentEvents_CloseDocumentEventHandler();

    [ComVisible(false)]
    public delegate void IGxDocumentEvents_NewDocumentEventHandler();

    /// <summary>
    /// Because handled is an out parameter here, every handler must assign it before returning.
    /// </summary>
    [ComVisible(false)]
    public delegate void IGxDocumentEvents_OnContextMenuEventHandler([In] int x, [In] int y, out bool handled);

    [ComVisible(false)]
    public delegate void IGxDocumentEvents_OpenDocumentEventHandler();

    [ComVisible(false)]
    public delegate void IApplicationStatusEvents_InitializedEventHandler();

    /// <summary>
    /// ComEventInterface links this interface to its source interface and provider type, and the
    /// runtime sends add_/remove_ calls to that provider to hook or unhook the COM event source.
    /// </summary>
    [ComEventInterface(typeof(IApplicationStatusEvents), typeof(IApplicationStatusEvents_EventProvider)), ComVisible(false)]
    public interface IApplicationStatusEvents_Event
    {
        void add_Initialized(IApplicationStatusEvents_InitializedEventHandler handler);
        void remove_Initialized(IApplicationStatusEvents_InitializedEventHandler handler);
    }

    /// <summary>
    /// Each add_/remove_ pair subscribes or unsubscribes one handler for one event of
    /// IGxDocumentEvents.
    /// </summary>
    [ComEventInterface(typeof(IGxDocumentEvents), typeof(IGxDocumentEvents_EventProvider)), ComVisible(false)]
    public interface IGxDocumentEvents_Event
    {
        void add_ActiveViewChanged(IGxDocumentEvents_ActiveViewChangedEventHandler handler);
        void remove_ActiveViewChanged(IGxDocumentEvents_ActiveViewChangedEventHandler handler);
        void add_OnContextMenu(IGxDocumentEvents_OnContextMenuEventHandler handler);
        void remove_OnContextMenu(IGxDocumentEvents_OnContextMenuEventHandler handler);
        void add_NewDocument(IGxDocumentEvents_NewDocumentEventHandler handler);
        void remove_NewDocument(IGxDocumentEvents_NewDocumentEventHandler handler);
        void add_OpenDocument(IGxDocumentEvents_OpenDocumentEventHandler handler);
        void remove_OpenDocument(IGxDocumentEvents_OpenDocumentEventHandler handler);
        void add_CloseDocument(IGxDocumentEvents_CloseDocumentEventHandler handler);
        void remove_CloseDocument(IGxDocumentEvents_CloseDocumentEventHandler handler);
    }

    /// <summary>
    /// Same pattern for the dispatch events, with VBAReset as the extra pair at the end.
    /// </summary>
    [ComEventInterface(typeof(IGxDocumentEventsDisp), typeof(IGxDocumentEventsDisp_EventProvider)), ComVisible(false)]
    public interface IGxDocumentEventsDisp_Event
    {
        void add_ActiveViewChanged(IGxDocumentEventsDisp_ActiveViewChangedEventHandler handler);
        void remove_ActiveViewChanged(IGxDocumentEventsDisp_ActiveViewChangedEventHandler handler);
        void add_OnContextMenu(IGxDocumentEventsDisp_OnContextMenuEventHandler handler);
        void remove_OnContextMenu(IGxDocumentEventsDisp_OnContextMenuEventHandler handler);
        void add_NewDocument(IGxDocumentEventsDisp_NewDocumentEventHandler handler);
        void remove_NewDocument(IGxDocumentEventsDisp_NewDocumentEventHandler handler);
        void add_OpenDocument(IGxDocumentEventsDisp_OpenDocumentEventHandler handler);
        void remove_OpenDocument(IGxDocumentEventsDisp_OpenDocumentEventHandler handler);
        void add_CloseDocument(IGxDocumentEventsDisp_CloseDocumentEventHandler handler);
        void remove_CloseDocument(IGxDocumentEventsDisp_CloseDocumentEventHandler handler);
        void add_VBAReset(IGxDocumentEventsDisp_VBAResetEventHandler handler);
        void remove_VBAReset(IGxDocumentEventsDisp_VBAResetEventHandler handler);
    }
}
