// Stand-in for the host library's map document (ESRI.ArcGIS.ArcMapUI): a document holds one map,
// which is both its focus map and its active view.
namespace ESRI.ArcGIS.ArcMapUI
{
    using ESRI.ArcGIS.Carto;

    public partial interface IMxDocument
    {
        IMap FocusMap { get; }
        IActiveView ActiveView { get; }
    }

    public partial class MxDocument : IMxDocument
    {
        private readonly Map m_map = new Map();

        public IMap FocusMap { get { return m_map; } }
        public IActiveView ActiveView { get { return m_map; } }
    }
}
