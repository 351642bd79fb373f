// Stand-in for the host library's ESRI.ArcGIS.DataSourcesRaster types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.DataSourcesRaster
{
    using System.Runtime.InteropServices;

    [Guid("CE4BCC80-2758-11D3-80CE-00500462E955")]
    public partial interface IERasterStatus
    {
        void UpdateTaskName(string Name);
        bool QueryCancel();
        void UpdateTaskStatus(string status, double percentComplete);
        void ResetCancel();
    }

    [Guid("5901C657-D66F-4C40-8976-05B663CB38E2")]
    public partial interface IRasterDataManagementEvents
    {
        void OnEvent(string eventName, object value);
    }

    [Guid("6C58CB80-5834-11D4-8D9B-00C04F5B87B2")]
    public partial interface IRasterStatus
    {
        void FireStart(int Min, int Max);
        void FireStep(int Step);
        void FireStop();
    }

    [Guid("B3B4BCDD-B999-4DBE-8FEC-7BCEDCE6DAF3")]
    public partial interface IRasterStatus2
    {
        void FireTitle(string Title);
        void FireMessage(string Message);
        void FireContinue(ref bool Continue);
    }

    [Guid("3424B100-5836-11D4-8D9B-00C04F5B87B2")]
    public partial interface IRasterStatusEvent
    {
        void Start(int NumSteps, int Type);
        void Step(int Percent);
        void Stop();
    }

    [Guid("3872F080-B932-4A24-941D-21EC0D43F0B7")]
    public partial interface IRasterStatusEvent2
    {
        void Title(string Title);
        void Message(string Message);
        void Continue(ref bool Pause);
    }
}
