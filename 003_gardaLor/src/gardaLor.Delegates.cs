// The event handler delegates of the event interfaces that no other file declares: each takes what the
// sink helper method that calls it passes on (ISceneControlEvents, which has no sink helper file, as
// the globe control events it mirrors).
namespace gardaLor
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComVisible(false) keeps the delegate out of any type library exported from this assembly, so
    /// COM clients never see it, while managed code declares, combines and invokes it as usual;
    /// every delegate below carries the same attribute. Name is handed over exactly as the caller
    /// passes it and may be null, so a handler that reads its members should test it first.
    /// </summary>
    [ComVisible(false)]
    public delegate void IERasterStatus_UpdateTaskNameEventHandler(string Name);

    /// <summary>
    /// percentComplete is a double and nothing in this declaration limits its range. A handler that
    /// drives a bounded progress control should clamp it first, since a value such as 101.5 or -1
    /// would otherwise reach the control unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void IERasterStatus_UpdateTaskStatusEventHandler(string status, double percentComplete);

    /// <summary>
    /// Key handlers in every control group here share this shape of two ints, and mouse handlers
    /// the four-int shape below. A method group with a matching signature converts to any of these
    /// delegate types. The types stay distinct, though: an
    /// IGlobeControlEvents_OnKeyDownEventHandler instance cannot be passed where an
    /// ISceneControlEvents_OnKeyDownEventHandler is expected without wrapping it, as in new
    /// ISceneControlEvents_OnKeyDownEventHandler(h.Invoke).
    /// </summary>
    [ComVisible(false)]
    public delegate void IGlobeControlEvents_OnKeyDownEventHandler(int keyCode, int shift);

    [ComVisible(false)]
    public delegate void IGlobeControlEvents_OnKeyUpEventHandler(int keyCode, int shift);

    /// <summary>
    /// button, shift, x and y are all int. A handler that lists them in another order still
    /// compiles and silently reads the wrong values, so keep the order declared here.
    /// </summary>
    [ComVisible(false)]
    public delegate void IGlobeControlEvents_OnMouseDownEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void IGlobeControlEvents_OnMouseMoveEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void IGlobeControlEvents_OnMouseUpEventHandler(int button, int shift, int x, int y);

    /// <summary>
    /// Parameters typed with an ArcGIS interface such as ISceneViewer reach the handler already as
    /// that interface and need no cast. The object-typed parameters of the map control delegates
    /// further down do need one.
    /// </summary>
    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_ActiveViewerChangedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer a);

    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_AfterDrawEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer a);

    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_BatchTileGenerationStartedEventHandler(string a);

    /// <summary>
    /// A parameterless delegate only signals that the event happened. Any state the handler needs
    /// has to be read from the source object it subscribed to, or captured when the handler was
    /// built.
    /// </summary>
    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_BatchTileGenerationStoppedEventHandler();

    /// <summary>
    /// Unlike most delegates here, BeforeDraw returns bool. When several handlers are combined into
    /// one multicast delegate and it is invoked, each runs in turn, but only the value returned by
    /// the last one in the invocation list reaches the caller. For example, handlers returning true
    /// and then false yield false, and the true is lost.
    /// </summary>
    [ComVisible(false)]
    public delegate bool IGlobeDisplayEvents_BeforeDrawEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer a);

    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_InteractionStoppedEventHandler();

    /// <summary>
    /// TileOverflow and VectorOverflow have the same shape, one ILayer parameter, so one method
    /// converts to both delegate types. Attaching it to each event still takes a separate
    /// subscription.
    /// </summary>
    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_TileOverflowEventHandler(ESRI.ArcGIS.Carto.ILayer a);

    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_VectorOverflowEventHandler(ESRI.ArcGIS.Carto.ILayer a);

    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_ViewerAddedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer a);

    [ComVisible(false)]
    public delegate void IGlobeDisplayEvents_ViewerRemovedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer a);

    /// <summary>
    /// The graphics container delegates pass single elements as IElement, and ElementsAdded passes
    /// an IElementCollection. A handler written for IElement cannot be bound to ElementsAdded, so
    /// code that follows additions has to provide both shapes.
    /// </summary>
    [ComVisible(false)]
    public delegate void IGraphicsContainerEvents_AllElementsDeletedEventHandler();

    [ComVisible(false)]
    public delegate void IGraphicsContainerEvents_ElementAddedEventHandler(ESRI.ArcGIS.Carto.IElement element);

    [ComVisible(false)]
    public delegate void IGraphicsContainerEvents_ElementDeletedEventHandler(ESRI.ArcGIS.Carto.IElement element);

    [ComVisible(false)]
    public delegate void IGraphicsContainerEvents_ElementUpdatedEventHandler(ESRI.ArcGIS.Carto.IElement element);

    [ComVisible(false)]
    public delegate void IGraphicsContainerEvents_ElementsAddedEventHandler(ESRI.ArcGIS.Carto.IElementCollection elements);

    [ComVisible(false)]
    public delegate void ILayerEvents_VisibilityChangedEventHandler(bool a);

    /// <summary>
    /// Parameters typed object, such as Display here, must be cast by the handler to the interface
    /// it needs. A direct cast throws InvalidCastException on a mismatch, while an as cast yields
    /// null, which must then be checked.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnAfterDrawEventHandler(object Display, int viewDrawPhase);

    /// <summary>
    /// hdc is an int, 32 bits wide on every platform. Code that needs an IntPtr from it builds one
    /// with new IntPtr(hdc).
    /// </summary>
    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnAfterScreenDrawEventHandler(int hdc);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnBeforeScreenDrawEventHandler(int hdc);

    /// <summary>
    /// The map control mouse delegates add two doubles, mapX and mapY, after the four ints. A
    /// handler written for the four-int globe, scene or TOC shape therefore does not convert to
    /// them, and x and y stay int beside the double pair.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnDoubleClickEventHandler(int Button, int Shift, int x, int y, double mapX, double mapY);

    /// <summary>
    /// displayTransformation and newEnvelope both arrive as object and need a cast in the handler.
    /// sizeChanged sits between them as a ready bool.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnExtentUpdatedEventHandler(object displayTransformation, bool sizeChanged, object newEnvelope);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnFullExtentUpdatedEventHandler(object displayTransformation, object newEnvelope);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnKeyDownEventHandler(int keyCode, int Shift);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnKeyUpEventHandler(int keyCode, int Shift);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnMapReplacedEventHandler(object newMap);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnMouseDownEventHandler(int Button, int Shift, int x, int y, double mapX, double mapY);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnMouseMoveEventHandler(int Button, int Shift, int x, int y, double mapX, double mapY);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnMouseUpEventHandler(int Button, int Shift, int x, int y, double mapX, double mapY);

    /// <summary>
    /// effect is passed by ref, so a handler can write a new value that the caller reads after the
    /// call. With several handlers combined, each sees the value the previous one left: if the
    /// caller passes 0, the first handler sets 1 and the second sets 2, the caller reads 2.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnOleDropEventHandler(ESRI.ArcGIS.Controls.esriControlsDropAction dropAction, object dataObjectHelper, ref int effect, int Button, int Shift, int x, int y);

    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnSelectionChangedEventHandler();

    /// <summary>
    /// All four arguments of OnViewRefreshed except viewDrawPhase are object, so a handler casts
    /// ActiveView, layerOrElement and envelope separately. Any of them may fail its cast.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMapControlEvents2_OnViewRefreshedEventHandler(object ActiveView, int viewDrawPhase, object layerOrElement, object envelope);

    /// <summary>
    /// Both parameters have the same type, and the declaration alone does not tell a and b apart.
    /// Handlers must keep this order, because swapping them compiles without complaint.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMapEvents2_ActiveGraphicsLayerChangedEventHandler(ESRI.ArcGIS.Carto.IGraphicsLayer a, ESRI.ArcGIS.Carto.IGraphicsLayer b);

    [ComVisible(false)]
    public delegate void IMapEvents2_TableChangedEventHandler(ESRI.ArcGIS.Geodatabase.ITable a, ESRI.ArcGIS.Geodatabase.ITable b);

    [ComVisible(false)]
    public delegate void IMapEvents3_BeginBuildCacheEventHandler(ESRI.ArcGIS.Carto.IMap map);

    [ComVisible(false)]
    public delegate void IMapEvents3_EndBuildCacheEventHandler(ESRI.ArcGIS.Carto.IMap map);

    /// <summary>
    /// NewClass comes before oldClass here. VersionChanged below keeps the same new-then-old order,
    /// and the page events further down also list New before Old.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMapEvents_FeatureClassChangedEventHandler(ESRI.ArcGIS.Geodatabase.IFeatureClass NewClass, ESRI.ArcGIS.Geodatabase.IFeatureClass oldClass);

    [ComVisible(false)]
    public delegate void IMapEvents_VersionChangedEventHandler(ESRI.ArcGIS.Geodatabase.IVersion NewVersion, ESRI.ArcGIS.Geodatabase.IVersion oldVersion);

    [ComVisible(false)]
    public delegate void IMapFrameEvents_MapFrameResizedEventHandler();

    [ComVisible(false)]
    public delegate void IMapSurroundEvents_AfterDrawEventHandler(ESRI.ArcGIS.Display.IDisplay display);

    [ComVisible(false)]
    public delegate void IMapSurroundEvents_BeforeDrawEventHandler(ESRI.ArcGIS.Display.IDisplay display);

    [ComVisible(false)]
    public delegate void IMapSurroundEvents_ContentsChangedEventHandler();

    /// <summary>
    /// Both network analysis context delegates take one INAContext, so a single method converts to
    /// either. It is attached once per event.
    /// </summary>
    [ComVisible(false)]
    public delegate void INAContextEvents_OnNAContextUpdatedEventHandler(ESRI.ArcGIS.NetworkAnalyst.INAContext Context);

    [ComVisible(false)]
    public delegate void INAContextEvents_OnNAResultUpdatedEventHandler(ESRI.ArcGIS.NetworkAnalyst.INAContext Context);

    /// <summary>
    /// An enum parameter coming from COM can hold any value of its underlying type, not only the
    /// named members. A handler that switches on progType should therefore keep a default branch.
    /// </summary>
    [ComVisible(false)]
    public delegate void INetworkLoaderProgress_PutMessageEventHandler(ESRI.ArcGIS.NetworkAnalysis.esriNetworkLoaderProgress progType, string Str);

    [ComVisible(false)]
    public delegate void INetworkLoaderProgress_StepEventHandler();

    /// <summary>
    /// The three object class delegates share the IObject shape, so one method converts to all
    /// three. The events are still attached one by one.
    /// </summary>
    [ComVisible(false)]
    public delegate void IObjectClassEvents_OnChangeEventHandler(ESRI.ArcGIS.Geodatabase.IObject a);

    [ComVisible(false)]
    public delegate void IObjectClassEvents_OnCreateEventHandler(ESRI.ArcGIS.Geodatabase.IObject a);

    [ComVisible(false)]
    public delegate void IObjectClassEvents_OnDeleteEventHandler(ESRI.ArcGIS.Geodatabase.IObject a);

    /// <summary>
    /// OnAddField and OnDeleteField both pass Field as a string, and OnBehaviorChanged passes
    /// nothing. A single handler cannot serve all three schema events.
    /// </summary>
    [ComVisible(false)]
    public delegate void IObjectClassSchemaEvents_OnAddFieldEventHandler(string Field);

    [ComVisible(false)]
    public delegate void IObjectClassSchemaEvents_OnBehaviorChangedEventHandler();

    [ComVisible(false)]
    public delegate void IObjectClassSchemaEvents_OnDeleteFieldEventHandler(string Field);

    /// <summary>
    /// eCurrentOperation, like Progress in IReplicaProgress_StartupEventHandler below, is an enum
    /// from the GeoDatabaseDistributed library. It may carry values outside its named members, as
    /// progType can.
    /// </summary>
    [ComVisible(false)]
    public delegate void IOperationProgress_StartupEventHandler(ESRI.ArcGIS.GeoDatabaseDistributed.esriOperationProgress eCurrentOperation);

    /// <summary>
    /// Both colours are passed by ref. A handler can therefore replace either reference, not only
    /// change the object it points at, and the caller sees the replacement after the call. With
    /// several handlers, the last replacement wins.
    /// </summary>
    [ComVisible(false)]
    public delegate void IPageEvents_PageColorChangedEventHandler(ref ESRI.ArcGIS.Display.IColor NewColor, ref ESRI.ArcGIS.Display.IColor oldColor);

    /// <summary>
    /// The page margin, size and units events pass New and Old as object. Each handler casts both
    /// to the type it expects before using them.
    /// </summary>
    [ComVisible(false)]
    public delegate void IPageEvents_PageMarginsChangedEventHandler(object New, object Old);

    [ComVisible(false)]
    public delegate void IPageEvents_PageSizeChangedEventHandler(object New, object Old);

    [ComVisible(false)]
    public delegate void IPageEvents_PageUnitsChangedEventHandler(object New, object Old);

    /// <summary>
    /// The page layout control delegates name their parameters only by letter. Their shapes,
    /// though, match the map control delegates of the same event names, such as OnMouseDown with
    /// four ints and two doubles. A method written for the map control signature therefore converts
    /// to the matching page layout delegate as well.
    /// </summary>
    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnAfterDrawEventHandler(object a, int b);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnAfterScreenDrawEventHandler(int a);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnBeforeScreenDrawEventHandler(int a);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnDoubleClickEventHandler(int a, int b, int c, int d, double e, double f);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnExtentUpdatedEventHandler(object a, bool b, object c);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnFocusMapChangedEventHandler();

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnFullExtentUpdatedEventHandler(object a, object b);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnKeyDownEventHandler(int a, int b);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnKeyUpEventHandler(int a, int b);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnMouseDownEventHandler(int a, int b, int c, int d, double e, double f);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnMouseMoveEventHandler(int a, int b, int c, int d, double e, double f);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnMouseUpEventHandler(int a, int b, int c, int d, double e, double f);

    /// <summary>
    /// c is passed by ref just as effect is in the map control OnOleDrop delegate. The value left
    /// by the last handler is the one the caller reads.
    /// </summary>
    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnOleDropEventHandler(ESRI.ArcGIS.Controls.esriControlsDropAction a, object b, ref int c, int d, int e, int f, int g);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnPageLayoutReplacedEventHandler(object a);

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnPageSizeChangedEventHandler();

    [ComVisible(false)]
    public delegate void IPageLayoutControlEvents_OnViewRefreshedEventHandler(object a, int b, object c, object d);

    /// <summary>
    /// value is typed object, so one delegate serves every eventName. The handler decides how to
    /// cast it, and an unexpected type has to be dealt with there.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRasterDataManagementEvents_OnEventEventHandler(string eventName, object value);

    /// <summary>
    /// An out parameter must be assigned on every path before the handler returns, or the handler
    /// does not compile. With several handlers combined, each assigns it in turn, and the caller
    /// reads only the value from the last handler.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRasterStatus2_FireContinueEventHandler(out bool Continue);

    [ComVisible(false)]
    public delegate void IRasterStatus2_FireMessageEventHandler(string Message);

    [ComVisible(false)]
    public delegate void IRasterStatus2_FireTitleEventHandler(string Title);

    /// <summary>
    /// Pause is an out bool like Continue in IRasterStatus2_FireContinueEventHandler, and the same
    /// rule applies. Every handler assigns it, and the last assignment is the one that reaches the
    /// caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRasterStatusEvent2_ContinueEventHandler(out bool Pause);

    [ComVisible(false)]
    public delegate void IRasterStatusEvent2_MessageEventHandler(string Message);

    [ComVisible(false)]
    public delegate void IRasterStatusEvent2_TitleEventHandler(string Title);

    /// <summary>
    /// NumSteps and Type are both plain int. A handler that swaps them compiles unnoticed.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRasterStatusEvent_StartEventHandler(int NumSteps, int Type);

    [ComVisible(false)]
    public delegate void IRasterStatusEvent_StepEventHandler(int Percent);

    [ComVisible(false)]
    public delegate void IRasterStatusEvent_StopEventHandler();

    /// <summary>
    /// Nothing here checks that Min is below Max. A handler that shows progress as (Step - Min) *
    /// 100 / (Max - Min) gets 25 for Min 0, Max 200 and Step 50. With int arithmetic the same
    /// formula throws DivideByZeroException when Min equals Max, so that case needs a guard.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRasterStatus_FireStartEventHandler(int Min, int Max);

    [ComVisible(false)]
    public delegate void IRasterStatus_FireStepEventHandler(int Step);

    [ComVisible(false)]
    public delegate void IRasterStatus_FireStopEventHandler();

    /// <summary>
    /// The GPS data arrives by ref, so any change the handler makes to it, or any replacement of
    /// it, is visible to the caller once the handler returns. Handlers that only read should leave
    /// it untouched.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRealTimeFeedEvents_ConnectionStatusUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsConnectionStatus pConnectionStatus);

    [ComVisible(false)]
    public delegate void IRealTimeFeedEvents_DateTimeUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsDateTime pGpsDateTime);

    [ComVisible(false)]
    public delegate void IRealTimeFeedEvents_DgpsInfoUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsDgpsInfo pGpsDgpsInfo);

    [ComVisible(false)]
    public delegate void IRealTimeFeedEvents_DopInfoUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsDOPInfo pDopInfo);

    [ComVisible(false)]
    public delegate void IRealTimeFeedEvents_GroundCourseUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsGroundCourse pGC);

    [ComVisible(false)]
    public delegate void IRealTimeFeedEvents_MagneticVarianceUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsMagneticVariance pMagVar);

    /// <summary>
    /// The feed and manager delegates for PositionUpdated share the shape of a ref position plus a
    /// bool, so one method converts to both. The bool is named magDeclationMissing here and
    /// validFix in the manager version, and handlers receive it by position, not by name.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRealTimeFeedEvents_PositionUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsPositionInfo pPositionInfo, bool magDeclationMissing);

    /// <summary>
    /// Unlike the other feed delegates, the satellite count is a plain int passed by value. Nothing
    /// the handler does to it returns to the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRealTimeFeedEvents_SatelliteInfoUpdatedEventHandler(int inSatellites);

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_ConnectionStatusUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsConnectionStatus status);

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_DateTimeUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsDateTime dateTime);

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_DgpsInfoUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsDgpsInfo dgpsInfo);

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_DopInfoUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsDOPInfo dopInfo);

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_GroundCourseUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsGroundCourse groundCourse);

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_MagneticVarianceUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsMagneticVariance magneticVariance);

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_PositionUpdatedEventHandler(ref ESRI.ArcGIS.Carto.esriGpsPositionInfo positionInfo, bool validFix);

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_RealTimeFeedChangedEventHandler();

    [ComVisible(false)]
    public delegate void IRealTimeFeedManagerEvents_SatelliteInfoUpdatedEventHandler(int satelliteCount);

    /// <summary>
    /// The three relationship class delegates share one IRelationship parameter, mirroring the
    /// IObject shape of the object class delegates above.
    /// </summary>
    [ComVisible(false)]
    public delegate void IRelationshipClassEvents_OnChangeEventHandler(ESRI.ArcGIS.Geodatabase.IRelationship Relationship);

    [ComVisible(false)]
    public delegate void IRelationshipClassEvents_OnCreateEventHandler(ESRI.ArcGIS.Geodatabase.IRelationship Relationship);

    [ComVisible(false)]
    public delegate void IRelationshipClassEvents_OnDeleteEventHandler(ESRI.ArcGIS.Geodatabase.IRelationship Relationship);

    /// <summary>
    /// IsCancelled returns bool, and the multicast rule described for BeforeDraw applies. When
    /// several handlers are combined, only the last one's answer reaches the caller, so an earlier
    /// true is overridden by a later false.
    /// </summary>
    [ComVisible(false)]
    public delegate bool IRepairConnectivityProgressEvents_IsCancelledEventHandler();

    [ComVisible(false)]
    public delegate void IRepairConnectivityProgressEvents_MaxFeaturesEventHandler(int MaxFeatures);

    [ComVisible(false)]
    public delegate void IRepairConnectivityProgressEvents_PutMessageEventHandler(string Message);

    [ComVisible(false)]
    public delegate void IRepairConnectivityProgressEvents_StepEventHandler();

    [ComVisible(false)]
    public delegate void IRepairConnectivityProgressEvents_StepValueEventHandler(int StepValue);

    [ComVisible(false)]
    public delegate void IReplicaProgress_StartupEventHandler(ESRI.ArcGIS.GeoDatabaseDistributed.esriReplicaProgress Progress);

    /// <summary>
    /// The scene control set has OnDoubleClick in the four-int mouse shape, not the six-parameter
    /// shape of the map control. OnSceneReplaced hands over the new scene as object, which the
    /// handler must cast.
    /// </summary>
    [ComVisible(false)]
    public delegate void ISceneControlEvents_OnDoubleClickEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void ISceneControlEvents_OnKeyDownEventHandler(int keyCode, int shift);

    [ComVisible(false)]
    public delegate void ISceneControlEvents_OnKeyUpEventHandler(int keyCode, int shift);

    [ComVisible(false)]
    public delegate void ISceneControlEvents_OnMouseDownEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void ISceneControlEvents_OnMouseMoveEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void ISceneControlEvents_OnMouseUpEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void ISceneControlEvents_OnSceneReplacedEventHandler(object newScene);

    /// <summary>
    /// The ISceneGraphEventsDisp delegates and the ISceneGraphEvents delegates below have the same
    /// shapes and differ only in parameter names, such as File against DllPath for
    /// RecordingStarted. They are still separate delegate types, so an instance built for one
    /// source cannot be passed to the other without wrapping.
    /// </summary>
    [ComVisible(false)]
    public delegate void ISceneGraphEventsDisp_ActiveViewerChangedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer NewViewer);

    [ComVisible(false)]
    public delegate void ISceneGraphEventsDisp_AfterDrawEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer aViewer);

    /// <summary>
    /// This BeforeDraw, like those of ISceneGraphEvents and the globe display, returns bool. The
    /// last handler in the invocation list decides the result.
    /// </summary>
    [ComVisible(false)]
    public delegate bool ISceneGraphEventsDisp_BeforeDrawEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer aViewer);

    [ComVisible(false)]
    public delegate void ISceneGraphEventsDisp_InteractionStoppedEventHandler();

    [ComVisible(false)]
    public delegate void ISceneGraphEventsDisp_RecordingStartedEventHandler(string File);

    [ComVisible(false)]
    public delegate void ISceneGraphEventsDisp_RecordingStoppedEventHandler();

    [ComVisible(false)]
    public delegate void ISceneGraphEventsDisp_ViewerAddedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer AddedViewer);

    [ComVisible(false)]
    public delegate void ISceneGraphEventsDisp_ViewerRemovedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer RemovedViewer);

    [ComVisible(false)]
    public delegate void ISceneGraphEvents_ActiveViewerChangedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer ActiveViewer);

    [ComVisible(false)]
    public delegate void ISceneGraphEvents_AfterDrawEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer Viewer);

    [ComVisible(false)]
    public delegate bool ISceneGraphEvents_BeforeDrawEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer Viewer);

    [ComVisible(false)]
    public delegate void ISceneGraphEvents_InteractionStoppedEventHandler();

    [ComVisible(false)]
    public delegate void ISceneGraphEvents_RecordingStartedEventHandler(string DllPath);

    [ComVisible(false)]
    public delegate void ISceneGraphEvents_RecordingStoppedEventHandler();

    [ComVisible(false)]
    public delegate void ISceneGraphEvents_ViewerAddedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer Viewer);

    [ComVisible(false)]
    public delegate void ISceneGraphEvents_ViewerRemovedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneViewer Viewer);

    [ComVisible(false)]
    public delegate void ISceneRendererEvents_SelectionChangedEventHandler(ESRI.ArcGIS.Analyst3D.ISceneRenderer a);

    [ComVisible(false)]
    public delegate void ISelectionEvents_SelectionChangedEventHandler();

    /// <summary>
    /// controlActivate is a plain bool passed by value, and the replaced event passes an
    /// IActiveView. Neither needs a cast in the handler.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITOCBuddyEvents_ActiveViewChangedEventHandler(bool controlActivate);

    [ComVisible(false)]
    public delegate void ITOCBuddyEvents_ActiveViewReplacedEventHandler(ESRI.ArcGIS.Carto.IActiveView activeView);

    /// <summary>
    /// cancel is passed by ref, and setting it is the handler's only way to send an answer back.
    /// With several handlers, each sees what the previous one set, and the caller reads the last
    /// value.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITOCControlEvents_OnBeginLabelEditEventHandler(int layerID, int itemID, ref bool cancel);

    [ComVisible(false)]
    public delegate void ITOCControlEvents_OnDoubleClickEventHandler(int button, int shift, int x, int y);

    /// <summary>
    /// OnEndLabelEdit passes the edited label as a string before cancel. The handler can read label
    /// but cannot change it through this delegate, because only cancel is by ref.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITOCControlEvents_OnEndLabelEditEventHandler(int layerID, int itemID, string label, ref bool cancel);

    [ComVisible(false)]
    public delegate void ITOCControlEvents_OnKeyDownEventHandler(int keyCode, int shift);

    [ComVisible(false)]
    public delegate void ITOCControlEvents_OnKeyUpEventHandler(int keyCode, int shift);

    [ComVisible(false)]
    public delegate void ITOCControlEvents_OnMouseDownEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void ITOCControlEvents_OnMouseMoveEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void ITOCControlEvents_OnMouseUpEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void IToolbarControlEvents_OnBuddyChangedEventHandler();

    [ComVisible(false)]
    public delegate void IToolbarControlEvents_OnDoubleClickEventHandler(int button, int shift, int x, int y);

    /// <summary>
    /// OnItemClick takes a single int, which makes it the only toolbar delegate without the key or
    /// mouse shape.
    /// </summary>
    [ComVisible(false)]
    public delegate void IToolbarControlEvents_OnItemClickEventHandler(int itemNumber);

    [ComVisible(false)]
    public delegate void IToolbarControlEvents_OnKeyDownEventHandler(int keyCode, int shift);

    [ComVisible(false)]
    public delegate void IToolbarControlEvents_OnKeyUpEventHandler(int keyCode, int shift);

    [ComVisible(false)]
    public delegate void IToolbarControlEvents_OnMouseDownEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void IToolbarControlEvents_OnMouseMoveEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void IToolbarControlEvents_OnMouseUpEventHandler(int button, int shift, int x, int y);

    [ComVisible(false)]
    public delegate void ITopologyClassEvents_OnValidateEventHandler(ESRI.ArcGIS.Geometry.IGeometry SourceOrig);

    /// <summary>
    /// DeviceFrameUpdated and VisibleBoundsUpdated add a bool curContents after the
    /// IDisplayTransformation, while the other four transform delegates take the transformation
    /// alone. A handler written for one shape does not bind to the other.
    /// </summary>
    [ComVisible(false)]
    public delegate void ITransformEvents_BoundsUpdatedEventHandler(ESRI.ArcGIS.Display.IDisplayTransformation Transform);

    [ComVisible(false)]
    public delegate void ITransformEvents_DeviceFrameUpdatedEventHandler(ESRI.ArcGIS.Display.IDisplayTransformation Transform, bool curContents);

    [ComVisible(false)]
    public delegate void ITransformEvents_ResolutionUpdatedEventHandler(ESRI.ArcGIS.Display.IDisplayTransformation Transform);

    [ComVisible(false)]
    public delegate void ITransformEvents_RotationUpdatedEventHandler(ESRI.ArcGIS.Display.IDisplayTransformation Transform);

    [ComVisible(false)]
    public delegate void ITransformEvents_UnitsUpdatedEventHandler(ESRI.ArcGIS.Display.IDisplayTransformation Transform);

    [ComVisible(false)]
    public delegate void ITransformEvents_VisibleBoundsUpdatedEventHandler(ESRI.ArcGIS.Display.IDisplayTransformation Transform, bool curContents);

    /// <summary>
    /// historyMark is object, so handlers cast it before use.
    /// </summary>
    [ComVisible(false)]
    public delegate void IVersionEvents2_OnArchiveUpdatedEventHandler(object historyMark);

    [ComVisible(false)]
    public delegate void IVersionEvents2_OnBeginReconcileEventHandler(string targetVersionName);

    [ComVisible(false)]
    public delegate void IVersionEvents2_OnDeleteVersionEventHandler(string versionName);

    [ComVisible(false)]
    public delegate void IVersionEvents2_OnPostEventHandler(string targetName);

    /// <summary>
    /// WMSException passes two ArcGIS interfaces and two strings. Either string may be null, so
    /// handlers test them before calling their members.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWMSClientEvents_WMSExceptionEventHandler(ESRI.ArcGIS.GISClient.IWMSServiceDescription pWMSServiceDescription, string bstrURL, string strExcCode, ESRI.ArcGIS.GISClient.IWMSServiceExceptionHandler pWMSServiceExceptionHandler);

    [ComVisible(false)]
    public delegate void IWMSClientEvents_WMSRequestEventHandler(ESRI.ArcGIS.GISClient.IWMSServiceDescription pWMSServiceDescription, string bstrURL, string bstrHTTPMethod);

    /// <summary>
    /// The workspace edit operation delegates take no arguments. A handler that must know which
    /// workspace raised the event has to capture it when it subscribes, for example in a lambda
    /// that closes over the workspace reference.
    /// </summary>
    [ComVisible(false)]
    public delegate void IWorkspaceEditEvents_OnAbortEditOperationEventHandler();

    [ComVisible(false)]
    public delegate void IWorkspaceEditEvents_OnRedoEditOperationEventHandler();

    [ComVisible(false)]
    public delegate void IWorkspaceEditEvents_OnStartEditOperationEventHandler();
}
