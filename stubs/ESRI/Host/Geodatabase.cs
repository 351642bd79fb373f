// Stand-in for the host library's geodatabase interfaces (ESRI.ArcGIS.Geodatabase): workspaces,
// query definitions, cursors, rows, tables and datasets, as the add-in calls them.
namespace ESRI.ArcGIS.Geodatabase
{
    using System.Runtime.CompilerServices;
    using ESRI.ArcGIS.esriSystem;

    public partial interface IWorkspace
    {
    }

    public partial interface IWorkspaceFactory
    {
        IWorkspace Open(IPropertySet connectionProperties, int hWnd);
    }

    public partial interface IFeatureWorkspace
    {
        IQueryDef CreateQueryDef();
        ITable OpenTable(string name);
        IFeatureClass OpenFeatureClass(string name);
    }

    public partial interface IRasterWorkspaceEx
    {
        IRasterDataset OpenRasterDataset(string name);
    }

    public partial interface IQueryDef
    {
        string SubFields { get; set; }
        string Tables { get; set; }
        string WhereClause { get; set; }
        ICursor Evaluate();
    }

    public partial interface ICursor
    {
        IRow NextRow();
        /// <summary>
        /// InsertRow returns nothing in this stub, while the library's ICursor.InsertRow returns
        /// the object ID of the row it inserted.
        /// </summary>
        void InsertRow(IRowBuffer buffer);
    }

    public partial interface IFields
    {
        int FindField(string name);
    }

    public partial interface IRowBuffer
    {
        [IndexerName("Value")]
        object this[int index] { get; set; }
        IFields Fields { get; }
    }

    public partial interface IRow : IRowBuffer
    {
    }

    public partial interface ITable
    {
        ICursor Insert(bool useBuffering);
        IRowBuffer CreateRowBuffer();
    }

    public partial interface IDataset
    {
        string Name { get; }
    }

    public partial interface IFeatureClass
    {
    }

    public partial interface IRasterDataset
    {
    }
}
