// Stand-in for the host library's ESRI.ArcGIS.Analyst3D types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.Analyst3D
{
    using System.Runtime.InteropServices;

    [Guid("1D1C669A-13DE-11D4-80DF-00C04FA0ADF8")]
    public partial interface ISceneGraphEvents
    {
        void ActiveViewerChanged(ISceneViewer ActiveViewer);
        void ViewerAdded(ISceneViewer Viewer);
        void ViewerRemoved(ISceneViewer Viewer);
        void InteractionStopped();
        void RecordingStarted(string DllPath);
        void RecordingStopped();
        bool BeforeDraw(ISceneViewer Viewer);
        void AfterDraw(ISceneViewer Viewer);
    }

    [Guid("1D1C669B-13DE-11D4-80DF-00C04FA0ADF8")]
    public partial interface ISceneGraphEventsDisp
    {
        void ActiveViewerChanged(ISceneViewer NewViewer);
        void ViewerAdded(ISceneViewer AddedViewer);
        void ViewerRemoved(ISceneViewer RemovedViewer);
        void InteractionStopped();
        void RecordingStarted(string File);
        void RecordingStopped();
        bool BeforeDraw(ISceneViewer aViewer);
        void AfterDraw(ISceneViewer aViewer);
    }

    [Guid("BBC7C2E8-1FB3-11D4-AB72-0008C73FD50C")]
    public partial interface ISceneRendererEvents
    {
        void SelectionChanged(ISceneRenderer a);
    }

    public partial interface ISceneRenderer { }
    public partial interface ISceneViewer { }
}
