// Stand-in for the host library's ESRI.ArcGIS.GlobeCore types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.GlobeCore
{
    using System.Runtime.InteropServices;

    [Guid("E4E37AC7-6F8A-4F4A-B7C3-DB44375E8C5B")]
    public partial interface IGlobeDisplayEvents
    {
        void ActiveViewerChanged(Analyst3D.ISceneViewer a);
        void ViewerAdded(Analyst3D.ISceneViewer a);
        void ViewerRemoved(Analyst3D.ISceneViewer a);
        void InteractionStopped();
        void BatchTileGenerationStarted(string a);
        void BatchTileGenerationStopped();
        bool BeforeDraw(Analyst3D.ISceneViewer a);
        void AfterDraw(Analyst3D.ISceneViewer a);
        void VectorOverflow(Carto.ILayer a);
        void TileOverflow(Carto.ILayer a);
    }
}
