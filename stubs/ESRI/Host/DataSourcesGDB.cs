// Stand-in for the host library's connection to the geodatabase server
// (ESRI.ArcGIS.DataSourcesGDB). Plain for now: Open throws, as no server stands behind it yet.
namespace ESRI.ArcGIS.DataSourcesGDB
{
    using System;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;

    public partial class SdeWorkspaceFactoryClass : IWorkspaceFactory
    {
        public IWorkspace Open(IPropertySet connectionProperties, int hWnd)
        {
            throw new NotImplementedException("No geodatabase server stands behind this stand-in yet.");
        }
    }
}
