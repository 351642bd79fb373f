// The _Event interfaces through which handlers are added to and removed from each event interface:
// exactly the add_/remove_ methods its provider implements, the provider named as the one that
// connects them to the source. Those with no provider in these files declare nothing.
namespace gardaLor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComEventInterface pairs the ArcGIS PublisherControls source interface IARControlEvents with
    /// IARControlEvents_EventProvider. When code reaches this interface through a COM object, the
    /// runtime hands each add_ and remove_ call to an instance of that provider, which connects the
    /// handler to the source; the interface itself holds no logic. ComVisible(false) keeps it out
    /// of any exported type library. Every attributed interface in this file works the same way
    /// with its own source and provider.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.PublisherControls.IARControlEvents), typeof(IARControlEvents_EventProvider))]
    [ComVisible(false)]
    public interface IARControlEvents_Event
    {
        /// <summary>
        /// No event member is declared, so C# offers no += or -= here. A handler is attached by
        /// calling add_OnMouseDown with the delegate and detached by calling remove_OnMouseDown. In
        /// every attributed interface here, each add_ is directly followed by its remove_, and both
        /// take the same delegate type.
        /// </summary>
        void add_OnMouseDown(IARControlEvents_OnMouseDownEventHandler value);
        /// <summary>
        /// Hand remove_ the same delegate that was given to add_. Two delegates over the same
        /// method and target compare equal, but a second lambda with an identical body compiles to
        /// a separate method and does not. Lambdas that must be detached later therefore have to be
        /// stored, for example in a field, when they are attached.
        /// </summary>
        void remove_OnMouseDown(IARControlEvents_OnMouseDownEventHandler value);
        void add_OnBeforeScreenDraw(IARControlEvents_OnBeforeScreenDrawEventHandler value);
        void remove_OnBeforeScreenDraw(IARControlEvents_OnBeforeScreenDrawEventHandler value);
        void add_OnAfterScreenDraw(IARControlEvents_OnAfterScreenDrawEventHandler value);
        void remove_OnAfterScreenDraw(IARControlEvents_OnAfterScreenDrawEventHandler value);
        void add_OnDocumentLoaded(IARControlEvents_OnDocumentLoadedEventHandler value);
        void remove_OnDocumentLoaded(IARControlEvents_OnDocumentLoadedEventHandler value);
        void add_OnDocumentUnloaded(IARControlEvents_OnDocumentUnloadedEventHandler value);
        void remove_OnDocumentUnloaded(IARControlEvents_OnDocumentUnloadedEventHandler value);
        void add_OnFocusARMapChanged(IARControlEvents_OnFocusARMapChangedEventHandler value);
        void remove_OnFocusARMapChanged(IARControlEvents_OnFocusARMapChangedEventHandler value);
        void add_OnCurrentViewChanged(IARControlEvents_OnCurrentViewChangedEventHandler value);
        void remove_OnCurrentViewChanged(IARControlEvents_OnCurrentViewChangedEventHandler value);
        void add_OnMouseUp(IARControlEvents_OnMouseUpEventHandler value);
        void remove_OnMouseUp(IARControlEvents_OnMouseUpEventHandler value);
        void add_OnMouseMove(IARControlEvents_OnMouseMoveEventHandler value);
        void remove_OnMouseMove(IARControlEvents_OnMouseMoveEventHandler value);
        void add_OnDoubleClick(IARControlEvents_OnDoubleClickEventHandler value);
        void remove_OnDoubleClick(IARControlEvents_OnDoubleClickEventHandler value);
        void add_OnKeyDown(IARControlEvents_OnKeyDownEventHandler value);
        void remove_OnKeyDown(IARControlEvents_OnKeyDownEventHandler value);
        void add_OnKeyUp(IARControlEvents_OnKeyUpEventHandler value);
        void remove_OnKeyUp(IARControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// Any method added to this interface needs a matching method in
        /// IARControlEvents_EventProvider, since the runtime sends calls on this interface to that
        /// provider. A pair left without its remove_ would leave no way to detach that handler
        /// through here.
        /// </summary>
        void add_OnAction(IARControlEvents_OnActionEventHandler value);
        void remove_OnAction(IARControlEvents_OnActionEventHandler value);
    }

    /// <summary>
    /// Eleven pairs, one for each event of the Carto IActiveViewEvents source that this interface
    /// exposes. An event of the source with no pair here cannot be attached through this interface,
    /// and adding one means extending both the interface and IActiveViewEvents_EventProvider.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IActiveViewEvents), typeof(IActiveViewEvents_EventProvider))]
    [ComVisible(false)]
    public interface IActiveViewEvents_Event
    {
        void add_ContentsChanged(IActiveViewEvents_ContentsChangedEventHandler value);
        void remove_ContentsChanged(IActiveViewEvents_ContentsChangedEventHandler value);
        void add_ContentsCleared(IActiveViewEvents_ContentsClearedEventHandler value);
        void remove_ContentsCleared(IActiveViewEvents_ContentsClearedEventHandler value);
        void add_ItemAdded(IActiveViewEvents_ItemAddedEventHandler value);
        void remove_ItemAdded(IActiveViewEvents_ItemAddedEventHandler value);
        void add_ItemDeleted(IActiveViewEvents_ItemDeletedEventHandler value);
        void remove_ItemDeleted(IActiveViewEvents_ItemDeletedEventHandler value);
        void add_ItemReordered(IActiveViewEvents_ItemReorderedEventHandler value);
        void remove_ItemReordered(IActiveViewEvents_ItemReorderedEventHandler value);
        void add_SelectionChanged(IActiveViewEvents_SelectionChangedEventHandler value);
        void remove_SelectionChanged(IActiveViewEvents_SelectionChangedEventHandler value);
        /// <summary>
        /// ViewRefreshed and AfterDraw are separate pairs. A handler attached through one is not
        /// called for the other unless it is also passed to the second add_.
        /// </summary>
        void add_ViewRefreshed(IActiveViewEvents_ViewRefreshedEventHandler value);
        void remove_ViewRefreshed(IActiveViewEvents_ViewRefreshedEventHandler value);
        void add_AfterDraw(IActiveViewEvents_AfterDrawEventHandler value);
        void remove_AfterDraw(IActiveViewEvents_AfterDrawEventHandler value);
        void add_AfterItemDraw(IActiveViewEvents_AfterItemDrawEventHandler value);
        void remove_AfterItemDraw(IActiveViewEvents_AfterItemDrawEventHandler value);
        void add_FocusMapChanged(IActiveViewEvents_FocusMapChangedEventHandler value);
        void remove_FocusMapChanged(IActiveViewEvents_FocusMapChangedEventHandler value);
        void add_SpatialReferenceChanged(IActiveViewEvents_SpatialReferenceChangedEventHandler value);
        void remove_SpatialReferenceChanged(IActiveViewEvents_SpatialReferenceChangedEventHandler value);
    }

    /// <summary>
    /// Two pairs for the Carto annotation error source. ErrorAddingElements and TooManyOverflow
    /// each take their own delegate type, so one method serves both only if its signature fits both
    /// delegates.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IAnnotationErrorEvents), typeof(IAnnotationErrorEvents_EventProvider))]
    [ComVisible(false)]
    public interface IAnnotationErrorEvents_Event
    {
        void add_ErrorAddingElements(IAnnotationErrorEvents_ErrorAddingElementsEventHandler value);
        void remove_ErrorAddingElements(IAnnotationErrorEvents_ErrorAddingElementsEventHandler value);
        void add_TooManyOverflow(IAnnotationErrorEvents_TooManyOverflowEventHandler value);
        void remove_TooManyOverflow(IAnnotationErrorEvents_TooManyOverflowEventHandler value);
    }

    /// <summary>
    /// The basic overposter source is reached through a single pair, add_Label and remove_Label,
    /// both taking the same label delegate.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IBasicOverposterEvents), typeof(IBasicOverposterEvents_EventProvider))]
    [ComVisible(false)]
    public interface IBasicOverposterEvents_Event
    {
        void add_Label(IBasicOverposterEvents_LabelEventHandler value);
        void remove_Label(IBasicOverposterEvents_LabelEventHandler value);
    }

    /// <summary>
    /// The source here lives in ESRI.ArcGIS.SystemUI rather than Carto or Controls. The assembly
    /// holding that namespace must be referenced for the typeof in the attribute to resolve.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.SystemUI.IComPropertySheetEvents), typeof(IComPropertySheetEvents_EventProvider))]
    [ComVisible(false)]
    public interface IComPropertySheetEvents_Event
    {
        void add_OnApply(IComPropertySheetEvents_OnApplyEventHandler value);
        void remove_OnApply(IComPropertySheetEvents_OnApplyEventHandler value);
    }

    /// <summary>
    /// OnStartDialog and OnCloseDialog come through separate pairs. A handler attached to one
    /// receives only that event, so code that needs both makes two add_ calls and later two remove_
    /// calls.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.ICustomizeDialogEvents), typeof(ICustomizeDialogEvents_EventProvider))]
    [ComVisible(false)]
    public interface ICustomizeDialogEvents_Event
    {
        void add_OnStartDialog(ICustomizeDialogEvents_OnStartDialogEventHandler value);
        void remove_OnStartDialog(ICustomizeDialogEvents_OnStartDialogEventHandler value);
        void add_OnCloseDialog(ICustomizeDialogEvents_OnCloseDialogEventHandler value);
        void remove_OnCloseDialog(ICustomizeDialogEvents_OnCloseDialogEventHandler value);
    }

    /// <summary>
    /// Four pairs for the Display library's IDisplayEvents source. Detaching takes one remove_ for
    /// each add_ made; removing one of the four handlers leaves the other three attached.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Display.IDisplayEvents), typeof(IDisplayEvents_EventProvider))]
    [ComVisible(false)]
    public interface IDisplayEvents_Event
    {
        void add_DisplayStarted(IDisplayEvents_DisplayStartedEventHandler value);
        void remove_DisplayStarted(IDisplayEvents_DisplayStartedEventHandler value);
        void add_DisplayFinished(IDisplayEvents_DisplayFinishedEventHandler value);
        void remove_DisplayFinished(IDisplayEvents_DisplayFinishedEventHandler value);
        void add_DisplayInvalidated(IDisplayEvents_DisplayInvalidatedEventHandler value);
        void remove_DisplayInvalidated(IDisplayEvents_DisplayInvalidatedEventHandler value);
        void add_DisplayScrolled(IDisplayEvents_DisplayScrolledEventHandler value);
        void remove_DisplayScrolled(IDisplayEvents_DisplayScrolledEventHandler value);
    }

    /// <summary>
    /// Four pairs for the DataSourcesRaster IERasterStatus source. add_UpdateTaskName takes the
    /// delegate with one string, and add_UpdateTaskStatus the one with a string and a double
    /// percentage, so the two cannot share a handler.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IERasterStatus), typeof(IERasterStatus_EventProvider))]
    [ComVisible(false)]
    public interface IERasterStatus_Event
    {
        void add_UpdateTaskName(IERasterStatus_UpdateTaskNameEventHandler value);
        void remove_UpdateTaskName(IERasterStatus_UpdateTaskNameEventHandler value);
        void add_QueryCancel(IERasterStatus_QueryCancelEventHandler value);
        void remove_QueryCancel(IERasterStatus_QueryCancelEventHandler value);
        void add_UpdateTaskStatus(IERasterStatus_UpdateTaskStatusEventHandler value);
        void remove_UpdateTaskStatus(IERasterStatus_UpdateTaskStatusEventHandler value);
        void add_ResetCancel(IERasterStatus_ResetCancelEventHandler value);
        void remove_ResetCancel(IERasterStatus_ResetCancelEventHandler value);
    }

    /// <summary>
    /// The feature layer selection source is reached through one pair. Its delegate type differs
    /// from the ISelectionEvents and IActiveViewEvents SelectionChanged delegates, so a handler
    /// built for those cannot be passed here without wrapping.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IFeatureLayerSelectionEvents), typeof(IFeatureLayerSelectionEvents_EventProvider))]
    [ComVisible(false)]
    public interface IFeatureLayerSelectionEvents_Event
    {
        void add_FeatureLayerSelectionChanged(IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler value);
        void remove_FeatureLayerSelectionChanged(IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler value);
    }

    /// <summary>
    /// Step in this Geodatabase progress source is one of several methods named add_Step in this
    /// file, alongside INetworkLoaderProgress, IRasterStatusEvent and
    /// IRepairConnectivityProgressEvents. Each takes its own delegate type, so the same name does
    /// not mean a shared handler.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IFeatureProgress), typeof(IFeatureProgress_EventProvider))]
    [ComVisible(false)]
    public interface IFeatureProgress_Event
    {
        void add_Step(IFeatureProgress_StepEventHandler value);
        void remove_Step(IFeatureProgress_StepEventHandler value);
    }

    /// <summary>
    /// GeoReferenceModified and GeoReferenceReset are attached separately. A handler that only
    /// watches one of them receives nothing from the other.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IGeoReferenceEvents), typeof(IGeoReferenceEvents_EventProvider))]
    [ComVisible(false)]
    public interface IGeoReferenceEvents_Event
    {
        void add_GeoReferenceModified(IGeoReferenceEvents_GeoReferenceModifiedEventHandler value);
        void remove_GeoReferenceModified(IGeoReferenceEvents_GeoReferenceModifiedEventHandler value);
        void add_GeoReferenceReset(IGeoReferenceEvents_GeoReferenceResetEventHandler value);
        void remove_GeoReferenceReset(IGeoReferenceEvents_GeoReferenceResetEventHandler value);
    }

    /// <summary>
    /// Ten pairs for the GlobeCore display source. add_BeforeDraw is the one that takes a
    /// bool-returning delegate, so whatever a combined set of BeforeDraw handlers returns is
    /// decided by the last handler in its invocation list.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.GlobeCore.IGlobeDisplayEvents), typeof(IGlobeDisplayEvents_EventProvider))]
    [ComVisible(false)]
    public interface IGlobeDisplayEvents_Event
    {
        void add_ActiveViewerChanged(IGlobeDisplayEvents_ActiveViewerChangedEventHandler value);
        void remove_ActiveViewerChanged(IGlobeDisplayEvents_ActiveViewerChangedEventHandler value);
        void add_ViewerAdded(IGlobeDisplayEvents_ViewerAddedEventHandler value);
        void remove_ViewerAdded(IGlobeDisplayEvents_ViewerAddedEventHandler value);
        void add_ViewerRemoved(IGlobeDisplayEvents_ViewerRemovedEventHandler value);
        void remove_ViewerRemoved(IGlobeDisplayEvents_ViewerRemovedEventHandler value);
        void add_InteractionStopped(IGlobeDisplayEvents_InteractionStoppedEventHandler value);
        void remove_InteractionStopped(IGlobeDisplayEvents_InteractionStoppedEventHandler value);
        void add_BatchTileGenerationStarted(IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler value);
        void remove_BatchTileGenerationStarted(IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler value);
        void add_BatchTileGenerationStopped(IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler value);
        void remove_BatchTileGenerationStopped(IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler value);
        /// <summary>
        /// The handler passed here must return bool on every path. A method returning void does not
        /// convert to IGlobeDisplayEvents_BeforeDrawEventHandler.
        /// </summary>
        void add_BeforeDraw(IGlobeDisplayEvents_BeforeDrawEventHandler value);
        void remove_BeforeDraw(IGlobeDisplayEvents_BeforeDrawEventHandler value);
        void add_AfterDraw(IGlobeDisplayEvents_AfterDrawEventHandler value);
        void remove_AfterDraw(IGlobeDisplayEvents_AfterDrawEventHandler value);
        void add_VectorOverflow(IGlobeDisplayEvents_VectorOverflowEventHandler value);
        void remove_VectorOverflow(IGlobeDisplayEvents_VectorOverflowEventHandler value);
        void add_TileOverflow(IGlobeDisplayEvents_TileOverflowEventHandler value);
        void remove_TileOverflow(IGlobeDisplayEvents_TileOverflowEventHandler value);
    }

    /// <summary>
    /// Five pairs for the Carto graphics container source. add_ElementsAdded takes the delegate
    /// with an IElementCollection, and the other element pairs take a single IElement, apart from
    /// AllElementsDeleted, which takes none.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IGraphicsContainerEvents), typeof(IGraphicsContainerEvents_EventProvider))]
    [ComVisible(false)]
    public interface IGraphicsContainerEvents_Event
    {
        void add_ElementAdded(IGraphicsContainerEvents_ElementAddedEventHandler value);
        void remove_ElementAdded(IGraphicsContainerEvents_ElementAddedEventHandler value);
        void add_ElementsAdded(IGraphicsContainerEvents_ElementsAddedEventHandler value);
        void remove_ElementsAdded(IGraphicsContainerEvents_ElementsAddedEventHandler value);
        void add_ElementDeleted(IGraphicsContainerEvents_ElementDeletedEventHandler value);
        void remove_ElementDeleted(IGraphicsContainerEvents_ElementDeletedEventHandler value);
        void add_AllElementsDeleted(IGraphicsContainerEvents_AllElementsDeletedEventHandler value);
        void remove_AllElementsDeleted(IGraphicsContainerEvents_AllElementsDeletedEventHandler value);
        void add_ElementUpdated(IGraphicsContainerEvents_ElementUpdatedEventHandler value);
        void remove_ElementUpdated(IGraphicsContainerEvents_ElementUpdatedEventHandler value);
    }

    /// <summary>
    /// One pair for the layer source. Its handler receives the new visibility as a bool.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.ILayerEvents), typeof(ILayerEvents_EventProvider))]
    [ComVisible(false)]
    public interface ILayerEvents_Event
    {
        void add_VisibilityChanged(ILayerEvents_VisibilityChangedEventHandler value);
        void remove_VisibilityChanged(ILayerEvents_VisibilityChangedEventHandler value);
    }

    /// <summary>
    /// Fifteen pairs for the Controls IMapControlEvents2 source. The mouse and double-click pairs
    /// take the six-parameter delegates with map coordinates, OnOleDrop takes the one with a ref
    /// effect, and the draw and extent pairs take object-typed arguments that handlers cast.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.IMapControlEvents2), typeof(IMapControlEvents2_EventProvider))]
    [ComVisible(false)]
    public interface IMapControlEvents2_Event
    {
        /// <summary>
        /// Suppose one managed type implements both this interface and
        /// IPageLayoutControlEvents_Event. A call such as add_OnMouseDown((a, b, c, d, e, f) =&gt;
        /// { }) on that type is then ambiguous, because the lambda converts to both six-parameter
        /// delegate types. Calling through an interface-typed reference, or passing an explicitly
        /// typed delegate, resolves it.
        /// </summary>
        void add_OnMouseDown(IMapControlEvents2_OnMouseDownEventHandler value);
        void remove_OnMouseDown(IMapControlEvents2_OnMouseDownEventHandler value);
        void add_OnMouseUp(IMapControlEvents2_OnMouseUpEventHandler value);
        void remove_OnMouseUp(IMapControlEvents2_OnMouseUpEventHandler value);
        void add_OnMouseMove(IMapControlEvents2_OnMouseMoveEventHandler value);
        void remove_OnMouseMove(IMapControlEvents2_OnMouseMoveEventHandler value);
        void add_OnDoubleClick(IMapControlEvents2_OnDoubleClickEventHandler value);
        void remove_OnDoubleClick(IMapControlEvents2_OnDoubleClickEventHandler value);
        void add_OnSelectionChanged(IMapControlEvents2_OnSelectionChangedEventHandler value);
        void remove_OnSelectionChanged(IMapControlEvents2_OnSelectionChangedEventHandler value);
        void add_OnViewRefreshed(IMapControlEvents2_OnViewRefreshedEventHandler value);
        void remove_OnViewRefreshed(IMapControlEvents2_OnViewRefreshedEventHandler value);
        void add_OnBeforeScreenDraw(IMapControlEvents2_OnBeforeScreenDrawEventHandler value);
        void remove_OnBeforeScreenDraw(IMapControlEvents2_OnBeforeScreenDrawEventHandler value);
        void add_OnAfterScreenDraw(IMapControlEvents2_OnAfterScreenDrawEventHandler value);
        void remove_OnAfterScreenDraw(IMapControlEvents2_OnAfterScreenDrawEventHandler value);
        void add_OnAfterDraw(IMapControlEvents2_OnAfterDrawEventHandler value);
        void remove_OnAfterDraw(IMapControlEvents2_OnAfterDrawEventHandler value);
        void add_OnExtentUpdated(IMapControlEvents2_OnExtentUpdatedEventHandler value);
        void remove_OnExtentUpdated(IMapControlEvents2_OnExtentUpdatedEventHandler value);
        void add_OnFullExtentUpdated(IMapControlEvents2_OnFullExtentUpdatedEventHandler value);
        void remove_OnFullExtentUpdated(IMapControlEvents2_OnFullExtentUpdatedEventHandler value);
        /// <summary>
        /// The OnOleDrop handler added here can change effect through its ref parameter. With more
        /// than one handler attached, the caller reads the value left by the last.
        /// </summary>
        void add_OnOleDrop(IMapControlEvents2_OnOleDropEventHandler value);
        void remove_OnOleDrop(IMapControlEvents2_OnOleDropEventHandler value);
        void add_OnKeyDown(IMapControlEvents2_OnKeyDownEventHandler value);
        void remove_OnKeyDown(IMapControlEvents2_OnKeyDownEventHandler value);
        void add_OnKeyUp(IMapControlEvents2_OnKeyUpEventHandler value);
        void remove_OnKeyUp(IMapControlEvents2_OnKeyUpEventHandler value);
        void add_OnMapReplaced(IMapControlEvents2_OnMapReplacedEventHandler value);
        void remove_OnMapReplaced(IMapControlEvents2_OnMapReplacedEventHandler value);
    }

    /// <summary>
    /// IMapEvents2, IMapEvents3 and IMapEvents below are three separate sources, each with its own
    /// provider. Attaching through one of these interfaces gives none of the events of the other
    /// two.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapEvents2), typeof(IMapEvents2_EventProvider))]
    [ComVisible(false)]
    public interface IMapEvents2_Event
    {
        void add_TableChanged(IMapEvents2_TableChangedEventHandler value);
        void remove_TableChanged(IMapEvents2_TableChangedEventHandler value);
        void add_ActiveGraphicsLayerChanged(IMapEvents2_ActiveGraphicsLayerChangedEventHandler value);
        void remove_ActiveGraphicsLayerChanged(IMapEvents2_ActiveGraphicsLayerChangedEventHandler value);
    }

    /// <summary>
    /// BeginBuildCache and EndBuildCache both pass the IMap. One method converts to both delegates,
    /// but it still has to be attached by two add_ calls.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapEvents3), typeof(IMapEvents3_EventProvider))]
    [ComVisible(false)]
    public interface IMapEvents3_Event
    {
        void add_BeginBuildCache(IMapEvents3_BeginBuildCacheEventHandler value);
        void remove_BeginBuildCache(IMapEvents3_BeginBuildCacheEventHandler value);
        void add_EndBuildCache(IMapEvents3_EndBuildCacheEventHandler value);
        void remove_EndBuildCache(IMapEvents3_EndBuildCacheEventHandler value);
    }

    /// <summary>
    /// VersionChanged and FeatureClassChanged both pass the new value before the old one. The
    /// delegate types differ, though, so the pairs cannot share a handler.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapEvents), typeof(IMapEvents_EventProvider))]
    [ComVisible(false)]
    public interface IMapEvents_Event
    {
        void add_VersionChanged(IMapEvents_VersionChangedEventHandler value);
        void remove_VersionChanged(IMapEvents_VersionChangedEventHandler value);
        void add_FeatureClassChanged(IMapEvents_FeatureClassChangedEventHandler value);
        void remove_FeatureClassChanged(IMapEvents_FeatureClassChangedEventHandler value);
    }

    /// <summary>
    /// One pair for the map frame source, whose handler takes no arguments.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapFrameEvents), typeof(IMapFrameEvents_EventProvider))]
    [ComVisible(false)]
    public interface IMapFrameEvents_Event
    {
        void add_MapFrameResized(IMapFrameEvents_MapFrameResizedEventHandler value);
        void remove_MapFrameResized(IMapFrameEvents_MapFrameResizedEventHandler value);
    }

    /// <summary>
    /// Three pairs for the map surround source. BeforeDraw and AfterDraw share the IDisplay shape,
    /// while ContentsChanged takes none.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapSurroundEvents), typeof(IMapSurroundEvents_EventProvider))]
    [ComVisible(false)]
    public interface IMapSurroundEvents_Event
    {
        void add_ContentsChanged(IMapSurroundEvents_ContentsChangedEventHandler value);
        void remove_ContentsChanged(IMapSurroundEvents_ContentsChangedEventHandler value);
        void add_BeforeDraw(IMapSurroundEvents_BeforeDrawEventHandler value);
        void remove_BeforeDraw(IMapSurroundEvents_BeforeDrawEventHandler value);
        void add_AfterDraw(IMapSurroundEvents_AfterDrawEventHandler value);
        void remove_AfterDraw(IMapSurroundEvents_AfterDrawEventHandler value);
    }

    /// <summary>
    /// Two pairs for the NetworkAnalyst context source. Both delegates take the same INAContext, so
    /// one method can be converted and passed to each add_.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.NetworkAnalyst.INAContextEvents), typeof(INAContextEvents_EventProvider))]
    [ComVisible(false)]
    public interface INAContextEvents_Event
    {
        void add_OnNAContextUpdated(INAContextEvents_OnNAContextUpdatedEventHandler value);
        void remove_OnNAContextUpdated(INAContextEvents_OnNAContextUpdatedEventHandler value);
        void add_OnNAResultUpdated(INAContextEvents_OnNAResultUpdatedEventHandler value);
        void remove_OnNAResultUpdated(INAContextEvents_OnNAResultUpdatedEventHandler value);
    }

    /// <summary>
    /// The NetworkAnalysis loader progress source, not to be confused with NetworkAnalyst above.
    /// PutMessage passes an enum and a string, and Step passes nothing.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.NetworkAnalysis.INetworkLoaderProgress), typeof(INetworkLoaderProgress_EventProvider))]
    [ComVisible(false)]
    public interface INetworkLoaderProgress_Event
    {
        void add_PutMessage(INetworkLoaderProgress_PutMessageEventHandler value);
        void remove_PutMessage(INetworkLoaderProgress_PutMessageEventHandler value);
        void add_Step(INetworkLoaderProgress_StepEventHandler value);
        void remove_Step(INetworkLoaderProgress_StepEventHandler value);
    }

    /// <summary>
    /// Three pairs for the object class source. Each is attached and detached on its own, so a
    /// handler for creation, deletion and change needs three add_ and three remove_ calls.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IObjectClassEvents), typeof(IObjectClassEvents_EventProvider))]
    [ComVisible(false)]
    public interface IObjectClassEvents_Event
    {
        void add_OnCreate(IObjectClassEvents_OnCreateEventHandler value);
        void remove_OnCreate(IObjectClassEvents_OnCreateEventHandler value);
        void add_OnDelete(IObjectClassEvents_OnDeleteEventHandler value);
        void remove_OnDelete(IObjectClassEvents_OnDeleteEventHandler value);
        void add_OnChange(IObjectClassEvents_OnChangeEventHandler value);
        void remove_OnChange(IObjectClassEvents_OnChangeEventHandler value);
    }

    /// <summary>
    /// Three pairs for the schema events of an object class. The field pairs carry a string, and
    /// OnBehaviorChanged carries nothing.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IObjectClassSchemaEvents), typeof(IObjectClassSchemaEvents_EventProvider))]
    [ComVisible(false)]
    public interface IObjectClassSchemaEvents_Event
    {
        void add_OnAddField(IObjectClassSchemaEvents_OnAddFieldEventHandler value);
        void remove_OnAddField(IObjectClassSchemaEvents_OnAddFieldEventHandler value);
        void add_OnDeleteField(IObjectClassSchemaEvents_OnDeleteFieldEventHandler value);
        void remove_OnDeleteField(IObjectClassSchemaEvents_OnDeleteFieldEventHandler value);
        void add_OnBehaviorChanged(IObjectClassSchemaEvents_OnBehaviorChangedEventHandler value);
        void remove_OnBehaviorChanged(IObjectClassSchemaEvents_OnBehaviorChangedEventHandler value);
    }

    /// <summary>
    /// One pair for the GeoDatabaseDistributed operation progress source. Its handler receives an
    /// enum value that may lie outside the named members.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.GeoDatabaseDistributed.IOperationProgress), typeof(IOperationProgress_EventProvider))]
    [ComVisible(false)]
    public interface IOperationProgress_Event
    {
        void add_Startup(IOperationProgress_StartupEventHandler value);
        void remove_Startup(IOperationProgress_StartupEventHandler value);
    }

    /// <summary>
    /// Four pairs for the Carto page source. The units, size and margins pairs take delegates with
    /// two object parameters.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IPageEvents), typeof(IPageEvents_EventProvider))]
    [ComVisible(false)]
    public interface IPageEvents_Event
    {
        void add_PageUnitsChanged(IPageEvents_PageUnitsChangedEventHandler value);
        void remove_PageUnitsChanged(IPageEvents_PageUnitsChangedEventHandler value);
        void add_PageSizeChanged(IPageEvents_PageSizeChangedEventHandler value);
        void remove_PageSizeChanged(IPageEvents_PageSizeChangedEventHandler value);
        void add_PageMarginsChanged(IPageEvents_PageMarginsChangedEventHandler value);
        void remove_PageMarginsChanged(IPageEvents_PageMarginsChangedEventHandler value);
        /// <summary>
        /// add_PageColorChanged takes the delegate with two ref IColor parameters. Whatever the
        /// last handler leaves in those references is what the caller sees.
        /// </summary>
        void add_PageColorChanged(IPageEvents_PageColorChangedEventHandler value);
        void remove_PageColorChanged(IPageEvents_PageColorChangedEventHandler value);
    }

    /// <summary>
    /// Sixteen pairs for the Controls page layout source. The mouse, key, draw and extent pairs
    /// take delegates shaped like their map control namesakes, and OnFocusMapChanged,
    /// OnPageSizeChanged and OnPageLayoutReplaced have no map control counterpart.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.IPageLayoutControlEvents), typeof(IPageLayoutControlEvents_EventProvider))]
    [ComVisible(false)]
    public interface IPageLayoutControlEvents_Event
    {
        /// <summary>
        /// Only OnMouseDown, OnMouseUp, OnMouseMove and OnDoubleClick share the six-parameter shape
        /// with the map control. For these, the overload ambiguity described at
        /// IMapControlEvents2_Event.add_OnMouseDown arises when a single type implements both
        /// interfaces.
        /// </summary>
        void add_OnMouseDown(IPageLayoutControlEvents_OnMouseDownEventHandler value);
        void remove_OnMouseDown(IPageLayoutControlEvents_OnMouseDownEventHandler value);
        void add_OnMouseUp(IPageLayoutControlEvents_OnMouseUpEventHandler value);
        void remove_OnMouseUp(IPageLayoutControlEvents_OnMouseUpEventHandler value);
        void add_OnMouseMove(IPageLayoutControlEvents_OnMouseMoveEventHandler value);
        void remove_OnMouseMove(IPageLayoutControlEvents_OnMouseMoveEventHandler value);
        void add_OnDoubleClick(IPageLayoutControlEvents_OnDoubleClickEventHandler value);
        void remove_OnDoubleClick(IPageLayoutControlEvents_OnDoubleClickEventHandler value);
        void add_OnKeyDown(IPageLayoutControlEvents_OnKeyDownEventHandler value);
        void remove_OnKeyDown(IPageLayoutControlEvents_OnKeyDownEventHandler value);
        void add_OnKeyUp(IPageLayoutControlEvents_OnKeyUpEventHandler value);
        void remove_OnKeyUp(IPageLayoutControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// The OnOleDrop handler's ref int c flows back to the caller as effect does in the map
        /// control. Handlers that only read it should leave it unchanged.
        /// </summary>
        void add_OnOleDrop(IPageLayoutControlEvents_OnOleDropEventHandler value);
        void remove_OnOleDrop(IPageLayoutControlEvents_OnOleDropEventHandler value);
        void add_OnViewRefreshed(IPageLayoutControlEvents_OnViewRefreshedEventHandler value);
        void remove_OnViewRefreshed(IPageLayoutControlEvents_OnViewRefreshedEventHandler value);
        void add_OnAfterDraw(IPageLayoutControlEvents_OnAfterDrawEventHandler value);
        void remove_OnAfterDraw(IPageLayoutControlEvents_OnAfterDrawEventHandler value);
        void add_OnExtentUpdated(IPageLayoutControlEvents_OnExtentUpdatedEventHandler value);
        void remove_OnExtentUpdated(IPageLayoutControlEvents_OnExtentUpdatedEventHandler value);
        void add_OnFullExtentUpdated(IPageLayoutControlEvents_OnFullExtentUpdatedEventHandler value);
        void remove_OnFullExtentUpdated(IPageLayoutControlEvents_OnFullExtentUpdatedEventHandler value);
        void add_OnFocusMapChanged(IPageLayoutControlEvents_OnFocusMapChangedEventHandler value);
        void remove_OnFocusMapChanged(IPageLayoutControlEvents_OnFocusMapChangedEventHandler value);
        void add_OnPageSizeChanged(IPageLayoutControlEvents_OnPageSizeChangedEventHandler value);
        void remove_OnPageSizeChanged(IPageLayoutControlEvents_OnPageSizeChangedEventHandler value);
        void add_OnPageLayoutReplaced(IPageLayoutControlEvents_OnPageLayoutReplacedEventHandler value);
        void remove_OnPageLayoutReplaced(IPageLayoutControlEvents_OnPageLayoutReplacedEventHandler value);
        void add_OnBeforeScreenDraw(IPageLayoutControlEvents_OnBeforeScreenDrawEventHandler value);
        void remove_OnBeforeScreenDraw(IPageLayoutControlEvents_OnBeforeScreenDrawEventHandler value);
        void add_OnAfterScreenDraw(IPageLayoutControlEvents_OnAfterScreenDrawEventHandler value);
        void remove_OnAfterScreenDraw(IPageLayoutControlEvents_OnAfterScreenDrawEventHandler value);
    }

    /// <summary>
    /// One pair for the raster data management source. Its handler receives an event name and an
    /// object value to cast.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IRasterDataManagementEvents), typeof(IRasterDataManagementEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRasterDataManagementEvents_Event
    {
        void add_OnEvent(IRasterDataManagementEvents_OnEventEventHandler value);
        void remove_OnEvent(IRasterDataManagementEvents_OnEventEventHandler value);
    }

    /// <summary>
    /// Three pairs for IRasterStatus2. add_FireContinue takes the delegate with an out bool, so
    /// each handler passed here must assign Continue before returning.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IRasterStatus2), typeof(IRasterStatus2_EventProvider))]
    [ComVisible(false)]
    public interface IRasterStatus2_Event
    {
        void add_FireTitle(IRasterStatus2_FireTitleEventHandler value);
        void remove_FireTitle(IRasterStatus2_FireTitleEventHandler value);
        void add_FireMessage(IRasterStatus2_FireMessageEventHandler value);
        void remove_FireMessage(IRasterStatus2_FireMessageEventHandler value);
        void add_FireContinue(IRasterStatus2_FireContinueEventHandler value);
        void remove_FireContinue(IRasterStatus2_FireContinueEventHandler value);
    }

    /// <summary>
    /// IRasterStatusEvent2 has three pairs named like those of IRasterStatus2 without the Fire
    /// prefix. Their delegate types are separate, so handlers are not interchangeable between the
    /// two interfaces.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IRasterStatusEvent2), typeof(IRasterStatusEvent2_EventProvider))]
    [ComVisible(false)]
    public interface IRasterStatusEvent2_Event
    {
        void add_Title(IRasterStatusEvent2_TitleEventHandler value);
        void remove_Title(IRasterStatusEvent2_TitleEventHandler value);
        void add_Message(IRasterStatusEvent2_MessageEventHandler value);
        void remove_Message(IRasterStatusEvent2_MessageEventHandler value);
        void add_Continue(IRasterStatusEvent2_ContinueEventHandler value);
        void remove_Continue(IRasterStatusEvent2_ContinueEventHandler value);
    }

    /// <summary>
    /// Start, Step and Stop of IRasterStatusEvent each use their own delegate. Start passes two
    /// ints and Step one, and they are unrelated to the FireStart and FireStep delegates of
    /// IRasterStatus below.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IRasterStatusEvent), typeof(IRasterStatusEvent_EventProvider))]
    [ComVisible(false)]
    public interface IRasterStatusEvent_Event
    {
        void add_Start(IRasterStatusEvent_StartEventHandler value);
        void remove_Start(IRasterStatusEvent_StartEventHandler value);
        void add_Step(IRasterStatusEvent_StepEventHandler value);
        void remove_Step(IRasterStatusEvent_StepEventHandler value);
        void add_Stop(IRasterStatusEvent_StopEventHandler value);
        void remove_Stop(IRasterStatusEvent_StopEventHandler value);
    }

    /// <summary>
    /// Three pairs for IRasterStatus. A FireStart handler receives Min and Max, which a FireStep
    /// handler may need later, so the two are usually written to share state such as fields on one
    /// object.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IRasterStatus), typeof(IRasterStatus_EventProvider))]
    [ComVisible(false)]
    public interface IRasterStatus_Event
    {
        void add_FireStart(IRasterStatus_FireStartEventHandler value);
        void remove_FireStart(IRasterStatus_FireStartEventHandler value);
        void add_FireStep(IRasterStatus_FireStepEventHandler value);
        void remove_FireStep(IRasterStatus_FireStepEventHandler value);
        void add_FireStop(IRasterStatus_FireStopEventHandler value);
        void remove_FireStop(IRasterStatus_FireStopEventHandler value);
    }

    /// <summary>
    /// Eight pairs for the Carto real-time feed source. All except SatelliteInfoUpdated take
    /// delegates whose GPS data is passed by ref.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IRealTimeFeedEvents), typeof(IRealTimeFeedEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRealTimeFeedEvents_Event
    {
        void add_PositionUpdated(IRealTimeFeedEvents_PositionUpdatedEventHandler value);
        void remove_PositionUpdated(IRealTimeFeedEvents_PositionUpdatedEventHandler value);
        void add_MagneticVarianceUpdated(IRealTimeFeedEvents_MagneticVarianceUpdatedEventHandler value);
        void remove_MagneticVarianceUpdated(IRealTimeFeedEvents_MagneticVarianceUpdatedEventHandler value);
        void add_GroundCourseUpdated(IRealTimeFeedEvents_GroundCourseUpdatedEventHandler value);
        void remove_GroundCourseUpdated(IRealTimeFeedEvents_GroundCourseUpdatedEventHandler value);
        void add_DopInfoUpdated(IRealTimeFeedEvents_DopInfoUpdatedEventHandler value);
        void remove_DopInfoUpdated(IRealTimeFeedEvents_DopInfoUpdatedEventHandler value);
        void add_SatelliteInfoUpdated(IRealTimeFeedEvents_SatelliteInfoUpdatedEventHandler value);
        void remove_SatelliteInfoUpdated(IRealTimeFeedEvents_SatelliteInfoUpdatedEventHandler value);
        void add_DateTimeUpdated(IRealTimeFeedEvents_DateTimeUpdatedEventHandler value);
        void remove_DateTimeUpdated(IRealTimeFeedEvents_DateTimeUpdatedEventHandler value);
        void add_DgpsInfoUpdated(IRealTimeFeedEvents_DgpsInfoUpdatedEventHandler value);
        void remove_DgpsInfoUpdated(IRealTimeFeedEvents_DgpsInfoUpdatedEventHandler value);
        void add_ConnectionStatusUpdated(IRealTimeFeedEvents_ConnectionStatusUpdatedEventHandler value);
        void remove_ConnectionStatusUpdated(IRealTimeFeedEvents_ConnectionStatusUpdatedEventHandler value);
    }

    /// <summary>
    /// The feed manager source has nine pairs: the eight of IRealTimeFeedEvents under the same
    /// names plus RealTimeFeedChanged. Its delegate types are separate from the feed's, so a
    /// handler instance for one cannot be passed to the other without wrapping.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IRealTimeFeedManagerEvents), typeof(IRealTimeFeedManagerEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRealTimeFeedManagerEvents_Event
    {
        void add_RealTimeFeedChanged(IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler value);
        void remove_RealTimeFeedChanged(IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler value);
        void add_PositionUpdated(IRealTimeFeedManagerEvents_PositionUpdatedEventHandler value);
        void remove_PositionUpdated(IRealTimeFeedManagerEvents_PositionUpdatedEventHandler value);
        void add_MagneticVarianceUpdated(IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler value);
        void remove_MagneticVarianceUpdated(IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler value);
        void add_GroundCourseUpdated(IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler value);
        void remove_GroundCourseUpdated(IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler value);
        void add_DopInfoUpdated(IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler value);
        void remove_DopInfoUpdated(IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler value);
        void add_SatelliteInfoUpdated(IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler value);
        void remove_SatelliteInfoUpdated(IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler value);
        void add_DateTimeUpdated(IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler value);
        void remove_DateTimeUpdated(IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler value);
        void add_DgpsInfoUpdated(IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler value);
        void remove_DgpsInfoUpdated(IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler value);
        void add_ConnectionStatusUpdated(IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler value);
        void remove_ConnectionStatusUpdated(IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler value);
    }

    /// <summary>
    /// Three pairs for the relationship class source, all with delegates taking one IRelationship.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IRelationshipClassEvents), typeof(IRelationshipClassEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRelationshipClassEvents_Event
    {
        void add_OnCreate(IRelationshipClassEvents_OnCreateEventHandler value);
        void remove_OnCreate(IRelationshipClassEvents_OnCreateEventHandler value);
        void add_OnDelete(IRelationshipClassEvents_OnDeleteEventHandler value);
        void remove_OnDelete(IRelationshipClassEvents_OnDeleteEventHandler value);
        void add_OnChange(IRelationshipClassEvents_OnChangeEventHandler value);
        void remove_OnChange(IRelationshipClassEvents_OnChangeEventHandler value);
    }

    /// <summary>
    /// Five pairs for the Geodatabase connectivity repair progress source. MaxFeatures and
    /// StepValue pass an int, PutMessage passes a string, Step passes nothing, and IsCancelled
    /// returns bool.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IRepairConnectivityProgressEvents), typeof(IRepairConnectivityProgressEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRepairConnectivityProgressEvents_Event
    {
        void add_PutMessage(IRepairConnectivityProgressEvents_PutMessageEventHandler value);
        void remove_PutMessage(IRepairConnectivityProgressEvents_PutMessageEventHandler value);
        void add_MaxFeatures(IRepairConnectivityProgressEvents_MaxFeaturesEventHandler value);
        void remove_MaxFeatures(IRepairConnectivityProgressEvents_MaxFeaturesEventHandler value);
        void add_StepValue(IRepairConnectivityProgressEvents_StepValueEventHandler value);
        void remove_StepValue(IRepairConnectivityProgressEvents_StepValueEventHandler value);
        void add_Step(IRepairConnectivityProgressEvents_StepEventHandler value);
        void remove_Step(IRepairConnectivityProgressEvents_StepEventHandler value);
        /// <summary>
        /// The IsCancelled handler must return bool. When several are attached, the caller sees
        /// only the last handler's result.
        /// </summary>
        void add_IsCancelled(IRepairConnectivityProgressEvents_IsCancelledEventHandler value);
        void remove_IsCancelled(IRepairConnectivityProgressEvents_IsCancelledEventHandler value);
    }

    /// <summary>
    /// One pair for the GeoDatabaseDistributed replica progress source. It has the same
    /// enum-plus-nothing-else shape as IOperationProgress above but a different enum and delegate
    /// type.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.GeoDatabaseDistributed.IReplicaProgress), typeof(IReplicaProgress_EventProvider))]
    [ComVisible(false)]
    public interface IReplicaProgress_Event
    {
        void add_Startup(IReplicaProgress_StartupEventHandler value);
        void remove_Startup(IReplicaProgress_StartupEventHandler value);
    }

    /// <summary>
    /// Seven pairs for the Controls scene control source. The mouse and double-click pairs take the
    /// four-int delegates, and OnSceneReplaced takes the one with an object scene to cast.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.ISceneControlEvents), typeof(ISceneControlEvents_EventProvider))]
    [ComVisible(false)]
    public interface ISceneControlEvents_Event
    {
        void add_OnMouseDown(ISceneControlEvents_OnMouseDownEventHandler value);
        void remove_OnMouseDown(ISceneControlEvents_OnMouseDownEventHandler value);
        void add_OnMouseUp(ISceneControlEvents_OnMouseUpEventHandler value);
        void remove_OnMouseUp(ISceneControlEvents_OnMouseUpEventHandler value);
        void add_OnMouseMove(ISceneControlEvents_OnMouseMoveEventHandler value);
        void remove_OnMouseMove(ISceneControlEvents_OnMouseMoveEventHandler value);
        void add_OnDoubleClick(ISceneControlEvents_OnDoubleClickEventHandler value);
        void remove_OnDoubleClick(ISceneControlEvents_OnDoubleClickEventHandler value);
        void add_OnKeyDown(ISceneControlEvents_OnKeyDownEventHandler value);
        void remove_OnKeyDown(ISceneControlEvents_OnKeyDownEventHandler value);
        void add_OnKeyUp(ISceneControlEvents_OnKeyUpEventHandler value);
        void remove_OnKeyUp(ISceneControlEvents_OnKeyUpEventHandler value);
        void add_OnSceneReplaced(ISceneControlEvents_OnSceneReplacedEventHandler value);
        void remove_OnSceneReplaced(ISceneControlEvents_OnSceneReplacedEventHandler value);
    }

    /// <summary>
    /// Eight pairs for the Analyst3D ISceneGraphEventsDisp source. They have the same names and
    /// order as ISceneGraphEvents below, but each has its own provider and delegate types, so the
    /// interface used decides which source the handler is attached to.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Analyst3D.ISceneGraphEventsDisp), typeof(ISceneGraphEventsDisp_EventProvider))]
    [ComVisible(false)]
    public interface ISceneGraphEventsDisp_Event
    {
        void add_ActiveViewerChanged(ISceneGraphEventsDisp_ActiveViewerChangedEventHandler value);
        void remove_ActiveViewerChanged(ISceneGraphEventsDisp_ActiveViewerChangedEventHandler value);
        void add_ViewerAdded(ISceneGraphEventsDisp_ViewerAddedEventHandler value);
        void remove_ViewerAdded(ISceneGraphEventsDisp_ViewerAddedEventHandler value);
        void add_ViewerRemoved(ISceneGraphEventsDisp_ViewerRemovedEventHandler value);
        void remove_ViewerRemoved(ISceneGraphEventsDisp_ViewerRemovedEventHandler value);
        void add_InteractionStopped(ISceneGraphEventsDisp_InteractionStoppedEventHandler value);
        void remove_InteractionStopped(ISceneGraphEventsDisp_InteractionStoppedEventHandler value);
        void add_RecordingStarted(ISceneGraphEventsDisp_RecordingStartedEventHandler value);
        void remove_RecordingStarted(ISceneGraphEventsDisp_RecordingStartedEventHandler value);
        void add_RecordingStopped(ISceneGraphEventsDisp_RecordingStoppedEventHandler value);
        void remove_RecordingStopped(ISceneGraphEventsDisp_RecordingStoppedEventHandler value);
        /// <summary>
        /// add_BeforeDraw here takes a bool-returning delegate, under the same last-handler-wins
        /// rule as the globe display.
        /// </summary>
        void add_BeforeDraw(ISceneGraphEventsDisp_BeforeDrawEventHandler value);
        void remove_BeforeDraw(ISceneGraphEventsDisp_BeforeDrawEventHandler value);
        void add_AfterDraw(ISceneGraphEventsDisp_AfterDrawEventHandler value);
        void remove_AfterDraw(ISceneGraphEventsDisp_AfterDrawEventHandler value);
    }

    /// <summary>
    /// Eight pairs for ISceneGraphEvents, matching the Disp interface above name for name. A
    /// handler attached here is not attached to ISceneGraphEventsDisp, even on the same COM object.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Analyst3D.ISceneGraphEvents), typeof(ISceneGraphEvents_EventProvider))]
    [ComVisible(false)]
    public interface ISceneGraphEvents_Event
    {
        void add_ActiveViewerChanged(ISceneGraphEvents_ActiveViewerChangedEventHandler value);
        void remove_ActiveViewerChanged(ISceneGraphEvents_ActiveViewerChangedEventHandler value);
        void add_ViewerAdded(ISceneGraphEvents_ViewerAddedEventHandler value);
        void remove_ViewerAdded(ISceneGraphEvents_ViewerAddedEventHandler value);
        void add_ViewerRemoved(ISceneGraphEvents_ViewerRemovedEventHandler value);
        void remove_ViewerRemoved(ISceneGraphEvents_ViewerRemovedEventHandler value);
        void add_InteractionStopped(ISceneGraphEvents_InteractionStoppedEventHandler value);
        void remove_InteractionStopped(ISceneGraphEvents_InteractionStoppedEventHandler value);
        void add_RecordingStarted(ISceneGraphEvents_RecordingStartedEventHandler value);
        void remove_RecordingStarted(ISceneGraphEvents_RecordingStartedEventHandler value);
        void add_RecordingStopped(ISceneGraphEvents_RecordingStoppedEventHandler value);
        void remove_RecordingStopped(ISceneGraphEvents_RecordingStoppedEventHandler value);
        void add_BeforeDraw(ISceneGraphEvents_BeforeDrawEventHandler value);
        void remove_BeforeDraw(ISceneGraphEvents_BeforeDrawEventHandler value);
        void add_AfterDraw(ISceneGraphEvents_AfterDrawEventHandler value);
        void remove_AfterDraw(ISceneGraphEvents_AfterDrawEventHandler value);
    }

    /// <summary>
    /// One pair for the Analyst3D scene renderer source. Its handler receives the ISceneRenderer.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Analyst3D.ISceneRendererEvents), typeof(ISceneRendererEvents_EventProvider))]
    [ComVisible(false)]
    public interface ISceneRendererEvents_Event
    {
        void add_SelectionChanged(ISceneRendererEvents_SelectionChangedEventHandler value);
        void remove_SelectionChanged(ISceneRendererEvents_SelectionChangedEventHandler value);
    }

    /// <summary>
    /// One pair for the Carto selection source, whose handler takes no arguments and has to query
    /// the selection itself.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.ISelectionEvents), typeof(ISelectionEvents_EventProvider))]
    [ComVisible(false)]
    public interface ISelectionEvents_Event
    {
        void add_SelectionChanged(ISelectionEvents_SelectionChangedEventHandler value);
        void remove_SelectionChanged(ISelectionEvents_SelectionChangedEventHandler value);
    }

    /// <summary>
    /// Two pairs for the TOC buddy source. ActiveViewReplaced passes an IActiveView, and
    /// ActiveViewChanged passes a bool.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.ITOCBuddyEvents), typeof(ITOCBuddyEvents_EventProvider))]
    [ComVisible(false)]
    public interface ITOCBuddyEvents_Event
    {
        void add_ActiveViewReplaced(ITOCBuddyEvents_ActiveViewReplacedEventHandler value);
        void remove_ActiveViewReplaced(ITOCBuddyEvents_ActiveViewReplacedEventHandler value);
        void add_ActiveViewChanged(ITOCBuddyEvents_ActiveViewChangedEventHandler value);
        void remove_ActiveViewChanged(ITOCBuddyEvents_ActiveViewChangedEventHandler value);
    }

    /// <summary>
    /// Eight pairs for the Controls TOC source. The mouse and key pairs take the common four-int
    /// and two-int shapes, and the label edit pairs take delegates with a ref bool cancel.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.ITOCControlEvents), typeof(ITOCControlEvents_EventProvider))]
    [ComVisible(false)]
    public interface ITOCControlEvents_Event
    {
        void add_OnMouseDown(ITOCControlEvents_OnMouseDownEventHandler value);
        void remove_OnMouseDown(ITOCControlEvents_OnMouseDownEventHandler value);
        void add_OnMouseUp(ITOCControlEvents_OnMouseUpEventHandler value);
        void remove_OnMouseUp(ITOCControlEvents_OnMouseUpEventHandler value);
        void add_OnMouseMove(ITOCControlEvents_OnMouseMoveEventHandler value);
        void remove_OnMouseMove(ITOCControlEvents_OnMouseMoveEventHandler value);
        void add_OnDoubleClick(ITOCControlEvents_OnDoubleClickEventHandler value);
        void remove_OnDoubleClick(ITOCControlEvents_OnDoubleClickEventHandler value);
        void add_OnKeyDown(ITOCControlEvents_OnKeyDownEventHandler value);
        void remove_OnKeyDown(ITOCControlEvents_OnKeyDownEventHandler value);
        void add_OnKeyUp(ITOCControlEvents_OnKeyUpEventHandler value);
        void remove_OnKeyUp(ITOCControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// A handler for OnBeginLabelEdit answers through its ref cancel. With several handlers
        /// attached, the value left by the last is the one the caller reads.
        /// </summary>
        void add_OnBeginLabelEdit(ITOCControlEvents_OnBeginLabelEditEventHandler value);
        void remove_OnBeginLabelEdit(ITOCControlEvents_OnBeginLabelEditEventHandler value);
        void add_OnEndLabelEdit(ITOCControlEvents_OnEndLabelEditEventHandler value);
        void remove_OnEndLabelEdit(ITOCControlEvents_OnEndLabelEditEventHandler value);
    }

    /// <summary>
    /// Eight pairs for the Controls toolbar source. The mouse and key pairs share their shapes with
    /// the TOC and scene controls, OnItemClick passes one int, and OnBuddyChanged passes nothing.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.IToolbarControlEvents), typeof(IToolbarControlEvents_EventProvider))]
    [ComVisible(false)]
    public interface IToolbarControlEvents_Event
    {
        void add_OnMouseDown(IToolbarControlEvents_OnMouseDownEventHandler value);
        void remove_OnMouseDown(IToolbarControlEvents_OnMouseDownEventHandler value);
        void add_OnMouseUp(IToolbarControlEvents_OnMouseUpEventHandler value);
        void remove_OnMouseUp(IToolbarControlEvents_OnMouseUpEventHandler value);
        void add_OnMouseMove(IToolbarControlEvents_OnMouseMoveEventHandler value);
        void remove_OnMouseMove(IToolbarControlEvents_OnMouseMoveEventHandler value);
        void add_OnDoubleClick(IToolbarControlEvents_OnDoubleClickEventHandler value);
        void remove_OnDoubleClick(IToolbarControlEvents_OnDoubleClickEventHandler value);
        void add_OnKeyDown(IToolbarControlEvents_OnKeyDownEventHandler value);
        void remove_OnKeyDown(IToolbarControlEvents_OnKeyDownEventHandler value);
        void add_OnKeyUp(IToolbarControlEvents_OnKeyUpEventHandler value);
        void remove_OnKeyUp(IToolbarControlEvents_OnKeyUpEventHandler value);
        /// <summary>
        /// The int passed to an OnItemClick handler is the only data it receives about the click.
        /// </summary>
        void add_OnItemClick(IToolbarControlEvents_OnItemClickEventHandler value);
        void remove_OnItemClick(IToolbarControlEvents_OnItemClickEventHandler value);
        void add_OnBuddyChanged(IToolbarControlEvents_OnBuddyChangedEventHandler value);
        void remove_OnBuddyChanged(IToolbarControlEvents_OnBuddyChangedEventHandler value);
    }

    /// <summary>
    /// One pair for the Geodatabase topology class source. Its handler receives an IGeometry named
    /// SourceOrig.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.ITopologyClassEvents), typeof(ITopologyClassEvents_EventProvider))]
    [ComVisible(false)]
    public interface ITopologyClassEvents_Event
    {
        void add_OnValidate(ITopologyClassEvents_OnValidateEventHandler value);
        void remove_OnValidate(ITopologyClassEvents_OnValidateEventHandler value);
    }

    /// <summary>
    /// Six pairs for the Display transform source. VisibleBoundsUpdated and DeviceFrameUpdated take
    /// the delegate shape with a trailing bool, and the others take the transformation alone.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Display.ITransformEvents), typeof(ITransformEvents_EventProvider))]
    [ComVisible(false)]
    public interface ITransformEvents_Event
    {
        void add_BoundsUpdated(ITransformEvents_BoundsUpdatedEventHandler value);
        void remove_BoundsUpdated(ITransformEvents_BoundsUpdatedEventHandler value);
        void add_VisibleBoundsUpdated(ITransformEvents_VisibleBoundsUpdatedEventHandler value);
        void remove_VisibleBoundsUpdated(ITransformEvents_VisibleBoundsUpdatedEventHandler value);
        void add_DeviceFrameUpdated(ITransformEvents_DeviceFrameUpdatedEventHandler value);
        void remove_DeviceFrameUpdated(ITransformEvents_DeviceFrameUpdatedEventHandler value);
        void add_ResolutionUpdated(ITransformEvents_ResolutionUpdatedEventHandler value);
        void remove_ResolutionUpdated(ITransformEvents_ResolutionUpdatedEventHandler value);
        void add_RotationUpdated(ITransformEvents_RotationUpdatedEventHandler value);
        void remove_RotationUpdated(ITransformEvents_RotationUpdatedEventHandler value);
        void add_UnitsUpdated(ITransformEvents_UnitsUpdatedEventHandler value);
        void remove_UnitsUpdated(ITransformEvents_UnitsUpdatedEventHandler value);
    }

    /// <summary>
    /// Four pairs for IVersionEvents2. OnArchiveUpdated passes an object to cast, and the other
    /// three pass a single string.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IVersionEvents2), typeof(IVersionEvents2_EventProvider))]
    [ComVisible(false)]
    public interface IVersionEvents2_Event
    {
        void add_OnArchiveUpdated(IVersionEvents2_OnArchiveUpdatedEventHandler value);
        void remove_OnArchiveUpdated(IVersionEvents2_OnArchiveUpdatedEventHandler value);
        void add_OnBeginReconcile(IVersionEvents2_OnBeginReconcileEventHandler value);
        void remove_OnBeginReconcile(IVersionEvents2_OnBeginReconcileEventHandler value);
        void add_OnPost(IVersionEvents2_OnPostEventHandler value);
        void remove_OnPost(IVersionEvents2_OnPostEventHandler value);
        void add_OnDeleteVersion(IVersionEvents2_OnDeleteVersionEventHandler value);
        void remove_OnDeleteVersion(IVersionEvents2_OnDeleteVersionEventHandler value);
    }

    /// <summary>
    /// Two pairs for the GISClient WMS source. WMSRequest passes a service description and two
    /// strings, and WMSException adds an exception handler interface to two strings.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.GISClient.IWMSClientEvents), typeof(IWMSClientEvents_EventProvider))]
    [ComVisible(false)]
    public interface IWMSClientEvents_Event
    {
        void add_WMSRequest(IWMSClientEvents_WMSRequestEventHandler value);
        void remove_WMSRequest(IWMSClientEvents_WMSRequestEventHandler value);
        void add_WMSException(IWMSClientEvents_WMSExceptionEventHandler value);
        void remove_WMSException(IWMSClientEvents_WMSExceptionEventHandler value);
    }

    /// <summary>
    /// Seven pairs for the Geodatabase workspace edit source. The edit-operation pairs take
    /// parameterless delegates, so a handler shared across several workspaces cannot tell them
    /// apart unless it captured the workspace when attached.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IWorkspaceEditEvents), typeof(IWorkspaceEditEvents_EventProvider))]
    [ComVisible(false)]
    public interface IWorkspaceEditEvents_Event
    {
        void add_OnStartEditing(IWorkspaceEditEvents_OnStartEditingEventHandler value);
        void remove_OnStartEditing(IWorkspaceEditEvents_OnStartEditingEventHandler value);
        void add_OnStopEditing(IWorkspaceEditEvents_OnStopEditingEventHandler value);
        void remove_OnStopEditing(IWorkspaceEditEvents_OnStopEditingEventHandler value);
        void add_OnStartEditOperation(IWorkspaceEditEvents_OnStartEditOperationEventHandler value);
        void remove_OnStartEditOperation(IWorkspaceEditEvents_OnStartEditOperationEventHandler value);
        void add_OnAbortEditOperation(IWorkspaceEditEvents_OnAbortEditOperationEventHandler value);
        void remove_OnAbortEditOperation(IWorkspaceEditEvents_OnAbortEditOperationEventHandler value);
        void add_OnStopEditOperation(IWorkspaceEditEvents_OnStopEditOperationEventHandler value);
        void remove_OnStopEditOperation(IWorkspaceEditEvents_OnStopEditOperationEventHandler value);
        void add_OnUndoEditOperation(IWorkspaceEditEvents_OnUndoEditOperationEventHandler value);
        void remove_OnUndoEditOperation(IWorkspaceEditEvents_OnUndoEditOperationEventHandler value);
        void add_OnRedoEditOperation(IWorkspaceEditEvents_OnRedoEditOperationEventHandler value);
        void remove_OnRedoEditOperation(IWorkspaceEditEvents_OnRedoEditOperationEventHandler value);
    }

    /// <summary>
    /// Three pairs for the Geodatabase workspace source, one each for dataset creation, renaming
    /// and deletion, each with its own delegate type.
    /// </summary>
    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IWorkspaceEvents), typeof(IWorkspaceEvents_EventProvider))]
    [ComVisible(false)]
    public interface IWorkspaceEvents_Event
    {
        void add_OnCreateDataset(IWorkspaceEvents_OnCreateDatasetEventHandler value);
        void remove_OnCreateDataset(IWorkspaceEvents_OnCreateDatasetEventHandler value);
        void add_OnRenameDataset(IWorkspaceEvents_OnRenameDatasetEventHandler value);
        void remove_OnRenameDataset(IWorkspaceEvents_OnRenameDatasetEventHandler value);
        void add_OnDeleteDataset(IWorkspaceEvents_OnDeleteDatasetEventHandler value);
        void remove_OnDeleteDataset(IWorkspaceEvents_OnDeleteDatasetEventHandler value);
    }

    /// <summary>
    /// No members and no ComEventInterface attribute, so the runtime has no provider to route calls
    /// to and no handler can be attached through this interface. ComVisible(false) still keeps it
    /// out of any exported type library.
    /// </summary>
    [ComVisible(false)]
    public interface ArcMapEvents_Event { }

    /// <summary>
    /// Empty and unattributed like ArcMapEvents_Event. No add_ or remove_ call can be made through
    /// it.
    /// </summary>
    [ComVisible(false)]
    public interface IGlobeControlEvents_Event { }

    /// <summary>
    /// Empty like the interfaces around it. In this file, only IVersionEvents2_Event above offers
    /// add_ and remove_ methods for version events.
    /// </summary>
    [ComVisible(false)]
    public interface IVersionEvents_Event { }

    /// <summary>
    /// Declares nothing and names no provider. A cast to it gives no way to attach handlers.
    /// </summary>
    [ComVisible(false)]
    public interface MxApplicationEvents_Event { }

    /// <summary>
    /// Like MxApplicationEvents_Event, it is empty and carries no ComEventInterface attribute.
    /// </summary>
    [ComVisible(false)]
    public interface SxApplicationEvents_Event { }
}
