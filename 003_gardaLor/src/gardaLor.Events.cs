// The _Event interfaces through which handlers are added to and removed from each event interface:
// exactly the add_/remove_ methods its provider implements, the provider named as the one that
// connects them to the source. Those with no provider in these files declare nothing.
namespace gardaLor
{
    using System.Runtime.InteropServices;

    [ComEventInterface(typeof(ESRI.ArcGIS.PublisherControls.IARControlEvents), typeof(IARControlEvents_EventProvider))]
    [ComVisible(false)]
    public interface IARControlEvents_Event
    {
        void add_OnMouseDown(IARControlEvents_OnMouseDownEventHandler a);
        void remove_OnMouseDown(IARControlEvents_OnMouseDownEventHandler a);
        void add_OnBeforeScreenDraw(IARControlEvents_OnBeforeScreenDrawEventHandler a);
        void remove_OnBeforeScreenDraw(IARControlEvents_OnBeforeScreenDrawEventHandler a);
        void add_OnAfterScreenDraw(IARControlEvents_OnAfterScreenDrawEventHandler a);
        void remove_OnAfterScreenDraw(IARControlEvents_OnAfterScreenDrawEventHandler a);
        void add_OnDocumentLoaded(IARControlEvents_OnDocumentLoadedEventHandler a);
        void remove_OnDocumentLoaded(IARControlEvents_OnDocumentLoadedEventHandler a);
        void add_OnDocumentUnloaded(IARControlEvents_OnDocumentUnloadedEventHandler a);
        void remove_OnDocumentUnloaded(IARControlEvents_OnDocumentUnloadedEventHandler a);
        void add_OnFocusARMapChanged(IARControlEvents_OnFocusARMapChangedEventHandler a);
        void remove_OnFocusARMapChanged(IARControlEvents_OnFocusARMapChangedEventHandler a);
        void add_OnCurrentViewChanged(IARControlEvents_OnCurrentViewChangedEventHandler a);
        void remove_OnCurrentViewChanged(IARControlEvents_OnCurrentViewChangedEventHandler a);
        void add_OnMouseUp(IARControlEvents_OnMouseUpEventHandler a);
        void remove_OnMouseUp(IARControlEvents_OnMouseUpEventHandler a);
        void add_OnMouseMove(IARControlEvents_OnMouseMoveEventHandler a);
        void remove_OnMouseMove(IARControlEvents_OnMouseMoveEventHandler a);
        void add_OnDoubleClick(IARControlEvents_OnDoubleClickEventHandler a);
        void remove_OnDoubleClick(IARControlEvents_OnDoubleClickEventHandler a);
        void add_OnKeyDown(IARControlEvents_OnKeyDownEventHandler a);
        void remove_OnKeyDown(IARControlEvents_OnKeyDownEventHandler a);
        void add_OnKeyUp(IARControlEvents_OnKeyUpEventHandler a);
        void remove_OnKeyUp(IARControlEvents_OnKeyUpEventHandler a);
        void add_OnAction(IARControlEvents_OnActionEventHandler a);
        void remove_OnAction(IARControlEvents_OnActionEventHandler a);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IActiveViewEvents), typeof(IActiveViewEvents_EventProvider))]
    [ComVisible(false)]
    public interface IActiveViewEvents_Event
    {
        void add_ContentsChanged(IActiveViewEvents_ContentsChangedEventHandler aContentsChangedDelegate);
        void remove_ContentsChanged(IActiveViewEvents_ContentsChangedEventHandler aContentsChangedDelegate);
        void add_ContentsCleared(IActiveViewEvents_ContentsClearedEventHandler aContentsClearedDelegate);
        void remove_ContentsCleared(IActiveViewEvents_ContentsClearedEventHandler aContentsClearedDelegate);
        void add_ItemAdded(IActiveViewEvents_ItemAddedEventHandler aItemAddedDelegate);
        void remove_ItemAdded(IActiveViewEvents_ItemAddedEventHandler aItemAddedDelegate);
        void add_ItemDeleted(IActiveViewEvents_ItemDeletedEventHandler aItemDeletedDelegate);
        void remove_ItemDeleted(IActiveViewEvents_ItemDeletedEventHandler aItemDeletedDelegate);
        void add_ItemReordered(IActiveViewEvents_ItemReorderedEventHandler aItemReorderedDelegate);
        void remove_ItemReordered(IActiveViewEvents_ItemReorderedEventHandler aItemReorderedDelegate);
        void add_SelectionChanged(IActiveViewEvents_SelectionChangedEventHandler aSelectionChangedDelegate);
        void remove_SelectionChanged(IActiveViewEvents_SelectionChangedEventHandler aSelectionChangedDelegate);
        void add_ViewRefreshed(IActiveViewEvents_ViewRefreshedEventHandler aViewRefreshedDelegate);
        void remove_ViewRefreshed(IActiveViewEvents_ViewRefreshedEventHandler aViewRefreshedDelegate);
        void add_AfterDraw(IActiveViewEvents_AfterDrawEventHandler aAfterDrawDelegate);
        void remove_AfterDraw(IActiveViewEvents_AfterDrawEventHandler aAfterDrawDelegate);
        void add_AfterItemDraw(IActiveViewEvents_AfterItemDrawEventHandler aAfterItemDrawDelegate);
        void remove_AfterItemDraw(IActiveViewEvents_AfterItemDrawEventHandler aAfterItemDrawDelegate);
        void add_FocusMapChanged(IActiveViewEvents_FocusMapChangedEventHandler aFocusMapChangedDelegate);
        void remove_FocusMapChanged(IActiveViewEvents_FocusMapChangedEventHandler aFocusMapChangedDelegate);
        void add_SpatialReferenceChanged(IActiveViewEvents_SpatialReferenceChangedEventHandler aSpatialReferenceChangedDelegate);
        void remove_SpatialReferenceChanged(IActiveViewEvents_SpatialReferenceChangedEventHandler aSpatialReferenceChangedDelegate);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IAnnotationErrorEvents), typeof(IAnnotationErrorEvents_EventProvider))]
    [ComVisible(false)]
    public interface IAnnotationErrorEvents_Event
    {
        void add_ErrorAddingElements(IAnnotationErrorEvents_ErrorAddingElementsEventHandler value);
        void remove_ErrorAddingElements(IAnnotationErrorEvents_ErrorAddingElementsEventHandler value);
        void add_TooManyOverflow(IAnnotationErrorEvents_TooManyOverflowEventHandler value);
        void remove_TooManyOverflow(IAnnotationErrorEvents_TooManyOverflowEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IBasicOverposterEvents), typeof(IBasicOverposterEvents_EventProvider))]
    [ComVisible(false)]
    public interface IBasicOverposterEvents_Event
    {
        void add_Label(IBasicOverposterEvents_LabelEventHandler value);
        void remove_Label(IBasicOverposterEvents_LabelEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.SystemUI.IComPropertySheetEvents), typeof(IComPropertySheetEvents_EventProvider))]
    [ComVisible(false)]
    public interface IComPropertySheetEvents_Event
    {
        void add_OnApply(IComPropertySheetEvents_OnApplyEventHandler aOnApplyDelegate);
        void remove_OnApply(IComPropertySheetEvents_OnApplyEventHandler aOnApplyDelegate);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.ICustomizeDialogEvents), typeof(ICustomizeDialogEvents_EventProvider))]
    [ComVisible(false)]
    public interface ICustomizeDialogEvents_Event
    {
        void add_OnStartDialog(ICustomizeDialogEvents_OnStartDialogEventHandler handler);
        void remove_OnStartDialog(ICustomizeDialogEvents_OnStartDialogEventHandler handler);
        void add_OnCloseDialog(ICustomizeDialogEvents_OnCloseDialogEventHandler handler);
        void remove_OnCloseDialog(ICustomizeDialogEvents_OnCloseDialogEventHandler handler);
    }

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

    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IERasterStatus), typeof(IERasterStatus_EventProvider))]
    [ComVisible(false)]
    public interface IERasterStatus_Event
    {
        void add_UpdateTaskName(IERasterStatus_UpdateTaskNameEventHandler handler);
        void remove_UpdateTaskName(IERasterStatus_UpdateTaskNameEventHandler handler);
        void add_QueryCancel(IERasterStatus_QueryCancelEventHandler handler);
        void remove_QueryCancel(IERasterStatus_QueryCancelEventHandler handler);
        void add_UpdateTaskStatus(IERasterStatus_UpdateTaskStatusEventHandler handler);
        void remove_UpdateTaskStatus(IERasterStatus_UpdateTaskStatusEventHandler handler);
        void add_ResetCancel(IERasterStatus_ResetCancelEventHandler handler);
        void remove_ResetCancel(IERasterStatus_ResetCancelEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IFeatureLayerSelectionEvents), typeof(IFeatureLayerSelectionEvents_EventProvider))]
    [ComVisible(false)]
    public interface IFeatureLayerSelectionEvents_Event
    {
        void add_FeatureLayerSelectionChanged(IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler handler);
        void remove_FeatureLayerSelectionChanged(IFeatureLayerSelectionEvents_FeatureLayerSelectionChangedEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IFeatureProgress), typeof(IFeatureProgress_EventProvider))]
    [ComVisible(false)]
    public interface IFeatureProgress_Event
    {
        void add_Step(IFeatureProgress_StepEventHandler handler);
        void remove_Step(IFeatureProgress_StepEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IGeoReferenceEvents), typeof(IGeoReferenceEvents_EventProvider))]
    [ComVisible(false)]
    public interface IGeoReferenceEvents_Event
    {
        void add_GeoReferenceModified(IGeoReferenceEvents_GeoReferenceModifiedEventHandler value);
        void remove_GeoReferenceModified(IGeoReferenceEvents_GeoReferenceModifiedEventHandler value);
        void add_GeoReferenceReset(IGeoReferenceEvents_GeoReferenceResetEventHandler value);
        void remove_GeoReferenceReset(IGeoReferenceEvents_GeoReferenceResetEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.GlobeCore.IGlobeDisplayEvents), typeof(IGlobeDisplayEvents_EventProvider))]
    [ComVisible(false)]
    public interface IGlobeDisplayEvents_Event
    {
        void add_ActiveViewerChanged(IGlobeDisplayEvents_ActiveViewerChangedEventHandler handler_Renamed);
        void remove_ActiveViewerChanged(IGlobeDisplayEvents_ActiveViewerChangedEventHandler handler_Renamed);
        void add_ViewerAdded(IGlobeDisplayEvents_ViewerAddedEventHandler handler_Renamed);
        void remove_ViewerAdded(IGlobeDisplayEvents_ViewerAddedEventHandler handler_Renamed);
        void add_ViewerRemoved(IGlobeDisplayEvents_ViewerRemovedEventHandler handler_Renamed);
        void remove_ViewerRemoved(IGlobeDisplayEvents_ViewerRemovedEventHandler handler_Renamed);
        void add_InteractionStopped(IGlobeDisplayEvents_InteractionStoppedEventHandler handler_Renamed);
        void remove_InteractionStopped(IGlobeDisplayEvents_InteractionStoppedEventHandler handler_Renamed);
        void add_BatchTileGenerationStarted(IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler handler_Renamed);
        void remove_BatchTileGenerationStarted(IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler handler_Renamed);
        void add_BatchTileGenerationStopped(IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler handler_Renamed);
        void remove_BatchTileGenerationStopped(IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler handler_Renamed);
        void add_BeforeDraw(IGlobeDisplayEvents_BeforeDrawEventHandler handler_Renamed);
        void remove_BeforeDraw(IGlobeDisplayEvents_BeforeDrawEventHandler handler_Renamed);
        void add_AfterDraw(IGlobeDisplayEvents_AfterDrawEventHandler handler_Renamed);
        void remove_AfterDraw(IGlobeDisplayEvents_AfterDrawEventHandler handler_Renamed);
        void add_VectorOverflow(IGlobeDisplayEvents_VectorOverflowEventHandler handler_Renamed);
        void remove_VectorOverflow(IGlobeDisplayEvents_VectorOverflowEventHandler handler_Renamed);
        void add_TileOverflow(IGlobeDisplayEvents_TileOverflowEventHandler handler_Renamed);
        void remove_TileOverflow(IGlobeDisplayEvents_TileOverflowEventHandler handler_Renamed);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IGraphicsContainerEvents), typeof(IGraphicsContainerEvents_EventProvider))]
    [ComVisible(false)]
    public interface IGraphicsContainerEvents_Event
    {
        void add_ElementAdded(IGraphicsContainerEvents_ElementAddedEventHandler handler);
        void remove_ElementAdded(IGraphicsContainerEvents_ElementAddedEventHandler handler);
        void add_ElementsAdded(IGraphicsContainerEvents_ElementsAddedEventHandler handler);
        void remove_ElementsAdded(IGraphicsContainerEvents_ElementsAddedEventHandler handler);
        void add_ElementDeleted(IGraphicsContainerEvents_ElementDeletedEventHandler handler);
        void remove_ElementDeleted(IGraphicsContainerEvents_ElementDeletedEventHandler handler);
        void add_AllElementsDeleted(IGraphicsContainerEvents_AllElementsDeletedEventHandler handler);
        void remove_AllElementsDeleted(IGraphicsContainerEvents_AllElementsDeletedEventHandler handler);
        void add_ElementUpdated(IGraphicsContainerEvents_ElementUpdatedEventHandler handler);
        void remove_ElementUpdated(IGraphicsContainerEvents_ElementUpdatedEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.ILayerEvents), typeof(ILayerEvents_EventProvider))]
    [ComVisible(false)]
    public interface ILayerEvents_Event
    {
        void add_VisibilityChanged(ILayerEvents_VisibilityChangedEventHandler value);
        void remove_VisibilityChanged(ILayerEvents_VisibilityChangedEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.IMapControlEvents2), typeof(IMapControlEvents2_EventProvider))]
    [ComVisible(false)]
    public interface IMapControlEvents2_Event
    {
        void add_OnMouseDown(IMapControlEvents2_OnMouseDownEventHandler handler);
        void remove_OnMouseDown(IMapControlEvents2_OnMouseDownEventHandler handler);
        void add_OnMouseUp(IMapControlEvents2_OnMouseUpEventHandler handler);
        void remove_OnMouseUp(IMapControlEvents2_OnMouseUpEventHandler handler);
        void add_OnMouseMove(IMapControlEvents2_OnMouseMoveEventHandler handler);
        void remove_OnMouseMove(IMapControlEvents2_OnMouseMoveEventHandler handler);
        void add_OnDoubleClick(IMapControlEvents2_OnDoubleClickEventHandler handler);
        void remove_OnDoubleClick(IMapControlEvents2_OnDoubleClickEventHandler handler);
        void add_OnSelectionChanged(IMapControlEvents2_OnSelectionChangedEventHandler handler);
        void remove_OnSelectionChanged(IMapControlEvents2_OnSelectionChangedEventHandler handler);
        void add_OnViewRefreshed(IMapControlEvents2_OnViewRefreshedEventHandler handler);
        void remove_OnViewRefreshed(IMapControlEvents2_OnViewRefreshedEventHandler handler);
        void add_OnBeforeScreenDraw(IMapControlEvents2_OnBeforeScreenDrawEventHandler handler);
        void remove_OnBeforeScreenDraw(IMapControlEvents2_OnBeforeScreenDrawEventHandler handler);
        void add_OnAfterScreenDraw(IMapControlEvents2_OnAfterScreenDrawEventHandler handler);
        void remove_OnAfterScreenDraw(IMapControlEvents2_OnAfterScreenDrawEventHandler handler);
        void add_OnAfterDraw(IMapControlEvents2_OnAfterDrawEventHandler handler);
        void remove_OnAfterDraw(IMapControlEvents2_OnAfterDrawEventHandler handler);
        void add_OnExtentUpdated(IMapControlEvents2_OnExtentUpdatedEventHandler handler);
        void remove_OnExtentUpdated(IMapControlEvents2_OnExtentUpdatedEventHandler handler);
        void add_OnFullExtentUpdated(IMapControlEvents2_OnFullExtentUpdatedEventHandler handler);
        void remove_OnFullExtentUpdated(IMapControlEvents2_OnFullExtentUpdatedEventHandler handler);
        void add_OnOleDrop(IMapControlEvents2_OnOleDropEventHandler handler);
        void remove_OnOleDrop(IMapControlEvents2_OnOleDropEventHandler handler);
        void add_OnKeyDown(IMapControlEvents2_OnKeyDownEventHandler handler);
        void remove_OnKeyDown(IMapControlEvents2_OnKeyDownEventHandler handler);
        void add_OnKeyUp(IMapControlEvents2_OnKeyUpEventHandler handler);
        void remove_OnKeyUp(IMapControlEvents2_OnKeyUpEventHandler handler);
        void add_OnMapReplaced(IMapControlEvents2_OnMapReplacedEventHandler handler);
        void remove_OnMapReplaced(IMapControlEvents2_OnMapReplacedEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapEvents2), typeof(IMapEvents2_EventProvider))]
    [ComVisible(false)]
    public interface IMapEvents2_Event
    {
        void add_TableChanged(IMapEvents2_TableChangedEventHandler opDelegate);
        void remove_TableChanged(IMapEvents2_TableChangedEventHandler opDelegate);
        void add_ActiveGraphicsLayerChanged(IMapEvents2_ActiveGraphicsLayerChangedEventHandler opDelegate);
        void remove_ActiveGraphicsLayerChanged(IMapEvents2_ActiveGraphicsLayerChangedEventHandler opDelegate);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapEvents3), typeof(IMapEvents3_EventProvider))]
    [ComVisible(false)]
    public interface IMapEvents3_Event
    {
        void add_BeginBuildCache(IMapEvents3_BeginBuildCacheEventHandler opDelegate);
        void remove_BeginBuildCache(IMapEvents3_BeginBuildCacheEventHandler opDelegate);
        void add_EndBuildCache(IMapEvents3_EndBuildCacheEventHandler opDelegate);
        void remove_EndBuildCache(IMapEvents3_EndBuildCacheEventHandler opDelegate);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapEvents), typeof(IMapEvents_EventProvider))]
    [ComVisible(false)]
    public interface IMapEvents_Event
    {
        void add_VersionChanged(IMapEvents_VersionChangedEventHandler EventSink);
        void remove_VersionChanged(IMapEvents_VersionChangedEventHandler EventSink);
        void add_FeatureClassChanged(IMapEvents_FeatureClassChangedEventHandler EventSink);
        void remove_FeatureClassChanged(IMapEvents_FeatureClassChangedEventHandler EventSink);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapFrameEvents), typeof(IMapFrameEvents_EventProvider))]
    [ComVisible(false)]
    public interface IMapFrameEvents_Event
    {
        void add_MapFrameResized(IMapFrameEvents_MapFrameResizedEventHandler aMapFrameResizedDelegate);
        void remove_MapFrameResized(IMapFrameEvents_MapFrameResizedEventHandler aMapFrameResizedDelegate);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IMapSurroundEvents), typeof(IMapSurroundEvents_EventProvider))]
    [ComVisible(false)]
    public interface IMapSurroundEvents_Event
    {
        void add_ContentsChanged(IMapSurroundEvents_ContentsChangedEventHandler opDelegate);
        void remove_ContentsChanged(IMapSurroundEvents_ContentsChangedEventHandler opDelegate);
        void add_BeforeDraw(IMapSurroundEvents_BeforeDrawEventHandler opDelegate);
        void remove_BeforeDraw(IMapSurroundEvents_BeforeDrawEventHandler opDelegate);
        void add_AfterDraw(IMapSurroundEvents_AfterDrawEventHandler opDelegate);
        void remove_AfterDraw(IMapSurroundEvents_AfterDrawEventHandler opDelegate);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.NetworkAnalyst.INAContextEvents), typeof(INAContextEvents_EventProvider))]
    [ComVisible(false)]
    public interface INAContextEvents_Event
    {
        void add_OnNAContextUpdated(INAContextEvents_OnNAContextUpdatedEventHandler value);
        void remove_OnNAContextUpdated(INAContextEvents_OnNAContextUpdatedEventHandler value);
        void add_OnNAResultUpdated(INAContextEvents_OnNAResultUpdatedEventHandler value);
        void remove_OnNAResultUpdated(INAContextEvents_OnNAResultUpdatedEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.NetworkAnalysis.INetworkLoaderProgress), typeof(INetworkLoaderProgress_EventProvider))]
    [ComVisible(false)]
    public interface INetworkLoaderProgress_Event
    {
        void add_PutMessage(INetworkLoaderProgress_PutMessageEventHandler value);
        void remove_PutMessage(INetworkLoaderProgress_PutMessageEventHandler value);
        void add_Step(INetworkLoaderProgress_StepEventHandler value);
        void remove_Step(INetworkLoaderProgress_StepEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IObjectClassEvents), typeof(IObjectClassEvents_EventProvider))]
    [ComVisible(false)]
    public interface IObjectClassEvents_Event
    {
        void add_OnCreate(IObjectClassEvents_OnCreateEventHandler handler);
        void remove_OnCreate(IObjectClassEvents_OnCreateEventHandler handler);
        void add_OnDelete(IObjectClassEvents_OnDeleteEventHandler handler);
        void remove_OnDelete(IObjectClassEvents_OnDeleteEventHandler handler);
        void add_OnChange(IObjectClassEvents_OnChangeEventHandler handler);
        void remove_OnChange(IObjectClassEvents_OnChangeEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IObjectClassSchemaEvents), typeof(IObjectClassSchemaEvents_EventProvider))]
    [ComVisible(false)]
    public interface IObjectClassSchemaEvents_Event
    {
        void add_OnAddField(IObjectClassSchemaEvents_OnAddFieldEventHandler handler);
        void remove_OnAddField(IObjectClassSchemaEvents_OnAddFieldEventHandler handler);
        void add_OnDeleteField(IObjectClassSchemaEvents_OnDeleteFieldEventHandler handler);
        void remove_OnDeleteField(IObjectClassSchemaEvents_OnDeleteFieldEventHandler handler);
        void add_OnBehaviorChanged(IObjectClassSchemaEvents_OnBehaviorChangedEventHandler handler);
        void remove_OnBehaviorChanged(IObjectClassSchemaEvents_OnBehaviorChangedEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.GeoDatabaseDistributed.IOperationProgress), typeof(IOperationProgress_EventProvider))]
    [ComVisible(false)]
    public interface IOperationProgress_Event
    {
        void add_Startup(IOperationProgress_StartupEventHandler value);
        void remove_Startup(IOperationProgress_StartupEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IPageEvents), typeof(IPageEvents_EventProvider))]
    [ComVisible(false)]
    public interface IPageEvents_Event
    {
        void add_PageUnitsChanged(IPageEvents_PageUnitsChangedEventHandler EventSink);
        void remove_PageUnitsChanged(IPageEvents_PageUnitsChangedEventHandler EventSink);
        void add_PageSizeChanged(IPageEvents_PageSizeChangedEventHandler EventSink);
        void remove_PageSizeChanged(IPageEvents_PageSizeChangedEventHandler EventSink);
        void add_PageMarginsChanged(IPageEvents_PageMarginsChangedEventHandler EventSink);
        void remove_PageMarginsChanged(IPageEvents_PageMarginsChangedEventHandler EventSink);
        void add_PageColorChanged(IPageEvents_PageColorChangedEventHandler EventSink);
        void remove_PageColorChanged(IPageEvents_PageColorChangedEventHandler EventSink);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.IPageLayoutControlEvents), typeof(IPageLayoutControlEvents_EventProvider))]
    [ComVisible(false)]
    public interface IPageLayoutControlEvents_Event
    {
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

    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IRasterDataManagementEvents), typeof(IRasterDataManagementEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRasterDataManagementEvents_Event
    {
        void add_OnEvent(IRasterDataManagementEvents_OnEventEventHandler handler);
        void remove_OnEvent(IRasterDataManagementEvents_OnEventEventHandler handler);
    }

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

    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IRasterStatusEvent2), typeof(IRasterStatusEvent2_EventProvider))]
    [ComVisible(false)]
    public interface IRasterStatusEvent2_Event
    {
        void add_Title(IRasterStatusEvent2_TitleEventHandler eventHandler);
        void remove_Title(IRasterStatusEvent2_TitleEventHandler eventHandler);
        void add_Message(IRasterStatusEvent2_MessageEventHandler eventHandler);
        void remove_Message(IRasterStatusEvent2_MessageEventHandler eventHandler);
        void add_Continue(IRasterStatusEvent2_ContinueEventHandler eventHandler);
        void remove_Continue(IRasterStatusEvent2_ContinueEventHandler eventHandler);
    }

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

    [ComEventInterface(typeof(ESRI.ArcGIS.DataSourcesRaster.IRasterStatus), typeof(IRasterStatus_EventProvider))]
    [ComVisible(false)]
    public interface IRasterStatus_Event
    {
        void add_FireStart(IRasterStatus_FireStartEventHandler handler);
        void remove_FireStart(IRasterStatus_FireStartEventHandler handler);
        void add_FireStep(IRasterStatus_FireStepEventHandler handler);
        void remove_FireStep(IRasterStatus_FireStepEventHandler handler);
        void add_FireStop(IRasterStatus_FireStopEventHandler handler);
        void remove_FireStop(IRasterStatus_FireStopEventHandler handler);
    }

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

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.IRealTimeFeedManagerEvents), typeof(IRealTimeFeedManagerEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRealTimeFeedManagerEvents_Event
    {
        void add_RealTimeFeedChanged(IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler handler);
        void remove_RealTimeFeedChanged(IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler handler);
        void add_PositionUpdated(IRealTimeFeedManagerEvents_PositionUpdatedEventHandler handler);
        void remove_PositionUpdated(IRealTimeFeedManagerEvents_PositionUpdatedEventHandler handler);
        void add_MagneticVarianceUpdated(IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler handler);
        void remove_MagneticVarianceUpdated(IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler handler);
        void add_GroundCourseUpdated(IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler handler);
        void remove_GroundCourseUpdated(IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler handler);
        void add_DopInfoUpdated(IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler handler);
        void remove_DopInfoUpdated(IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler handler);
        void add_SatelliteInfoUpdated(IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler handler);
        void remove_SatelliteInfoUpdated(IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler handler);
        void add_DateTimeUpdated(IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler handler);
        void remove_DateTimeUpdated(IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler handler);
        void add_DgpsInfoUpdated(IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler handler);
        void remove_DgpsInfoUpdated(IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler handler);
        void add_ConnectionStatusUpdated(IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler handler);
        void remove_ConnectionStatusUpdated(IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IRelationshipClassEvents), typeof(IRelationshipClassEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRelationshipClassEvents_Event
    {
        void add_OnCreate(IRelationshipClassEvents_OnCreateEventHandler handler);
        void remove_OnCreate(IRelationshipClassEvents_OnCreateEventHandler handler);
        void add_OnDelete(IRelationshipClassEvents_OnDeleteEventHandler handler);
        void remove_OnDelete(IRelationshipClassEvents_OnDeleteEventHandler handler);
        void add_OnChange(IRelationshipClassEvents_OnChangeEventHandler handler);
        void remove_OnChange(IRelationshipClassEvents_OnChangeEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IRepairConnectivityProgressEvents), typeof(IRepairConnectivityProgressEvents_EventProvider))]
    [ComVisible(false)]
    public interface IRepairConnectivityProgressEvents_Event
    {
        void add_PutMessage(IRepairConnectivityProgressEvents_PutMessageEventHandler handler);
        void remove_PutMessage(IRepairConnectivityProgressEvents_PutMessageEventHandler handler);
        void add_MaxFeatures(IRepairConnectivityProgressEvents_MaxFeaturesEventHandler handler);
        void remove_MaxFeatures(IRepairConnectivityProgressEvents_MaxFeaturesEventHandler handler);
        void add_StepValue(IRepairConnectivityProgressEvents_StepValueEventHandler handler);
        void remove_StepValue(IRepairConnectivityProgressEvents_StepValueEventHandler handler);
        void add_Step(IRepairConnectivityProgressEvents_StepEventHandler handler);
        void remove_Step(IRepairConnectivityProgressEvents_StepEventHandler handler);
        void add_IsCancelled(IRepairConnectivityProgressEvents_IsCancelledEventHandler handler);
        void remove_IsCancelled(IRepairConnectivityProgressEvents_IsCancelledEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.GeoDatabaseDistributed.IReplicaProgress), typeof(IReplicaProgress_EventProvider))]
    [ComVisible(false)]
    public interface IReplicaProgress_Event
    {
        void add_Startup(IReplicaProgress_StartupEventHandler value);
        void remove_Startup(IReplicaProgress_StartupEventHandler value);
    }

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

    [ComEventInterface(typeof(ESRI.ArcGIS.Analyst3D.ISceneGraphEventsDisp), typeof(ISceneGraphEventsDisp_EventProvider))]
    [ComVisible(false)]
    public interface ISceneGraphEventsDisp_Event
    {
        void add_ActiveViewerChanged(ISceneGraphEventsDisp_ActiveViewerChangedEventHandler eventHandler);
        void remove_ActiveViewerChanged(ISceneGraphEventsDisp_ActiveViewerChangedEventHandler eventHandler);
        void add_ViewerAdded(ISceneGraphEventsDisp_ViewerAddedEventHandler eventHandler);
        void remove_ViewerAdded(ISceneGraphEventsDisp_ViewerAddedEventHandler eventHandler);
        void add_ViewerRemoved(ISceneGraphEventsDisp_ViewerRemovedEventHandler eventHandler);
        void remove_ViewerRemoved(ISceneGraphEventsDisp_ViewerRemovedEventHandler eventHandler);
        void add_InteractionStopped(ISceneGraphEventsDisp_InteractionStoppedEventHandler eventHandler);
        void remove_InteractionStopped(ISceneGraphEventsDisp_InteractionStoppedEventHandler eventHandler);
        void add_RecordingStarted(ISceneGraphEventsDisp_RecordingStartedEventHandler eventHandler);
        void remove_RecordingStarted(ISceneGraphEventsDisp_RecordingStartedEventHandler eventHandler);
        void add_RecordingStopped(ISceneGraphEventsDisp_RecordingStoppedEventHandler eventHandler);
        void remove_RecordingStopped(ISceneGraphEventsDisp_RecordingStoppedEventHandler eventHandler);
        void add_BeforeDraw(ISceneGraphEventsDisp_BeforeDrawEventHandler eventHandler);
        void remove_BeforeDraw(ISceneGraphEventsDisp_BeforeDrawEventHandler eventHandler);
        void add_AfterDraw(ISceneGraphEventsDisp_AfterDrawEventHandler eventHandler);
        void remove_AfterDraw(ISceneGraphEventsDisp_AfterDrawEventHandler eventHandler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Analyst3D.ISceneGraphEvents), typeof(ISceneGraphEvents_EventProvider))]
    [ComVisible(false)]
    public interface ISceneGraphEvents_Event
    {
        void add_ActiveViewerChanged(ISceneGraphEvents_ActiveViewerChangedEventHandler handler);
        void remove_ActiveViewerChanged(ISceneGraphEvents_ActiveViewerChangedEventHandler handler);
        void add_ViewerAdded(ISceneGraphEvents_ViewerAddedEventHandler handler);
        void remove_ViewerAdded(ISceneGraphEvents_ViewerAddedEventHandler handler);
        void add_ViewerRemoved(ISceneGraphEvents_ViewerRemovedEventHandler handler);
        void remove_ViewerRemoved(ISceneGraphEvents_ViewerRemovedEventHandler handler);
        void add_InteractionStopped(ISceneGraphEvents_InteractionStoppedEventHandler handler);
        void remove_InteractionStopped(ISceneGraphEvents_InteractionStoppedEventHandler handler);
        void add_RecordingStarted(ISceneGraphEvents_RecordingStartedEventHandler handler);
        void remove_RecordingStarted(ISceneGraphEvents_RecordingStartedEventHandler handler);
        void add_RecordingStopped(ISceneGraphEvents_RecordingStoppedEventHandler handler);
        void remove_RecordingStopped(ISceneGraphEvents_RecordingStoppedEventHandler handler);
        void add_BeforeDraw(ISceneGraphEvents_BeforeDrawEventHandler handler);
        void remove_BeforeDraw(ISceneGraphEvents_BeforeDrawEventHandler handler);
        void add_AfterDraw(ISceneGraphEvents_AfterDrawEventHandler handler);
        void remove_AfterDraw(ISceneGraphEvents_AfterDrawEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Analyst3D.ISceneRendererEvents), typeof(ISceneRendererEvents_EventProvider))]
    [ComVisible(false)]
    public interface ISceneRendererEvents_Event
    {
        void add_SelectionChanged(ISceneRendererEvents_SelectionChangedEventHandler value);
        void remove_SelectionChanged(ISceneRendererEvents_SelectionChangedEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Carto.ISelectionEvents), typeof(ISelectionEvents_EventProvider))]
    [ComVisible(false)]
    public interface ISelectionEvents_Event
    {
        void add_SelectionChanged(ISelectionEvents_SelectionChangedEventHandler EventSink);
        void remove_SelectionChanged(ISelectionEvents_SelectionChangedEventHandler EventSink);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Controls.ITOCBuddyEvents), typeof(ITOCBuddyEvents_EventProvider))]
    [ComVisible(false)]
    public interface ITOCBuddyEvents_Event
    {
        void add_ActiveViewReplaced(ITOCBuddyEvents_ActiveViewReplacedEventHandler value);
        void remove_ActiveViewReplaced(ITOCBuddyEvents_ActiveViewReplacedEventHandler value);
        void add_ActiveViewChanged(ITOCBuddyEvents_ActiveViewChangedEventHandler value);
        void remove_ActiveViewChanged(ITOCBuddyEvents_ActiveViewChangedEventHandler value);
    }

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
        void add_OnBeginLabelEdit(ITOCControlEvents_OnBeginLabelEditEventHandler value);
        void remove_OnBeginLabelEdit(ITOCControlEvents_OnBeginLabelEditEventHandler value);
        void add_OnEndLabelEdit(ITOCControlEvents_OnEndLabelEditEventHandler value);
        void remove_OnEndLabelEdit(ITOCControlEvents_OnEndLabelEditEventHandler value);
    }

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
        void add_OnItemClick(IToolbarControlEvents_OnItemClickEventHandler value);
        void remove_OnItemClick(IToolbarControlEvents_OnItemClickEventHandler value);
        void add_OnBuddyChanged(IToolbarControlEvents_OnBuddyChangedEventHandler value);
        void remove_OnBuddyChanged(IToolbarControlEvents_OnBuddyChangedEventHandler value);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.ITopologyClassEvents), typeof(ITopologyClassEvents_EventProvider))]
    [ComVisible(false)]
    public interface ITopologyClassEvents_Event
    {
        void add_OnValidate(ITopologyClassEvents_OnValidateEventHandler handler);
        void remove_OnValidate(ITopologyClassEvents_OnValidateEventHandler handler);
    }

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

    [ComEventInterface(typeof(ESRI.ArcGIS.GISClient.IWMSClientEvents), typeof(IWMSClientEvents_EventProvider))]
    [ComVisible(false)]
    public interface IWMSClientEvents_Event
    {
        void add_WMSRequest(IWMSClientEvents_WMSRequestEventHandler handler);
        void remove_WMSRequest(IWMSClientEvents_WMSRequestEventHandler handler);
        void add_WMSException(IWMSClientEvents_WMSExceptionEventHandler handler);
        void remove_WMSException(IWMSClientEvents_WMSExceptionEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IWorkspaceEditEvents), typeof(IWorkspaceEditEvents_EventProvider))]
    [ComVisible(false)]
    public interface IWorkspaceEditEvents_Event
    {
        void add_OnStartEditing(IWorkspaceEditEvents_OnStartEditingEventHandler handler);
        void remove_OnStartEditing(IWorkspaceEditEvents_OnStartEditingEventHandler handler);
        void add_OnStopEditing(IWorkspaceEditEvents_OnStopEditingEventHandler handler);
        void remove_OnStopEditing(IWorkspaceEditEvents_OnStopEditingEventHandler handler);
        void add_OnStartEditOperation(IWorkspaceEditEvents_OnStartEditOperationEventHandler handler);
        void remove_OnStartEditOperation(IWorkspaceEditEvents_OnStartEditOperationEventHandler handler);
        void add_OnAbortEditOperation(IWorkspaceEditEvents_OnAbortEditOperationEventHandler handler);
        void remove_OnAbortEditOperation(IWorkspaceEditEvents_OnAbortEditOperationEventHandler handler);
        void add_OnStopEditOperation(IWorkspaceEditEvents_OnStopEditOperationEventHandler handler);
        void remove_OnStopEditOperation(IWorkspaceEditEvents_OnStopEditOperationEventHandler handler);
        void add_OnUndoEditOperation(IWorkspaceEditEvents_OnUndoEditOperationEventHandler handler);
        void remove_OnUndoEditOperation(IWorkspaceEditEvents_OnUndoEditOperationEventHandler handler);
        void add_OnRedoEditOperation(IWorkspaceEditEvents_OnRedoEditOperationEventHandler handler);
        void remove_OnRedoEditOperation(IWorkspaceEditEvents_OnRedoEditOperationEventHandler handler);
    }

    [ComEventInterface(typeof(ESRI.ArcGIS.Geodatabase.IWorkspaceEvents), typeof(IWorkspaceEvents_EventProvider))]
    [ComVisible(false)]
    public interface IWorkspaceEvents_Event
    {
        void add_OnCreateDataset(IWorkspaceEvents_OnCreateDatasetEventHandler EventSink);
        void remove_OnCreateDataset(IWorkspaceEvents_OnCreateDatasetEventHandler EventSink);
        void add_OnRenameDataset(IWorkspaceEvents_OnRenameDatasetEventHandler EventSink);
        void remove_OnRenameDataset(IWorkspaceEvents_OnRenameDatasetEventHandler EventSink);
        void add_OnDeleteDataset(IWorkspaceEvents_OnDeleteDatasetEventHandler EventSink);
        void remove_OnDeleteDataset(IWorkspaceEvents_OnDeleteDatasetEventHandler EventSink);
    }

    [ComVisible(false)]
    public interface ArcMapEvents_Event { }

    [ComVisible(false)]
    public interface IGlobeControlEvents_Event { }

    [ComVisible(false)]
    public interface IVersionEvents_Event { }

    [ComVisible(false)]
    public interface MxApplicationEvents_Event { }

    [ComVisible(false)]
    public interface SxApplicationEvents_Event { }
}
