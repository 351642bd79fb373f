// Stand-in for the host library's ESRI.ArcGIS.SystemUI types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.SystemUI
{
    using System.Runtime.InteropServices;

    [Guid("6B7B57F8-5765-11D0-92D9-00805F7C28B0")]
    public partial interface IComPropertySheetEvents
    {
        void OnApply();
    }

    public partial interface ICommand { }
}
