// Stand-in for the host library's ESRI.ArcGIS.Geodatabase types that part 003 names: the event interfaces
// its sink helpers implement, as they implement them, with the interface ID their providers look up,
// and the types those events pass (members only where 003 calls them).
namespace ESRI.ArcGIS.Geodatabase
{
    using System.Runtime.InteropServices;

    [Guid("29D3B6DD-3917-11D2-AADF-00C04FA33C20")]
    public partial interface IFeatureProgress
    {
        /// <summary>
        /// Unlike the library's interop interfaces, which carry ComImport and an IUnknown interface
        /// type, these are plain .NET interfaces. They keep only the Guid attribute, so the runtime
        /// does not treat them as COM interfaces.
        /// </summary>
        string FeatureClassName { set; }
        int MinFeatures { set; }
        int MaxFeatures { set; }
        int Position { set; }
        int StepValue { set; }
        bool IsCancelled { get; }
        void Step();
    }

    [Guid("E53AFB0E-E6D4-11D2-9F29-00C04F6BC979")]
    public partial interface IObjectClassEvents
    {
        void OnCreate(IObject a);
        void OnDelete(IObject a);
        void OnChange(IObject a);
    }

    [Guid("F1E8911B-6BC5-11D3-A021-00C04F6BDF0E")]
    public partial interface IObjectClassSchemaEvents
    {
        void OnAddField(string Field);
        void OnDeleteField(string Field);
        void OnBehaviorChanged();
    }

    [Guid("A6693F58-EFF3-11D4-9FEF-00C04F6BDF0C")]
    public partial interface IRelationshipClassEvents
    {
        void OnCreate(IRelationship Relationship);
        void OnDelete(IRelationship Relationship);
        void OnChange(IRelationship Relationship);
    }

    [Guid("CFA5B406-5B16-4817-86E5-BC632A7988C8")]
    public partial interface IRepairConnectivityProgressEvents
    {
        void PutMessage(string Message);
        void MaxFeatures(int MaxFeatures);
        void StepValue(int StepValue);
        void Step();
        bool IsCancelled();
    }

    [Guid("AB85A26E-2CEB-41D0-9EE6-7030A8DA9174")]
    public partial interface ITopologyClassEvents
    {
        void OnValidate(Geometry.IGeometry SourceOrig);
    }

    [Guid("97469719-829A-40D7-82D5-A8408E5C276E")]
    public partial interface IVersionEvents2
    {
        void OnArchiveUpdated(object historyMark);
        void OnBeginReconcile(string targetVersionName);
        void OnPost(string targetName);
        void OnDeleteVersion(string versionName);
    }

    [Guid("0B437962-89F9-11D4-8B5F-000000000000")]
    public partial interface IWorkspaceEditEvents
    {
        void OnStartEditing(bool OriginalEditState);
        void OnStopEditing(bool Save);
        void OnStartEditOperation();
        void OnAbortEditOperation();
        void OnStopEditOperation();
        void OnUndoEditOperation();
        void OnRedoEditOperation();
    }

    [Guid("DA10C1C4-09A3-11D4-9FAA-00C04F6BDF0C")]
    public partial interface IWorkspaceEvents
    {
        void OnCreateDataset(IDataset Dataset);
        void OnRenameDataset(IDataset Dataset, string OldNameBase, string OldNameOwner);
        void OnDeleteDataset(IDataset Dataset);
    }

    public partial interface IDataset { }
    public partial interface IFeatureClass { }
    public partial interface IObject { }
    public partial interface IRelationship { }
    public partial interface ITable { }
    public partial interface IVersion { }
}
