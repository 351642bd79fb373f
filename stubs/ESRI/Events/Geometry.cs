// Stand-in for the host library's ESRI.ArcGIS.Geometry types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.Geometry
{
    public partial interface IEnvelope { }
    public partial interface IGeometry { }
}
