// Stand-in for the host library's enumerations that part 003 passes through its events, each declared once;
// 003 names no member of them.

namespace ESRI.ArcGIS.Carto
{
    public enum esriGpsConnectionStatus { }
    public enum esriGpsDateTime { }
    public enum esriGpsDgpsInfo { }
    public enum esriGpsDOPInfo { }
    public enum esriGpsGroundCourse { }
    public enum esriGpsMagneticVariance { }
    public enum esriGpsPositionInfo { }
    public enum esriViewDrawPhase { }
}

namespace ESRI.ArcGIS.Controls
{
    public enum esriControlsDropAction { }
}

namespace ESRI.ArcGIS.GeoDatabaseDistributed
{
    public enum esriOperationProgress { }
    public enum esriReplicaProgress { }
}

namespace ESRI.ArcGIS.NetworkAnalysis
{
    public enum esriNetworkLoaderProgress { }
}

namespace ESRI.ArcGIS.PublisherControls
{
    public enum esriARAction { }
}

namespace ESRI.ArcGIS.esriSystem
{
    public enum esriDrawPhase { }
}
