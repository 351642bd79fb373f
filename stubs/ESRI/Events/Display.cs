// Stand-in for the host library's ESRI.ArcGIS.Display types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.Display
{
    using System.Runtime.InteropServices;

    [Guid("E6BDB003-4D35-11D0-98BE-00805F7CED21")]
    public partial interface IDisplayEvents
    {
        void DisplayStarted(IDisplay a);
        void DisplayFinished(IDisplay a);
        void DisplayInvalidated(IDisplay a, Geometry.IEnvelope b, bool c, short d);
        void DisplayScrolled(IDisplay a, int b, int c);
    }

    [Guid("E6BDB001-4D35-11D0-98BE-00805F7CED21")]
    public partial interface ITransformEvents
    {
        void BoundsUpdated(IDisplayTransformation Transform);
        void VisibleBoundsUpdated(IDisplayTransformation Transform, bool curContents);
        void DeviceFrameUpdated(IDisplayTransformation Transform, bool curContents);
        void ResolutionUpdated(IDisplayTransformation Transform);
        void RotationUpdated(IDisplayTransformation Transform);
        void UnitsUpdated(IDisplayTransformation Transform);
    }

    public partial interface IColor { }
    public partial interface IDisplay { }
    public partial interface IDisplayTransformation { }
}
