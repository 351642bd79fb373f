// Stand-in for the host library's ESRI.ArcGIS.NetworkAnalyst types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.NetworkAnalyst
{
    using System.Runtime.InteropServices;

    [Guid("104CE731-36A2-4540-A037-F7C6274A4AD7")]
    public partial interface INAContextEvents
    {
        void OnNAContextUpdated(INAContext Context);
        void OnNAResultUpdated(INAContext Context);
    }

    public partial interface INAContext { }
}
