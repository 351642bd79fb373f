// Stand-in for the host library's ESRI.ArcGIS.NetworkAnalysis types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.NetworkAnalysis
{
    using System.Runtime.InteropServices;

    [Guid("AC358B50-AB44-11D2-B2BC-0000F878229E")]
    public partial interface INetworkLoaderProgress
    {
        int MaxFeatures { set; }
        int StepValue { set; }
        void PutMessage(esriNetworkLoaderProgress progType, string Str);
        void Step();
        bool IsCancelled { get; }
    }
}
