// Stand-in for the host library's WFS server client (ESRI.ArcGIS.GeoDatabaseDistributed), reached
// only by code that nothing calls: declared plain.
namespace ESRI.ArcGIS.GeoDatabaseDistributed
{
    using System;

    public partial interface IWFSServer
    {
        void SetParameter(string name, object value);
        object GetData(esriWFSHttpVerb verb, string request);
    }

    public partial class WFSServerClass : IWFSServer
    {
        public void SetParameter(string name, object value)
        {
            throw new NotImplementedException();
        }

        public object GetData(esriWFSHttpVerb verb, string request)
        {
            throw new NotImplementedException();
        }
    }
}
