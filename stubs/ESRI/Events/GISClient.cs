// Stand-in for the host library's ESRI.ArcGIS.GISClient types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.GISClient
{
    using System.Runtime.InteropServices;

    [Guid("4EE28878-3A87-40E5-B25D-6FCC4D683E8C")]
    public partial interface IWMSClientEvents
    {
        void WMSRequest(IWMSServiceDescription pWMSServiceDescription, string bstrURL, string bstrHTTPMethod);
        void WMSException(IWMSServiceDescription pWMSServiceDescription, string bstrURL, string strExcCode, IWMSServiceExceptionHandler pWMSServiceExceptionHandler);
    }

    public partial interface IWMSServiceDescription { }
    public partial interface IWMSServiceExceptionHandler { }
}
