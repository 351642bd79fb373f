// Stand-in for the host library's ESRI.ArcGIS.Carto types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.Carto
{
    using System.Runtime.InteropServices;

    [Guid("E79C5940-52DD-11D0-98BE-00805F7CED21")]
    public partial interface IActiveViewEvents
    {
        void ContentsChanged();
        void ContentsCleared();
        void ItemAdded(object a);
        void ItemDeleted(object a);
        void ItemReordered(object a, int b);
        void SelectionChanged();
        void ViewRefreshed(IActiveView a, esriViewDrawPhase b, object c, Geometry.IEnvelope d);
        void AfterDraw(Display.IDisplay a, esriViewDrawPhase b);
        void AfterItemDraw(short a, Display.IDisplay b, esriSystem.esriDrawPhase c);
        void FocusMapChanged();
        void SpatialReferenceChanged();
    }

    [Guid("A066D11D-9D0C-11D3-9FD5-00C04F6BC6A5")]
    public partial interface IAnnotationErrorEvents
    {
        void ErrorAddingElements();
        bool TooManyOverflow(int a);
    }

    [Guid("C4541861-5A4F-11D2-A2C0-080009B6F22B")]
    public partial interface IBasicOverposterEvents
    {
        void Label(IPlacedObject a, ref bool b);
    }

    [Guid("B97617BE-5A52-11D3-9F6C-00C04F6BC886")]
    public partial interface IFeatureLayerSelectionEvents
    {
        void FeatureLayerSelectionChanged();
    }

    [Guid("BC2E6ACB-EE59-4B6D-91CE-4E1743D403B3")]
    public partial interface IGeoReferenceEvents
    {
        void GeoReferenceModified();
        void GeoReferenceReset();
    }

    [Guid("8694707C-D4E2-4F77-A02F-D36397A8534D")]
    public partial interface IGraphicsContainerEvents
    {
        void ElementAdded(IElement element);
        void ElementsAdded(IElementCollection elements);
        void ElementDeleted(IElement element);
        void AllElementsDeleted();
        void ElementUpdated(IElement element);
    }

    [Guid("BDA426B2-A692-11D2-A300-080009B6F22B")]
    public partial interface ILayerEvents
    {
        void VisibilityChanged(bool a);
    }

    [Guid("D1B15B2C-0723-11D3-9F33-00C04F6BC979")]
    public partial interface IMapEvents
    {
        void VersionChanged(Geodatabase.IVersion NewVersion, Geodatabase.IVersion oldVersion);
        void FeatureClassChanged(Geodatabase.IFeatureClass NewClass, Geodatabase.IFeatureClass oldClass);
    }

    [Guid("638A967B-1727-4BC3-BD0D-22413F411382")]
    public partial interface IMapEvents2
    {
        void TableChanged(Geodatabase.ITable a, Geodatabase.ITable b);
        void ActiveGraphicsLayerChanged(IGraphicsLayer a, IGraphicsLayer b);
    }

    [Guid("C1BA2686-83AC-4D40-8BBB-548D3F220808")]
    public partial interface IMapEvents3
    {
        void BeginBuildCache(IMap map);
        void EndBuildCache(IMap map);
    }

    [Guid("FE3115EB-ED6C-11D0-8683-0000F8751720")]
    public partial interface IMapFrameEvents
    {
        void MapFrameResized();
    }

    [Guid("0DCA8F87-AFA7-11D2-87FB-0000F8751720")]
    public partial interface IMapSurroundEvents
    {
        void ContentsChanged();
        void BeforeDraw(Display.IDisplay display);
        void AfterDraw(Display.IDisplay display);
    }

    [Guid("83BD34E5-CE3B-11D1-876E-0000F8751720")]
    public partial interface IPageEvents
    {
        void PageUnitsChanged(object New, object Old);
        void PageSizeChanged(object New, object Old);
        void PageMarginsChanged(object New, object Old);
        void PageColorChanged(ref Display.IColor NewColor, ref Display.IColor oldColor);
    }

    [Guid("9E109B23-9311-4B76-AB9A-7ED5CE07C08E")]
    public partial interface IRealTimeFeedEvents
    {
        void PositionUpdated(ref esriGpsPositionInfo pPositionInfo, bool magDeclationMissing);
        void MagneticVarianceUpdated(ref esriGpsMagneticVariance pMagVar);
        void GroundCourseUpdated(ref esriGpsGroundCourse pGC);
        void DopInfoUpdated(ref esriGpsDOPInfo pDopInfo);
        void SatelliteInfoUpdated(int inSatellites);
        void DateTimeUpdated(ref esriGpsDateTime pGpsDateTime);
        void DgpsInfoUpdated(ref esriGpsDgpsInfo pGpsDgpsInfo);
        void ConnectionStatusUpdated(ref esriGpsConnectionStatus pConnectionStatus);
    }

    [Guid("0549F827-B3F4-4FC8-83CE-FBF6E5464F49")]
    public partial interface IRealTimeFeedManagerEvents
    {
        void RealTimeFeedChanged();
        void PositionUpdated(ref esriGpsPositionInfo positionInfo, bool validFix);
        void MagneticVarianceUpdated(ref esriGpsMagneticVariance magneticVariance);
        void GroundCourseUpdated(ref esriGpsGroundCourse groundCourse);
        void DopInfoUpdated(ref esriGpsDOPInfo dopInfo);
        void SatelliteInfoUpdated(int satelliteCount);
        void DateTimeUpdated(ref esriGpsDateTime dateTime);
        void DgpsInfoUpdated(ref esriGpsDgpsInfo dgpsInfo);
        void ConnectionStatusUpdated(ref esriGpsConnectionStatus status);
    }

    [Guid("07E11311-D615-11D1-A21B-080009B6F22B")]
    public partial interface ISelectionEvents
    {
        void SelectionChanged();
    }

    public partial interface IActiveView { }
    public partial interface IElement { }
    public partial interface IElementCollection { }
    public partial interface IGraphicsLayer { }
    public partial interface ILayer { }
    public partial interface IMap { }
    public partial interface IMapDocument { }
    public partial interface IPlacedObject { }
}
