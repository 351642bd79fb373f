// Stand-in for the host library's ESRI.ArcGIS.Geometry types that part 003's events pass (members only where 003
// calls them).
namespace ESRI.ArcGIS.Geometry
{
    public partial interface IEnvelope { }
    public partial interface IGeometry { }
}
