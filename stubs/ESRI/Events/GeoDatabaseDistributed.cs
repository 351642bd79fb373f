// Stand-in for the host library's ESRI.ArcGIS.GeoDatabaseDistributed types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.GeoDatabaseDistributed
{
    using System.Runtime.InteropServices;

    [Guid("7E1F4A6F-A857-475F-82EA-A089122DBDD4")]
    public partial interface IOperationProgress
    {
        esriOperationProgress CurrentOperation { set; }
        int Operations { set; }
        int ObjectCount { set; }
        void Startup(esriOperationProgress eCurrentOperation);
    }

    [Guid("5435D16A-5AA0-427F-BDAD-24BD6AABF858")]
    public partial interface IReplicaProgress
    {
        void Startup(esriReplicaProgress Progress);
        esriReplicaProgress CurrentReplicaOperation { set; }
        int ReplicaOperations { set; }
        int ReplicaObjectCount { set; }
    }
}
