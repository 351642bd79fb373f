// Stand-in for the host library's geoprocessor (ESRI.ArcGIS.Geoprocessor), reached only by code
// that nothing calls: declared plain.
namespace ESRI.ArcGIS.Geoprocessor
{
    using System;
    using ESRI.ArcGIS.esriSystem;

    public partial class Geoprocessor
    {
        public void AddToolbox(string toolbox)
        {
            throw new NotImplementedException();
        }

        public object Execute(string name, IVariantArray parameters, object trackCancel)
        {
            throw new NotImplementedException();
        }
    }
}
