// Stand-in for the host library's ESRI.ArcGIS.PublisherControls types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.PublisherControls
{
    using System.Runtime.InteropServices;

    [Guid("75A015AA-613A-42F9-B1C5-27C3D50FE95E")]
    public partial interface IARControlEvents
    {
        void OnMouseDown(int Button, int Shift, int X, int Y);
        void OnBeforeScreenDraw();
        void OnAfterScreenDraw();
        void OnDocumentLoaded(string ARMapDocument);
        void OnDocumentUnloaded();
        void OnFocusARMapChanged(ARMap ARMap);
        void OnCurrentViewChanged(object Pos);
        void OnMouseUp(int Button, int Shift, int X, int Y);
        void OnMouseMove(int Button, int Shift, int X, int Y);
        void OnDoubleClick(int Button, int Shift, int X, int Y);
        void OnKeyDown(int keyCode, int shift);
        void OnKeyUp(int keyCode, int shift);
        void OnAction(esriARAction type, object args, ref bool textElement);
    }

    public partial interface ARMap { }
}
