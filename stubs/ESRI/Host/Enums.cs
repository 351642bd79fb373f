// Stand-in for the host library's enumerations that the add-in names.
namespace ESRI.ArcGIS.GeoDatabaseDistributed
{
    public enum esriWFSHttpVerb
    {
        esriWFSHttpGet,
    }
}
