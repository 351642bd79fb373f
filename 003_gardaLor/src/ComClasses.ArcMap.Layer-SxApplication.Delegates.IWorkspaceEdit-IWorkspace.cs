/*
 * Declares COM-imported listener coclasses and a group of event-handler delegate types for managed
 * code that reacts to map, layer, control, geodatabase, raster and application events.
 * Constructing a listener with new asks COM for the object registered under its Guid. Every member
 * of every listener class is an InternalCall extern, so none of the listener logic runs in managed
 * code in this file. A listener is tied to a source through AdviseEvents and released through
 * UnadviseEvents, with Startup and Shutdown beside them. Handlers attach and detach through
 * add_/remove_ pairs, each typed by its own delegate.
 */
namespace gardaLor
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    /// <summary>
    /// A COM coclass import: "new ArcMapEventsListenerClass()" creates the COM object registered
    /// under this Guid, so the Guid must match the registered class or creation fails.
    /// ClassInterface 0 (None) means no class interface is generated, so callers reach the object
    /// only through the interfaces listed after the colon.
    /// </summary>
    [ComImport, Guid("C266B2A5-BD6D-4E5B-A6CF-41F8C1F1228E"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class ArcMapEventsListenerClass : ArcMapEventsListener, ArcMapEvents_Event, IEventListenerHelper
    {
        /// <summary>
        /// The runtime supplies the body of each InternalCall extern; it has no managed
        /// implementation here, so the method cannot be stepped into or changed in this file, and
        /// removing MethodImpl leaves an extern with no body that fails when called.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        /// <summary>
        /// Shutdown and UnadviseEvents sit alongside AdviseEvents and Startup; when a listener is
        /// no longer wanted, both should be called rather than only dropping the reference, because
        /// a managed object held by COM is released by the runtime only when its COM reference
        /// count drops.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// Startup takes a raw IntPtr, so no marshalling or reference counting is done for the
        /// pointer passed in; the caller must keep whatever it points at alive for as long as the
        /// listener uses it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        /// <summary>
        /// UnadviseEvents takes no arguments, so nothing passed in names a source or UID. A caller
        /// that advised this listener on more than one source cannot pick which one to detach
        /// through this call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of any type library exported from this assembly;
    /// they exist only for managed handlers attached to the listener events.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWorkspaceEditEvents_OnStartEditingEventHandler([In] bool withUndoRedo);

    /// <summary>
    /// Handlers of this type receive no arguments, so the call itself tells a handler only that the
    /// event fired. Any detail about the workspace or the operation must come from state the
    /// handler already holds.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWorkspaceEditEvents_OnStopEditOperationEventHandler();

    /// <summary>
    /// A bool is a value type passed by value, and [In] marks it as flowing into the handler only.
    /// Assigning to saveEdits inside a handler changes the handler's own copy and never reaches the
    /// code that raised the event.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWorkspaceEditEvents_OnStopEditingEventHandler([In] bool saveEdits);

    /// <summary>
    /// This has the same empty signature as IWorkspaceEditEvents_OnStopEditOperationEventHandler,
    /// but C# delegate types with matching signatures do not convert into one another. One method
    /// can serve both events, but it needs a separate delegate instance of each type.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWorkspaceEditEvents_OnUndoEditOperationEventHandler();

    /// <summary>
    /// MarshalAs(Interface) hands the handler a managed wrapper around the dataset's COM interface
    /// pointer. As long as a handler keeps that reference, for example by storing pDataset in a
    /// field, the underlying COM object stays alive.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWorkspaceEvents_OnCreateDatasetEventHandler([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pDataset);

    /// <summary>
    /// The parameter list is identical to the create-dataset handler, but this is a separate
    /// delegate type. A single method can fit both, and it then learns which event fired only from
    /// the delegate it was attached through.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWorkspaceEvents_OnDeleteDatasetEventHandler([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pDataset);

    /// <summary>
    /// oldName and newName are both BSTR strings, passed in that order. A handler that swaps its
    /// two parameters still compiles, since both are string, and then reads the names reversed. A
    /// null BSTR arrives as a null string, so handlers should not assume either name is non-null.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWorkspaceEvents_OnRenameDatasetEventHandler([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pDataset, [In, MarshalAs(UnmanagedType.BStr)] string oldName, [In, MarshalAs(UnmanagedType.BStr)] string newName);

    /// <summary>
    /// ComSourceInterfaces names, by assembly-qualified name, the event interface whose events this
    /// class raises in managed code. The assembly name, version and public key token must resolve
    /// at load time, or the type cannot be loaded. The string ends in "\0\0" because the attribute
    /// takes a null-separated list ending with a double null; here it names one interface.
    /// </summary>
    [ComImport, Guid("AD56F818-A618-4F71-B985-6B63818DD205"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.Carto.ILayerEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class LayerEventsListenerClass : LayerEventsListener, ILayerEvents_Event, IEventListenerHelper
    {
        /// <summary>
        /// unkSource crosses as a bare IUnknown, so the compiler accepts any object here. Nothing
        /// in this declaration ties the object to the source interface named in
        /// ComSourceInterfaces, so a mismatched source is not caught at compile time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        /// <summary>
        /// This has no PreserveSig, so a failing HRESULT from the COM call reaches the caller as an
        /// exception rather than a return code. The same holds for every extern in this file.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        /// <summary>
        /// IntPtr.Zero compiles like any other value here, and nothing in this declaration rejects
        /// it. Any check on eventInterface lies outside the managed signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        /// <summary>
        /// These externs are virtual and the classes are not sealed, so a derived class may
        /// override them. An override replaces the runtime-supplied call unless it calls the base
        /// method, and then the connection would not be undone.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// Handlers attach through this method with a delegate of exactly type
        /// ILayerEvents_VisibilityChangedEventHandler. A delegate of another type with the same
        /// signature does not convert implicitly and must be wrapped first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_VisibilityChanged(ILayerEvents_VisibilityChangedEventHandler value);
        /// <summary>
        /// Pass the handler instance that was given to add_VisibilityChanged. A separately created
        /// lambda with the same body is not guaranteed to compare equal, so keeping the attached
        /// delegate in a field is what makes a later detach reliable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_VisibilityChanged(ILayerEvents_VisibilityChangedEventHandler value);
    }

    /// <summary>
    /// This class carries 15 add_/remove_ pairs. Its Guid and source interface differ from
    /// PageLayoutControlEventsListenerClass, even though many event names, such as OnMouseDown and
    /// OnKeyUp, appear in both.
    /// </summary>
    [ComImport, Guid("8D966159-26E5-410B-828A-940D42C794A6"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.Controls.IMapControlEvents2, ESRI.ArcGIS.Controls, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class MapControlEvents2ListenerClass : MapControlEvents2Listener, IMapControlEvents2_Event, IEventListenerHelper
    {
        /// <summary>
        /// [In] on both parameters marks them as passed into the listener only. The UID travels as
        /// an interface pointer to the esriSystem UID object, not as a copied value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// The handler type here is IMapControlEvents2_OnMouseDownEventHandler, which is distinct
        /// from IPageLayoutControlEvents_OnMouseDownEventHandler. One method can serve both
        /// controls only through a separate delegate of each type, and only if its parameters fit
        /// both signatures.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseDown(IMapControlEvents2_OnMouseDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseDown(IMapControlEvents2_OnMouseDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseUp(IMapControlEvents2_OnMouseUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseUp(IMapControlEvents2_OnMouseUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseMove(IMapControlEvents2_OnMouseMoveEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseMove(IMapControlEvents2_OnMouseMoveEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDoubleClick(IMapControlEvents2_OnDoubleClickEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDoubleClick(IMapControlEvents2_OnDoubleClickEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnSelectionChanged(IMapControlEvents2_OnSelectionChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnSelectionChanged(IMapControlEvents2_OnSelectionChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnViewRefreshed(IMapControlEvents2_OnViewRefreshedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnViewRefreshed(IMapControlEvents2_OnViewRefreshedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnBeforeScreenDraw(IMapControlEvents2_OnBeforeScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnBeforeScreenDraw(IMapControlEvents2_OnBeforeScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnAfterScreenDraw(IMapControlEvents2_OnAfterScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnAfterScreenDraw(IMapControlEvents2_OnAfterScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnAfterDraw(IMapControlEvents2_OnAfterDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnAfterDraw(IMapControlEvents2_OnAfterDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnExtentUpdated(IMapControlEvents2_OnExtentUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnExtentUpdated(IMapControlEvents2_OnExtentUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnFullExtentUpdated(IMapControlEvents2_OnFullExtentUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnFullExtentUpdated(IMapControlEvents2_OnFullExtentUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnOleDrop(IMapControlEvents2_OnOleDropEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnOleDrop(IMapControlEvents2_OnOleDropEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyDown(IMapControlEvents2_OnKeyDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyDown(IMapControlEvents2_OnKeyDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyUp(IMapControlEvents2_OnKeyUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyUp(IMapControlEvents2_OnKeyUpEventHandler value);
        /// <summary>
        /// This is the last pair of the class. Adding an event to a listener means declaring both
        /// its add_ and remove_ methods, so that every handler that can be attached can also be
        /// detached.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMapReplaced(IMapControlEvents2_OnMapReplacedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMapReplaced(IMapControlEvents2_OnMapReplacedEventHandler value);
    }

    /// <summary>
    /// Attribute order inside the brackets varies from class to class in this file and has no
    /// effect. Each of the 19 classes still carries ComImport, a Guid, ClassInterface None and
    /// TypeLibType FCanCreate.
    /// </summary>
    [ComImport, Guid("B9A8E13E-A35F-47E3-AE0E-0CA6573FD862"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("ESRI.ArcGIS.Carto.IMapEvents2, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class MapEvents2ListenerClass : MapEvents2Listener, IMapEvents2_Event, IEventListenerHelper
    {
        /// <summary>
        /// Each listener instance is its own COM object, so advising this one connects only this
        /// instance. Code that needs both IMapEvents2 and IMapEvents3 events creates and advises
        /// one listener of each class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_TableChanged(IMapEvents2_TableChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_TableChanged(IMapEvents2_TableChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ActiveGraphicsLayerChanged(IMapEvents2_ActiveGraphicsLayerChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ActiveGraphicsLayerChanged(IMapEvents2_ActiveGraphicsLayerChangedEventHandler value);
    }

    /// <summary>
    /// This assembly-qualified name uses the same assembly version and public key token as the
    /// other 14 ComSourceInterfaces strings in this file. Retargeting the referenced assemblies
    /// means editing all 15 copies, because each class resolves its own string independently.
    /// </summary>
    [ComImport, ComSourceInterfaces("ESRI.ArcGIS.Carto.IMapEvents3, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), Guid("A7CCE240-40CD-43CE-9543-2D21A36765E0"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MapEvents3ListenerClass : MapEvents3Listener, IMapEvents3_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// BeginBuildCache and EndBuildCache are separate events with separate handler types. Code
        /// that tracks a cache build from start to finish must attach to both and later detach
        /// both, or one end of the build goes unhandled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_BeginBuildCache(IMapEvents3_BeginBuildCacheEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_BeginBuildCache(IMapEvents3_BeginBuildCacheEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_EndBuildCache(IMapEvents3_EndBuildCacheEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_EndBuildCache(IMapEvents3_EndBuildCacheEventHandler value);
    }

    /// <summary>
    /// A listener for IMapEvents needs this class, not MapEvents2ListenerClass or
    /// MapEvents3ListenerClass. Each of the three names a different source interface and has its
    /// own Guid, so none of them stands in for another.
    /// </summary>
    [ComImport, Guid("ECC47B0E-37E0-4652-A6EF-FBB289B20382"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.Carto.IMapEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), ClassInterface(ClassInterfaceType.None)]
    public class MapEventsListenerClass : MapEventsListener, IMapEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_VersionChanged(IMapEvents_VersionChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_VersionChanged(IMapEvents_VersionChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_FeatureClassChanged(IMapEvents_FeatureClassChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_FeatureClassChanged(IMapEvents_FeatureClassChangedEventHandler value);
    }

    /// <summary>
    /// Only MapFrameResized is declared here. Its source interface comes from the Carto assembly,
    /// as the source interfaces of the layer, map and page listeners in this file do.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("458388E0-4494-4137-9028-7C954D2EC043"), ComSourceInterfaces("ESRI.ArcGIS.Carto.IMapFrameEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class MapFrameEventsListenerClass : MapFrameEventsListener, IMapFrameEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_MapFrameResized(IMapFrameEvents_MapFrameResizedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_MapFrameResized(IMapFrameEvents_MapFrameResizedEventHandler value);
    }

    /// <summary>
    /// This class has no ComSourceInterfaces attribute, unlike most of its siblings, so its events
    /// come only through the interfaces it lists after the colon.
    /// </summary>
    [ComImport, Guid("C2423936-3060-4BAC-9239-8D9D2914AC87"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MapSurroundEventsListenerClass : MapSurroundEventsListener, IMapSurroundEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_ContentsChanged(IMapSurroundEvents_ContentsChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_ContentsChanged(IMapSurroundEvents_ContentsChangedEventHandler value);
        /// <summary>
        /// BeforeDraw and AfterDraw have separate handler types and separate remove_ calls. Code
        /// that brackets drawing work must attach to both and detach both, or one side of the
        /// bracket is left without a handler.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_BeforeDraw(IMapSurroundEvents_BeforeDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_BeforeDraw(IMapSurroundEvents_BeforeDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_AfterDraw(IMapSurroundEvents_AfterDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_AfterDraw(IMapSurroundEvents_AfterDrawEventHandler value);
    }

    /// <summary>
    /// Like MapSurroundEventsListenerClass, this declares no ComSourceInterfaces attribute.
    /// </summary>
    [ComImport, Guid("2FFE5ECA-2C2F-43D3-9F82-B6FD28FE30D9"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class MxApplicationEventsListenerClass : MxApplicationEventsListener, MxApplicationEvents_Event, IEventListenerHelper
    {
        /// <summary>
        /// Only the four lifecycle methods are declared, and there is no ComSourceInterfaces and no
        /// add_/remove_ pair. No member declared in this class accepts a handler delegate.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
    }

    /// <summary>
    /// This source interface comes from the NetworkAnalyst assembly, while
    /// NetworkLoaderProgressListenerClass below names NetworkAnalysis. The two names differ by one
    /// word, refer to different assemblies, and are not interchangeable in these strings.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("7FB84C04-18DC-48F1-A197-8039230B0512"), ComSourceInterfaces("ESRI.ArcGIS.NetworkAnalyst.INAContextEvents, ESRI.ArcGIS.NetworkAnalyst, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class NAContextEventsListenerClass : NAContextEventsListener, INAContextEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnNAContextUpdated(INAContextEvents_OnNAContextUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnNAContextUpdated(INAContextEvents_OnNAContextUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnNAResultUpdated(INAContextEvents_OnNAResultUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnNAResultUpdated(INAContextEvents_OnNAResultUpdatedEventHandler value);
    }

    [ComImport, ComSourceInterfaces("ESRI.ArcGIS.NetworkAnalysis.INetworkLoaderProgress, ESRI.ArcGIS.NetworkAnalysis, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("55C9B61D-6AC7-4816-B0E3-CF1EC4CD7DFA")]
    public class NetworkLoaderProgressListenerClass : NetworkLoaderProgressListener, INetworkLoaderProgress_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_PutMessage(INetworkLoaderProgress_PutMessageEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_PutMessage(INetworkLoaderProgress_PutMessageEventHandler value);
        /// <summary>
        /// Step and PutMessage are separate pairs. A handler attached only to PutMessage receives
        /// no Step calls, and the reverse is also true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_Step(INetworkLoaderProgress_StepEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_Step(INetworkLoaderProgress_StepEventHandler value);
    }

    /// <summary>
    /// OnCreate, OnDelete and OnChange each have their own handler type. One method that covers all
    /// three needs three delegate instances, and each must be removed through its own remove_ call.
    /// </summary>
    [ComImport, Guid("22ECC02B-23D6-47D7-9AAD-4C78141D75EE"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("ESRI.ArcGIS.Geodatabase.IObjectClassEvents, ESRI.ArcGIS.Geodatabase, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ObjectClassEventsListenerClass : ObjectClassEventsListener, IObjectClassEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnCreate(IObjectClassEvents_OnCreateEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnCreate(IObjectClassEvents_OnCreateEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDelete(IObjectClassEvents_OnDeleteEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDelete(IObjectClassEvents_OnDeleteEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnChange(IObjectClassEvents_OnChangeEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnChange(IObjectClassEvents_OnChangeEventHandler value);
    }

    /// <summary>
    /// This class and ObjectClassEventsListenerClass both take their source interfaces from the
    /// Geodatabase assembly, but they have different Guids and interfaces. Receiving the events of
    /// both interfaces takes two listener objects.
    /// </summary>
    [ComImport, ComSourceInterfaces("ESRI.ArcGIS.Geodatabase.IObjectClassSchemaEvents, ESRI.ArcGIS.Geodatabase, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), Guid("B60F5675-6C71-4869-9506-FE0E8A20D5E7"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class ObjectClassSchemaEventsListenerClass : ObjectClassSchemaEventsListener, IObjectClassSchemaEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnAddField(IObjectClassSchemaEvents_OnAddFieldEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnAddField(IObjectClassSchemaEvents_OnAddFieldEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDeleteField(IObjectClassSchemaEvents_OnDeleteFieldEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDeleteField(IObjectClassSchemaEvents_OnDeleteFieldEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnBehaviorChanged(IObjectClassSchemaEvents_OnBehaviorChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnBehaviorChanged(IObjectClassSchemaEvents_OnBehaviorChangedEventHandler value);
    }

    /// <summary>
    /// This is the only class in the file whose source interface comes from the
    /// GeoDatabaseDistributed assembly.
    /// </summary>
    [ComImport, Guid("5A95E946-7485-4785-864C-0A5C156BCB06"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("ESRI.ArcGIS.GeoDatabaseDistributed.IOperationProgress, ESRI.ArcGIS.GeoDatabaseDistributed, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class OperationProgressListenerClass : OperationProgressListener, IOperationProgress_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        /// <summary>
        /// The event named Startup shares its name with the lifecycle method Startup(IntPtr)
        /// declared just above. Calling Startup sets up the listener, while attaching a handler to
        /// the Startup event goes through add_Startup. The two are unrelated calls, and mixing them
        /// up compiles only if the argument types happen to match.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_Startup(IOperationProgress_StartupEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_Startup(IOperationProgress_StartupEventHandler value);
    }

    /// <summary>
    /// This class declares four page-change pairs: units, size, margins and color.
    /// PageLayoutControlEventsListenerClass also has an OnPageSizeChanged, but with a different
    /// handler type on a different listener, so attaching to one does not attach to the other.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("7153D344-45FB-462F-A934-F6081E2A7E3D"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("ESRI.ArcGIS.Carto.IPageEvents, ESRI.ArcGIS.Carto, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0")]
    public class PageEventsListenerClass : PageEventsListener, IPageEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_PageUnitsChanged(IPageEvents_PageUnitsChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_PageUnitsChanged(IPageEvents_PageUnitsChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_PageSizeChanged(IPageEvents_PageSizeChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_PageSizeChanged(IPageEvents_PageSizeChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_PageMarginsChanged(IPageEvents_PageMarginsChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_PageMarginsChanged(IPageEvents_PageMarginsChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_PageColorChanged(IPageEvents_PageColorChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_PageColorChanged(IPageEvents_PageColorChangedEventHandler value);
    }

    /// <summary>
    /// With 16 add_/remove_ pairs, this is the largest listener in the file. Like
    /// MapControlEvents2ListenerClass, it takes its source interface from the Controls assembly.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("ESRI.ArcGIS.Controls.IPageLayoutControlEvents, ESRI.ArcGIS.Controls, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), ClassInterface(ClassInterfaceType.None), Guid("4A1C324C-D5D9-498C-B7E2-93A57ADA5C38")]
    public class PageLayoutControlEventsListenerClass : PageLayoutControlEventsListener, IPageLayoutControlEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseDown(IPageLayoutControlEvents_OnMouseDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseDown(IPageLayoutControlEvents_OnMouseDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseUp(IPageLayoutControlEvents_OnMouseUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseUp(IPageLayoutControlEvents_OnMouseUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnMouseMove(IPageLayoutControlEvents_OnMouseMoveEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnMouseMove(IPageLayoutControlEvents_OnMouseMoveEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDoubleClick(IPageLayoutControlEvents_OnDoubleClickEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDoubleClick(IPageLayoutControlEvents_OnDoubleClickEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyDown(IPageLayoutControlEvents_OnKeyDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyDown(IPageLayoutControlEvents_OnKeyDownEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnKeyUp(IPageLayoutControlEvents_OnKeyUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnKeyUp(IPageLayoutControlEvents_OnKeyUpEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnOleDrop(IPageLayoutControlEvents_OnOleDropEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnOleDrop(IPageLayoutControlEvents_OnOleDropEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnViewRefreshed(IPageLayoutControlEvents_OnViewRefreshedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnViewRefreshed(IPageLayoutControlEvents_OnViewRefreshedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnAfterDraw(IPageLayoutControlEvents_OnAfterDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnAfterDraw(IPageLayoutControlEvents_OnAfterDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnExtentUpdated(IPageLayoutControlEvents_OnExtentUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnExtentUpdated(IPageLayoutControlEvents_OnExtentUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnFullExtentUpdated(IPageLayoutControlEvents_OnFullExtentUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnFullExtentUpdated(IPageLayoutControlEvents_OnFullExtentUpdatedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnFocusMapChanged(IPageLayoutControlEvents_OnFocusMapChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnFocusMapChanged(IPageLayoutControlEvents_OnFocusMapChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnPageSizeChanged(IPageLayoutControlEvents_OnPageSizeChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnPageSizeChanged(IPageLayoutControlEvents_OnPageSizeChangedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnPageLayoutReplaced(IPageLayoutControlEvents_OnPageLayoutReplacedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnPageLayoutReplaced(IPageLayoutControlEvents_OnPageLayoutReplacedEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnBeforeScreenDraw(IPageLayoutControlEvents_OnBeforeScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnBeforeScreenDraw(IPageLayoutControlEvents_OnBeforeScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnAfterScreenDraw(IPageLayoutControlEvents_OnAfterScreenDrawEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnAfterScreenDraw(IPageLayoutControlEvents_OnAfterScreenDrawEventHandler value);
    }

    /// <summary>
    /// Only one pair, OnEvent, is declared. Every handler attached through this class therefore
    /// shares the single IRasterDataManagementEvents_OnEventEventHandler signature.
    /// </summary>
    [ComImport, ComSourceInterfaces("ESRI.ArcGIS.DataSourcesRaster.IRasterDataManagementEvents, ESRI.ArcGIS.DataSourcesRaster, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("BCEFF158-F855-4C3E-9E10-E0C3512C5C5C")]
    public class RasterDataManagementEventsListenerClass : RasterDataManagementEventsListener, IRasterDataManagementEvents_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnEvent(IRasterDataManagementEvents_OnEventEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnEvent(IRasterDataManagementEvents_OnEventEventHandler value);
    }

    /// <summary>
    /// Its source interface comes from DataSourcesRaster, like
    /// RasterDataManagementEventsListenerClass above. The two classes name different interfaces and
    /// have different Guids, so neither can replace the other.
    /// </summary>
    [ComImport, ComSourceInterfaces("ESRI.ArcGIS.DataSourcesRaster.IRasterStatus2, ESRI.ArcGIS.DataSourcesRaster, Version=9.3.0.1770, Culture=neutral, PublicKeyToken=8fc3cc631e44ad86\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("6302A46C-879F-47B3-8B04-6307A8DA2237"), ClassInterface(ClassInterfaceType.None)]
    public class RasterStatus2ListenerClass : RasterStatus2Listener, IRasterStatus2_Event, IEventListenerHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_FireTitle(IRasterStatus2_FireTitleEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_FireTitle(IRasterStatus2_FireTitleEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_FireMessage(IRasterStatus2_FireMessageEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_FireMessage(IRasterStatus2_FireMessageEventHandler value);
        /// <summary>
        /// FireTitle, FireMessage and FireContinue each need their own handler. Leaving one
        /// unattached means that event reaches no managed code through this listener.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_FireContinue(IRasterStatus2_FireContinueEventHandler value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_FireContinue(IRasterStatus2_FireContinueEventHandler value);
    }

    /// <summary>
    /// Also declares no ComSourceInterfaces attribute; events come only from the listed interfaces.
    /// </summary>
    [ComImport, Guid("226FE459-B3B8-450A-87D8-870CC8C2F68D"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class SxApplicationEventsListenerClass : SxApplicationEventsListener, SxApplicationEvents_Event, IEventListenerHelper
    {
        /// <summary>
        /// Like ArcMapEventsListenerClass and MxApplicationEventsListenerClass, this class declares
        /// only AdviseEvents, Shutdown, Startup and UnadviseEvents. Beyond its Guid and these four
        /// externs, the class adds nothing of its own.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AdviseEvents([In, MarshalAs(UnmanagedType.IUnknown)] object unkSource, [In, MarshalAs(UnmanagedType.Interface)] UID uid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Startup(IntPtr eventInterface);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UnadviseEvents();
    }
}
