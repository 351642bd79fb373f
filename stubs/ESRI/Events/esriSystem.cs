// Stand-in for the host library's ESRI.ArcGIS.esriSystem types that part 003's events pass (members only where 003
// calls them).
namespace ESRI.ArcGIS.esriSystem
{
    public partial interface UID { }
}
