// The coclass interfaces that the *Class wrappers implement, in the shape a type library import gives them:
// each carries its default interface's ID and names its class, so that "new ErrorDialog()" creates an
// ErrorDialogClass. Also the interfaces of the helper wrappers that no file declares, with the members
// their *Class wrapper declares; the files hold no interface ID for these three, so they and their
// coclass interfaces are plain (not imported) interfaces.
namespace gardaLor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Each *Listener interface in this file carries the same interface ID as IEventListenerHelper,
    /// so a cast to any of them asks the native object for IEventListenerHelper. The ID cannot tell
    /// listener kinds apart; only the CoClass target does. Because each listener inherits
    /// IEventListenerHelper and one *_Event interface, a single reference gets both the Startup,
    /// AdviseEvents, UnadviseEvents and Shutdown calls and the managed events of that source.
    /// </summary>
    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ARControlEventsListenerClass))]
    public interface ARControlEventsListener : IEventListenerHelper, IARControlEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ActiveViewEventsListenerClass))]
    public interface ActiveViewEventsListener : IEventListenerHelper, IActiveViewEvents_Event { }

    /// <summary>
    /// Unlike the listeners, AddCommands has its own ID rather than the listener helper's, so a
    /// cast to it queries a different native interface.
    /// </summary>
    [ComImport, Guid("FF36FAFF-C2D9-41D2-9142-E7751ECBE4F1"), CoClass(typeof(AddCommandsClass))]
    public interface AddCommands : IAddCommands { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(AnnotationErrorEventsListenerClass))]
    public interface AnnotationErrorEventsListener : IEventListenerHelper, IAnnotationErrorEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ArcMapEventsListenerClass))]
    public interface ArcMapEventsListener : IEventListenerHelper, ArcMapEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(BasicOverposterEventsListenerClass))]
    public interface BasicOverposterEventsListener : IEventListenerHelper, IBasicOverposterEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ComPropertySheetEventsListenerClass))]
    public interface ComPropertySheetEventsListener : IEventListenerHelper, IComPropertySheetEvents_Event { }

    /// <summary>
    /// Shares ICommandEnum's ID, so a cast to CommandEnum asks for that interface, and its
    /// inherited Reset and Next go to the slots ICommandEnum declares.
    /// </summary>
    [ComImport, Guid("F5F8F94D-FA41-4E2C-968B-8AA2513E9747"), CoClass(typeof(CommandEnumClass))]
    public interface CommandEnum : ICommandEnum { }

    [ComImport, Guid("743BDD53-22B4-4A66-8304-8D7173F0CF06"), CoClass(typeof(CommandLineHelperClass))]
    public interface CommandLineHelper : ICommandLineHelper { }

    [ComImport, Guid("50C8AD98-8ABC-4F61-B314-EF4F4052EBD7"), CoClass(typeof(ComponentCategoryEnumClass))]
    public interface ComponentCategoryEnum : IComponentCategoryEnum { }

    /// <summary>
    /// Exposes only the inherited CreateProgID. Its IUnknown result still needs a cast before any
    /// specific member can be called.
    /// </summary>
    [ComImport, Guid("B8513067-48DA-4F86-A9E4-F59561C722B7"), CoClass(typeof(CreationHelperClass))]
    public interface CreationHelper : ICreationHelper { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(CustomizeDialogEventsListenerClass))]
    public interface CustomizeDialogEventsListener : IEventListenerHelper, ICustomizeDialogEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(DisplayEventsListenerClass))]
    public interface DisplayEventsListener : IEventListenerHelper, IDisplayEvents_Event { }

    /// <summary>
    /// ERasterStatusListener and RasterStatusListener each wrap a different *_Event interface, so
    /// they are not interchangeable even though they share the helper ID.
    /// </summary>
    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ERasterStatusListenerClass))]
    public interface ERasterStatusListener : IEventListenerHelper, IERasterStatus_Event { }

    /// <summary>
    /// Calls to the inherited members are dispatched through IErrorDialog, whose ID this interface
    /// shares, so the cast and the calls target one native interface, including the Visible
    /// accessors.
    /// </summary>
    [ComImport, Guid("546F3CE0-FC9F-4CF4-9093-86B71AB661DE"), CoClass(typeof(ErrorDialogClass))]
    public interface ErrorDialog : IErrorDialog { }

    /// <summary>
    /// Here the coclass interface, its wrapper class and its default interface all have different
    /// names. Show is reached through the inherited IErrorMessageBox, whose ID this interface
    /// shares.
    /// </summary>
    [ComImport, Guid("E87FCBA4-F179-462C-89FB-B697D63F613E"), CoClass(typeof(ErrorMessageClass))]
    public interface ErrorMessage : IErrorMessageBox { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(FeatureLayerSelectionEventsListenerClass))]
    public interface FeatureLayerSelectionEventsListener : IEventListenerHelper, IFeatureLayerSelectionEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(FeatureProgressListenerClass))]
    public interface FeatureProgressListener : IEventListenerHelper, IFeatureProgress_Event { }

    /// <summary>
    /// Without ComImport or an explicit Guid, the interface's ID is generated by the runtime from
    /// the type itself rather than taken from a type library.
    /// </summary>
    [CoClass(typeof(GUIDHelperClass))]
    public interface GUIDHelper : IGUIDHelper { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(GeoReferenceEventsListenerClass))]
    public interface GeoReferenceEventsListener : IEventListenerHelper, IGeoReferenceEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(GlobeControlEventsListenerClass))]
    public interface GlobeControlEventsListener : IEventListenerHelper, IGlobeControlEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(GlobeDisplayEventsListenerClass))]
    public interface GlobeDisplayEventsListener : IEventListenerHelper, IGlobeDisplayEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(GraphicsContainerEventsListenerClass))]
    public interface GraphicsContainerEventsListener : IEventListenerHelper, IGraphicsContainerEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(LayerEventsListenerClass))]
    public interface LayerEventsListener : IEventListenerHelper, ILayerEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(MapControlEvents2ListenerClass))]
    public interface MapControlEvents2Listener : IEventListenerHelper, IMapControlEvents2_Event { }

    /// <summary>
    /// There is one listener per event interface version. MapEventsListener, MapEvents2Listener and
    /// MapEvents3Listener each expose only the events of their own *_Event interface, so handlers
    /// for different versions need separate listener objects.
    /// </summary>
    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(MapEvents2ListenerClass))]
    public interface MapEvents2Listener : IEventListenerHelper, IMapEvents2_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(MapEvents3ListenerClass))]
    public interface MapEvents3Listener : IEventListenerHelper, IMapEvents3_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(MapEventsListenerClass))]
    public interface MapEventsListener : IEventListenerHelper, IMapEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(MapFrameEventsListenerClass))]
    public interface MapFrameEventsListener : IEventListenerHelper, IMapFrameEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(MapSurroundEventsListenerClass))]
    public interface MapSurroundEventsListener : IEventListenerHelper, IMapSurroundEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(MxApplicationEventsListenerClass))]
    public interface MxApplicationEventsListener : IEventListenerHelper, MxApplicationEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(NAContextEventsListenerClass))]
    public interface NAContextEventsListener : IEventListenerHelper, INAContextEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(NetworkLoaderProgressListenerClass))]
    public interface NetworkLoaderProgressListener : IEventListenerHelper, INetworkLoaderProgress_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ObjectClassEventsListenerClass))]
    public interface ObjectClassEventsListener : IEventListenerHelper, IObjectClassEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ObjectClassSchemaEventsListenerClass))]
    public interface ObjectClassSchemaEventsListener : IEventListenerHelper, IObjectClassSchemaEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(OperationProgressListenerClass))]
    public interface OperationProgressListener : IEventListenerHelper, IOperationProgress_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(PageEventsListenerClass))]
    public interface PageEventsListener : IEventListenerHelper, IPageEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(PageLayoutControlEventsListenerClass))]
    public interface PageLayoutControlEventsListener : IEventListenerHelper, IPageLayoutControlEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RasterDataManagementEventsListenerClass))]
    public interface RasterDataManagementEventsListener : IEventListenerHelper, IRasterDataManagementEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RasterStatus2ListenerClass))]
    public interface RasterStatus2Listener : IEventListenerHelper, IRasterStatus2_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RasterStatusEvent2ListenerClass))]
    public interface RasterStatusEvent2Listener : IEventListenerHelper, IRasterStatusEvent2_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RasterStatusEventListenerClass))]
    public interface RasterStatusEventListener : IEventListenerHelper, IRasterStatusEvent_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RasterStatusListenerClass))]
    public interface RasterStatusListener : IEventListenerHelper, IRasterStatus_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RealTimeFeedEventsListenerClass))]
    public interface RealTimeFeedEventsListener : IEventListenerHelper, IRealTimeFeedEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RealTimeFeedManagerEventsListenerClass))]
    public interface RealTimeFeedManagerEventsListener : IEventListenerHelper, IRealTimeFeedManagerEvents_Event { }

    /// <summary>
    /// A plain interface like GUIDHelper: calls on it are ordinary interface calls on whatever
    /// object implements it. The CoClass attribute only records RegisterServerClass as the paired
    /// class.
    /// </summary>
    [CoClass(typeof(RegisterServerClass))]
    public interface RegisterServer : IRegisterServer { }

    /// <summary>
    /// Same plain shape as RegisterServer, paired with RegistryHelperClass.
    /// </summary>
    [CoClass(typeof(RegistryHelperClass))]
    public interface RegistryHelper : IRegistryHelper { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RelationshipClassEventsListenerClass))]
    public interface RelationshipClassEventsListener : IEventListenerHelper, IRelationshipClassEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(RepairConnectivityProgressEventsListenerClass))]
    public interface RepairConnectivityProgressEventsListener : IEventListenerHelper, IRepairConnectivityProgressEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ReplicaProgressListenerClass))]
    public interface ReplicaProgressListener : IEventListenerHelper, IReplicaProgress_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(SceneControlEventsListenerClass))]
    public interface SceneControlEventsListener : IEventListenerHelper, ISceneControlEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(SceneGraphEventsDispListenerClass))]
    public interface SceneGraphEventsDispListener : IEventListenerHelper, ISceneGraphEventsDisp_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(SceneGraphEventsListenerClass))]
    public interface SceneGraphEventsListener : IEventListenerHelper, ISceneGraphEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(SceneRendererEventsListenerClass))]
    public interface SceneRendererEventsListener : IEventListenerHelper, ISceneRendererEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(SelectionEventsListenerClass))]
    public interface SelectionEventsListener : IEventListenerHelper, ISelectionEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(SxApplicationEventsListenerClass))]
    public interface SxApplicationEventsListener : IEventListenerHelper, SxApplicationEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(TOCBuddyEventsListenerClass))]
    public interface TOCBuddyEventsListener : IEventListenerHelper, ITOCBuddyEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(TOCControlEventsListenerClass))]
    public interface TOCControlEventsListener : IEventListenerHelper, ITOCControlEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(ToolbarControlEventsListenerClass))]
    public interface ToolbarControlEventsListener : IEventListenerHelper, IToolbarControlEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(TopologyClassEventsListenerClass))]
    public interface TopologyClassEventsListener : IEventListenerHelper, ITopologyClassEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(TransformEventsListenerClass))]
    public interface TransformEventsListener : IEventListenerHelper, ITransformEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(VersionEvents2ListenerClass))]
    public interface VersionEvents2Listener : IEventListenerHelper, IVersionEvents2_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(VersionEventsListenerClass))]
    public interface VersionEventsListener : IEventListenerHelper, IVersionEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(WMSClientEventsListenerClass))]
    public interface WMSClientEventsListener : IEventListenerHelper, IWMSClientEvents_Event { }

    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(WorkspaceEditEventsListenerClass))]
    public interface WorkspaceEditEventsListener : IEventListenerHelper, IWorkspaceEditEvents_Event { }

    /// <summary>
    /// The listener form repeats unchanged. A new listener needs this helper ID, its own *_Event
    /// interface and a *Class wrapper named in CoClass, since typeof must resolve.
    /// </summary>
    [ComImport, Guid("DFBBAB84-84E8-46C5-9310-ACC472758F64"), CoClass(typeof(WorkspaceEventsListenerClass))]
    public interface WorkspaceEventsListener : IEventListenerHelper, IWorkspaceEvents_Event { }
    /// <summary>
    /// These methods have no InternalCall stubs, so an implementing class supplies them. If exposed
    /// to COM, they take IUnknown-based slots in the order declared below.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IGUIDHelper
    {
        /// <summary>
        /// The MarshalAs applies only when called across COM, where the string returns as a BSTR.
        /// In managed calls it is an ordinary string.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        string GUIDString();
        /// <summary>
        /// Both arguments are input-only BSTR strings, and catID is passed as text rather than as a
        /// Guid.
        /// </summary>
        void CreateComponentCategoryByString([MarshalAs(UnmanagedType.BStr)][In] string Name, [MarshalAs(UnmanagedType.BStr)][In] string catID);
        void RemoveComponentCategoryByString([MarshalAs(UnmanagedType.BStr)][In] string catID);
    }

    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IRegisterServer
    {
        /// <summary>
        /// Register and UnRegister take the same single path string. Neither returns a result, so
        /// failure can surface only as an exception, or as a failing HRESULT when called over COM.
        /// </summary>
        void Register([In, MarshalAs(UnmanagedType.BStr)] string filename);
        void UnRegister([In, MarshalAs(UnmanagedType.BStr)] string filename);
    }

    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IRegistryHelper
    {
        /// <summary>
        /// keyType is a plain int whose values the interface does not constrain. Parent and key are
        /// passed separately here, while KeyExists takes only key.
        /// </summary>
        void CreateReplaceKey([In] int keyType, [In, MarshalAs(UnmanagedType.BStr)] string Parent, [In, MarshalAs(UnmanagedType.BStr)] string key);
        /// <summary>
        /// The bool return has no MarshalAs. Across COM it becomes a VARIANT_BOOL in the out-return
        /// slot; in managed calls it is an ordinary bool.
        /// </summary>
        bool KeyExists([In] int keyType, [In, MarshalAs(UnmanagedType.BStr)] string key);
        /// <summary>
        /// Takes the same parameter order as CreateReplaceKey: keyType, then Parent, then key.
        /// </summary>
        void DeleteKey([In] int keyType, [In, MarshalAs(UnmanagedType.BStr)] string Parent, [In, MarshalAs(UnmanagedType.BStr)] string key);
    }
}
